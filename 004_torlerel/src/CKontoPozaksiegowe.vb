''' <summary>
''' Models an off-book account stored in tbKontaPozaksiegowe, adding an account type, a reporting
''' flag and an optional financial-statement section to the shared account base. The base
''' persistence calls SetSqlFields and SetSqlParams to write the three extra columns, and
''' FillObjectFromDb to read them back, loading the type and section as separate objects through the
''' same Db. Accounts can be found by id plus dictionary item, or by the padded number value, with a
''' fallback to the V_KONTA_POZA_ALL view when the table lookup fails. Display and value numbers are
''' built from Nr, with the dictionary item's number appended. CreateDefaultValues seeds a fixed
''' chart of accounts into an empty table.
''' </summary>
Public Class CKontoPozaksiegowe
  Inherits CBaseKonto


#Region "Variables"
  'Nr:            V (w Ksiegach Pomocniczych)
  'Nazwa:         V
  'Slownik:       V
  'IdPodgrupy:    V
  'IdTypu:        V
  Private mvarTyp As New CTypKontaPoza
  '
  ' Czy wystepuje w sprawozdaniach- 0-Nie, 1-tak
  Private mvarSprawozdanie As CApp.YesNo = CApp.YesNo.Yes
  'IdSekcjiSprFinPoza
  Private mvarSekcjaSprFinPoza As CSekcjaSprFinPoza

#End Region

#Region "Constructors"
  ''' <summary>
  ''' Every other constructor chains through here, so each instance starts with a blank type object,
  ''' Sprawozdanie set to Yes and no section.
  ''' </summary>
  Friend Sub New()
    MyBase.New()
  End Sub
  Public Sub New(ByVal lObjDb As CDb)
    Me.New()
    Db = lObjDb
  End Sub
  '
  ' Podajemy Id konta pozaksiegowego oraz
  '            ID konta ksiegowego
  Friend Sub New(ByVal lInt32Id As Integer, ByVal lIntIdPozycjiSlownika As Integer)
    Me.New()
    Init(lInt32Id, lIntIdPozycjiSlownika)
  End Sub
  '
  ' Podajemy numer konta pozaksiegowego oraz Value jego subkonta
  Friend Sub New(ByVal lStrNrKonta As String, ByVal lStrNrKontaValue As String)
    Me.New()
    ' A non-blank account number takes precedence, and the value is used only when the number is
    ' missing or whitespace. Passing Nothing for both throws.
    If Not IsNothing(lStrNrKonta) AndAlso Trim(lStrNrKonta) <> "" Then
      FillByNrKonta(lStrNrKonta)
    ElseIf Not IsNothing(lStrNrKontaValue) Then
      FillByNrKontaValue(lStrNrKontaValue)
    Else
      Throw New Exception("Złe parametry. CKontoPozaksiegowe.New(String,String)")
    End If
  End Sub

  '
  ' Metody ja przy kontach ksiegowych, ale dla spojnosci interfejsu
  ' dodane, po to aby cos zwrocic. Zawsze bedzie ok
  Public Function FillNrKonta(lStrNrKonta As Integer) As CRet
    FillNrKonta = FillByNrKonta(lStrNrKonta)
  End Function

  Public Function FillIdKontaIdPozycjiSlownika(ByVal lInt32Id As Integer, ByVal lIntIdPozycjiSlownika As Integer) As CRet
    FillIdKontaIdPozycjiSlownika = Init(lInt32Id, lIntIdPozycjiSlownika)
  End Function

#End Region

#Region "internal functions"
  Protected Overrides Function TableName() As String
    TableName = "tbKontaPozaksiegowe"
  End Function

  Protected Overrides Function InnerName() As String
    InnerName = "CKontoPozaksiegowe"
  End Function

  Public Overrides Function FriendName() As String
    FriendName = "Konto pozaksięgowe"
  End Function

  Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
    ' Base columns come first. The three names added here must match the @-parameters that
    ' SetSqlParams adds for insert and update.
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdTypu")
    lTbFields.Add("Sprawozdanie")
    lTbFields.Add("IdSekcjiSprFinPoza")
  End Sub

  Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
    MyBase.FillObjectFromDb(lObjRow)
    '
    ' Odczytac Typ
    mvarTyp = New CTypKontaPoza(Db)
    mvarTyp.Fill(lObjRow("IdTypu"))
    mvarSprawozdanie = lObjRow("Sprawozdanie")
    '
    ' Load SekcjaSprFinPoza
    If Not IsDBNull(lObjRow("IdSekcjiSprFinPoza")) Then
      mvarSekcjaSprFinPoza = New CSekcjaSprFinPoza(Db)
      mvarSekcjaSprFinPoza.Fill(lObjRow("IdSekcjiSprFinPoza"))
    Else
      mvarSekcjaSprFinPoza = Nothing
    End If
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)
    ' Delete and select commands get only the base parameters.
    Select Case lCommandType
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdTypu", Typ.Id))
        lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sprawozdanie", Sprawozdanie))
        If Not IsNothing(mvarSekcjaSprFinPoza) Then
          lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSekcjiSprFinPoza", mvarSekcjaSprFinPoza.Id))
        Else
          lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSekcjiSprFinPoza", DBNull.Value))
        End If

    End Select
  End Sub

  Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
    BeforeUpdate = New CRet
    BeforeUpdate = MyBase.BeforeUpdate(e)
    Select Case e
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
        ' Usunac z tbRachunkiBankowePozycjiSlownika
        If BeforeUpdate.BResult And TypKonta = CBaseKonto.eTypKonta.Slownikowe Then
          BeforeUpdate = Db.ExecuteNonQuerySqlCommand("DELETE FROM tbRachunkiBankowePozycjiSlownika WHERE TypEwidencji = " & CEwidencja.eTypEwidencji.Pozaksiegowa & " AND IdKonta = " & Id)
        End If
    End Select
  End Function

  Public Overrides Function ToText() As String
    ' For example, number "100" and name "Kasa" give "100 - Kasa".
    ToText = NrKonta & " - " & Nazwa
  End Function

  Protected Overrides Function FillByNrKontaValue(ByVal lStrNrKontaValue As String) As CRet
    Dim lObjCmd As SqlClient.SqlCommand
    Dim lTbl As DataTable

    ' Searches the account's own table by the stored value column first, and queries the view only
    ' when that fails.
    FillByNrKontaValue = FillByField("NrKontaValue", lStrNrKontaValue)
    If Not FillByNrKontaValue.BResult Then
      ' Sprobowac odczytac z ObjApp.Db.Slowniki
      lObjCmd = ObjApp.Db.CreateCommand
      lObjCmd.CommandText = "SELECT Id, IdPozycjiSlownika FROM V_KONTA_POZA_ALL WHERE NrKontaValue = @NrKontaValue"
      lObjCmd.Parameters.AddWithValue("@NrKontaValue", If(lStrNrKontaValue, ""))
      lTbl = ObjApp.Db.GetDataTable(lObjCmd)
      ' Only the first matching row is used. A NULL dictionary item is passed to Init as 0.
      If lTbl.Rows.Count > 0 Then
        If Not IsDBNull(lTbl.Rows(0)("IdPozycjiSlownika")) Then
          Return Init(lTbl.Rows(0)("Id"), lTbl.Rows(0)("IdPozycjiSlownika"))
        Else
          Return Init(lTbl.Rows(0)("Id"), 0)
        End If
      Else
        ' When no row matches, a failed CRet naming the requested value is returned.
        FillByNrKontaValue = New CRet(False, "Brak konta: " & lStrNrKontaValue)
      End If
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End If
  End Function

  Protected Overrides Function FillByNrKontaValue(ByVal lObjDb As CDb, ByVal lStrNrKontaValue As String) As CRet
    Dim lObjCmd As SqlClient.SqlCommand
    Dim lTbl As DataTable

    ' Uses the same two-step lookup as the overload above, but both the table lookup and the view
    ' query run against the supplied lObjDb.
    FillByNrKontaValue = FillByField(lObjDb, "NrKontaValue", lStrNrKontaValue)
    If Not FillByNrKontaValue.BResult Then
      ' Sprobowac odczytac z ObjApp.Db.Slowniki
      lObjCmd = lObjDb.CreateCommand
      lObjCmd.CommandText = "SELECT Id, IdPozycjiSlownika FROM V_KONTA_POZA_ALL WHERE NrKontaValue = @NrKontaValue"
      lObjCmd.Parameters.AddWithValue("@NrKontaValue", If(lStrNrKontaValue, ""))
      lTbl = lObjDb.GetDataTable(lObjCmd)
      If lTbl.Rows.Count > 0 Then
        If Not IsDBNull(lTbl.Rows(0)("IdPozycjiSlownika")) Then
          Return Init(lTbl.Rows(0)("Id"), lTbl.Rows(0)("IdPozycjiSlownika"))
        Else
          Return Init(lTbl.Rows(0)("Id"), 0)
        End If
      Else
        FillByNrKontaValue = New CRet(False, "Brak konta: " & lStrNrKontaValue)
      End If
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End If
  End Function

  ''' <summary>
  ''' Reports False only when a dictionary is attached but no item is chosen. An account with an
  ''' item, or with no dictionary at all, counts as analytic.
  ''' </summary>
  Protected Overrides Function IsAnalityczne() As Boolean
    If Not IsNothing(mvarPozycjaSlownika) Then
      Return True
    ElseIf Not IsNothing(mvarSlownik) And IsNothing(mvarPozycjaSlownika) Then
      Return False
    Else
      Return True
    End If


  End Function

#End Region

#Region "Public functions"
  Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
    Dim lItem As CKontoPozaksiegowe
    Dim lColl As New Collection
    Dim lArr() As String
    Dim lTlbConcreteItems As DataTable

    CreateDefaultValues = New CRet

    ' Seeds only when the table has no rows, so a repeat call on a populated database does
    ' nothing.
    lTlbConcreteItems = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)
    If lTlbConcreteItems.Rows.Count = 0 Then
      Dim lListTyps As New CTypyKontPoza(lObjDb)
      lListTyps.FillCollection(False)           ' Fill list of all Types
      Dim lListSlowniki As New CSlowniki(lObjDb)
      lListSlowniki.FillCollection(False)
      Dim lListRodzOds As New CRodzajeOdsetek(lObjDb)
      lListRodzOds.FillCollection(False)
      Dim lSlownik As CSlownik

      ' Each entry is "Nr;IdSlownika;Nazwa;IdTypu" split on semicolons, where 0 in the second
      ' field means no dictionary. For example, the first entry yields account 100 named Kasa, of
      ' the cash type, with no dictionary.
      lColl.Add(PVToStrArray("100;" & "0" & ";Kasa;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Kasa).Id, ";"))
      lColl.Add(PVToStrArray("130;" & "0" & ";Podstawowy rachunek bankowy;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Bank).Id, ";"))
      lColl.Add(PVToStrArray("131;" & "0" & ";Rachunek bankowy - fundusz remontowy;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Bank).Id, ";"))
      lSlownik = lListSlowniki.GetAnySlownik(CSlownik.eTypSlownika.Kontrahenci)
      lColl.Add(PVToStrArray("200" & ";" & lSlownik.Id & ";Rozrachunki z dostawcami;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Rozrachunki).Id, ";"))
      ' Accounts 204 and 205 both reuse this Wlasciciele dictionary, while 200 uses the
      ' Kontrahenci one fetched above.
      lSlownik = lListSlowniki.GetAnySlownik(CSlownik.eTypSlownika.Wlasciciele)
      lColl.Add(PVToStrArray("204" & ";" & lSlownik.Id & ";Rozrachunki z tyt. opłat eksploatacyjnych;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Rozrachunki).Id, ";"))
      lColl.Add(PVToStrArray("205" & ";" & lSlownik.Id & ";Rozrachunki z tyt. funduszu remontowego;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Rozrachunki).Id, ";"))
      lColl.Add(PVToStrArray("401;" & "0" & ";Energia elektryczna i woda części wspólnej ;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Koszty).Id, ";"))
      lColl.Add(PVToStrArray("402;" & "0" & ";Wynagrodzenie administratora;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Koszty).Id, ";"))
      lColl.Add(PVToStrArray("403;" & "0" & ";Utrzymanie czystości;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Koszty).Id, ";"))
      lColl.Add(PVToStrArray("404;" & "0" & ";Ubezpieczenie nieruchomości;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Koszty).Id, ";"))
      lColl.Add(PVToStrArray("405;" & "0" & ";Konserwacje i naprawy bieżące;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Koszty).Id, ";"))
      lColl.Add(PVToStrArray("409;" & "0" & ";Pozostałe koszty;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Koszty).Id, ";"))
      lColl.Add(PVToStrArray("701;" & "0" & ";Przychody z zaliczki eksploatacyjnej;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Przychody).Id, ";"))
      lColl.Add(PVToStrArray("702;" & "0" & ";Przychody finansowe;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Przychody).Id, ";"))
      lColl.Add(PVToStrArray("703;" & "0" & ";Odsetki od właścicieli;" & lListTyps.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Przychody).Id, ";"))

      For Each lArr In lColl
        lItem = New CKontoPozaksiegowe(lObjDb)
        lItem.Nr = lArr(0)
        ' The string field is compared numerically, and only a positive id loads a dictionary.
        If lArr(1) > 0 Then
          lItem.Slownik = New CSlownik(lObjDb)
          lItem.Slownik.Fill(lArr(1))
        End If
        lItem.Nazwa = lArr(2)
        ' Set through the Typ property so that Rozrachunkowe follows the type. Settlement accounts
        ' then get the first interest kind from the loaded list.
        lItem.Typ = New CTypKontaPoza(lObjDb)
        lItem.Typ.Fill(lArr(3))
        If lItem.Rozrachunkowe Then
          lItem.RodzajOdsetek = lListRodzOds.Item(0)
        End If
        ' Each Save overwrites the result, so the returned CRet is the one from the last account
        ' saved.
        CreateDefaultValues = lItem.Save()
      Next
    End If

    lItem = Nothing
    lTlbConcreteItems = Nothing
  End Function

  Public Overrides Property Nr() As Integer
    Get
      Nr = mvarNr
    End Get
    Set(ByVal value As Integer)
      mvarNr = value
    End Set
  End Property

#End Region

  Friend ReadOnly Property NazwaPelna() As String
    Get

      Dim lStr As String = ""

      Dim lObjKontoPoza As CKontoPozaksiegowe = Nothing

      ' IsRoot always returns True in this class, so this yields just Nazwa and Parent is not
      ' consulted.
      If IsRoot() Then
        lStr = Nazwa
      Else
        lStr = CType(Parent, CKontoPozaksiegowe).Nazwa & ", " & Nazwa
      End If

      Return lStr

    End Get
  End Property

  Public Overrides ReadOnly Property NrKonta() As String
    Get
      ' The cached number is rebuilt when blank, when the account is unsaved (Id 0), or whenever a
      ' dictionary item is attached. For example, Nr 5 gives "005", and Nr 200 with an item whose
      ' NrKonta is "17" gives "20017".
      If Trim(mvarNrKonta) = "" Or Id = 0 Or Not IsNothing(mvarPozycjaSlownika) Then
        If Not IsNothing(mvarPozycjaSlownika) Then
          '3 - cztery pozycje
          mvarNrKonta = Format(mvarNr, "000") & mvarPozycjaSlownika.NrKonta
        Else
          mvarNrKonta = Format(mvarNr, "000")
        End If
      End If
      NrKonta = mvarNrKonta
    End Get
  End Property


  Friend Property Typ() As CTypKontaPoza
    Get
      Typ = mvarTyp
    End Get
    Set(ByVal Value As CTypKontaPoza)
      mvarTyp = Value
      ' Ustawic rozrachunkowe
      If mvarTyp.Typ = CTypKontaPoza.eTypPozaksiegowy.Rozrachunki Then
        Me.Rozrachunkowe = True
      Else
        Me.Rozrachunkowe = False
      End If
    End Set
  End Property

  Friend Property Sprawozdanie() As CApp.YesNo
    Get
      Sprawozdanie = mvarSprawozdanie
    End Get
    Set(ByVal Value As CApp.YesNo)
      mvarSprawozdanie = Value
    End Set
  End Property

  Friend Property SekcjaSprFinPoza() As CSekcjaSprFinPoza
    Get
      Return mvarSekcjaSprFinPoza
    End Get
    Set(ByVal value As CSekcjaSprFinPoza)
      mvarSekcjaSprFinPoza = value
    End Set
  End Property

  Public Overrides Function GetNewNr() As Integer
    ' A result of 1 becomes 100, so numbering starts at the cash account's number. Any other
    ' result is raised by one, so 409 gives 410.
    GetNewNr = GetNewMaxId("Nr", "")
    If GetNewNr = 1 Then
      Return 100
    Else
      Return GetNewNr + 1
    End If
  End Function

  Public Overrides Function IsRoot() As Boolean
    IsRoot = True
  End Function

  Protected Overrides Function GetNrKontaValue() As String
		' Follows the same rebuild rule as NrKonta, but Nr is left-padded with zeros to five
		' characters. For example, Nr 100 gives "00100", and an attached item's NrKontaValue is
		' appended after it.
		If Trim(mvarNrKontaValue) = "" Or Id = 0 Or Not IsNothing(mvarPozycjaSlownika) Then
			If Not IsNothing(mvarPozycjaSlownika) Then
				'3 - cztery pozycje
				mvarNrKontaValue = mvarNr.ToString.PadLeft(5, "0"c) & mvarPozycjaSlownika.NrKontaValue
			Else
				mvarNrKontaValue = mvarNr.ToString.PadLeft(5, "0"c)
			End If
		End If
		Return mvarNrKontaValue
	End Function


End Class
