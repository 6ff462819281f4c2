''' <summary>
''' Holds one transfer order stored in tbPoleceniaPrzelewu, which belongs to a parent package whose
''' Id is saved as IdPaczki. The column names listed in SetSqlFields are read back in
''' FillObjectFromDb and passed as @-parameters in SetSqlParams on insert and update, so a new
''' column needs all three places. Both amounts are rounded to two decimals every time they are
''' assigned. IsOk checks the order's fields and adds extra rules for the split-payment type.
''' </summary>
Public Class CPoleceniePrzelewu
    Inherits CBaseDbObject


#Region "ENUMs"

    ''' <summary>
    ''' Stored as an integer in the Typ column; the values 1 and 2 are the same ids FillCboTyp gives
    ''' its combo items.
    ''' </summary>
    Public Enum eTyp
        PrzelewZwykly = 1
        PrzelewZwyklySplit
    End Enum


#End Region

#Region "Constructors"

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Any id of zero or below skips loading, so the object keeps its field defaults.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then ' jesli id=0, to obiekt bedzie nowy
            Me.Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then ' jesli id=0, to obiekt bedzie nowy
            Me.Fill(lInt32Id)
        End If
    End Sub

#End Region

#Region "Objects properties"
    Public SymbolEwidencji As String = ""
    Public Typ As eTyp = eTyp.PrzelewZwykly

    ''' <summary>
    ''' Data takes the creation time including time of day, while DataPrzelewu takes only today's
    ''' date.
    ''' </summary>
    Public Data As Date = Now
    Public DataPrzelewu As Date = Now.Date

#Region "Obsluga kwot"
    Private mvarKwota As Decimal = 0
    Private mvarKwotaVat As Decimal = 0

    Public Property Kwota() As Decimal
        Get
            Kwota = mvarKwota
        End Get
        Set(ByVal lDecValue As Decimal)
            ' The value goes through a "0.00" string and back, so it is rounded to two decimals;
            ' for example, 12.3456 is stored as 12.35.
            mvarKwota = PVToDecimal(Format(lDecValue, "0.00"), 2)
        End Set
    End Property

    Public Property KwotaVat() As Decimal
        Get
            KwotaVat = mvarKwotaVat
        End Get
        Set(ByVal lDecValue As Decimal)
            mvarKwotaVat = PVToDecimal(Format(lDecValue, "0.00"), 2)
        End Set
    End Property
#End Region

    Public KodKrajuZlec As String = "PL"
    Public NrRachunkuZlec As String = ""
    Public NazwaZlec As String = ""
    Public AdresZlec As String = ""

    Public KodKrajuBenef As String = "PL"
    Public NrRachunkuBenef As String = ""
    Public NazwaBenef As String = ""
    Public AdresBenef As String = ""

    Public TytulPlatnosci As String = ""
    Public Waluta As String = "PLN"

    Public InfoDod As String = ""

    Public NumerZlec As String = ""
    Public NumerBenef As String = ""
    Public NrDokumentu As String = ""
#End Region

    Protected Overrides Function TableName() As String
        TableName = "tbPoleceniaPrzelewu"
    End Function

#Region "Sql"
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("IdPaczki")
            .Add("SymbolEwidencji")
            .Add("Typ")
            .Add("Data")
            .Add("DataPrzelewu")
            .Add("Kwota")
            .Add("KwotaVat")
            .Add("KodKrajuZlec")
            .Add("NumerZlec")
            .Add("NrRachunkuZlec")
            .Add("NazwaZlec")
            .Add("AdresZlec")
            .Add("KodKrajuBenef")
            .Add("NumerBenef")
            .Add("NrRachunkuBenef")
            .Add("NazwaBenef")
            .Add("AdresBenef")
            .Add("TytulPlatnosci")
            .Add("Waluta")
            .Add("InfoDod")
            .Add("NrDokumentu")
        End With
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' An order loaded without a parent creates and loads its package from IdPaczki, because
        ' SetSqlParams reads Parent.Id when saving.
        If IsNothing(Parent) Then
            Parent = New CPaczkaPolecenPrzelewu(Db)
            Parent.Fill(CInt(lObjRow.Item("IdPaczki")))
        End If
        SymbolEwidencji = lObjRow.Item("SymbolEwidencji")
        ' The stored integer is converted to eTyp.
        Typ = CInt(lObjRow.Item("Typ"))
        Data = lObjRow.Item("Data")
        DataPrzelewu = lObjRow.Item("DataPrzelewu")
        ' Goes through the Kwota setter, so the loaded value is rounded to two decimals again.
        Kwota = lObjRow.Item("Kwota")
        KwotaVat = lObjRow.Item("KwotaVat")
        KodKrajuZlec = lObjRow.Item("KodKrajuZlec")
        NumerZlec = lObjRow.Item("NumerZlec")
        NrRachunkuZlec = lObjRow.Item("NrRachunkuZlec")
        NazwaZlec = lObjRow.Item("NazwaZlec")
        AdresZlec = lObjRow.Item("AdresZlec")
        KodKrajuBenef = lObjRow.Item("KodKrajuBenef")
        NumerBenef = lObjRow.Item("NumerBenef")
        NrRachunkuBenef = lObjRow.Item("NrRachunkuBenef")
        NazwaBenef = lObjRow.Item("NazwaBenef")
        AdresBenef = lObjRow.Item("AdresBenef")
        TytulPlatnosci = lObjRow.Item("TytulPlatnosci")
        Waluta = lObjRow.Item("Waluta")
        InfoDod = lObjRow.Item("InfoDod")

        NrDokumentu = lObjRow.Item("NrDokumentu")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd
                    ' Parent must be set before insert or update, either by a constructor that
                    ' takes it or by FillObjectFromDb, because its Id becomes IdPaczki.
                    .Parameters.Add(New SqlClient.SqlParameter("@IdPaczki", CObj(Parent.Id)))
                    .Parameters.Add(New SqlClient.SqlParameter("@SymbolEwidencji", SymbolEwidencji))
                    .Parameters.Add(New SqlClient.SqlParameter("@Typ", CObj(Typ)))
                    .Parameters.Add(New SqlClient.SqlParameter("@Data", Data))
                    .Parameters.Add(New SqlClient.SqlParameter("@DataPrzelewu", DataPrzelewu))
                    .Parameters.Add(New SqlClient.SqlParameter("@Kwota", Kwota))
                    .Parameters.Add(New SqlClient.SqlParameter("@KwotaVat", KwotaVat))
                    .Parameters.Add(New SqlClient.SqlParameter("@KodKrajuZlec", KodKrajuZlec))
                    .Parameters.Add(New SqlClient.SqlParameter("@NrRachunkuZlec", NrRachunkuZlec))
                    .Parameters.Add(New SqlClient.SqlParameter("@NumerZlec", NumerZlec))
                    .Parameters.Add(New SqlClient.SqlParameter("@NazwaZlec", NazwaZlec))
                    .Parameters.Add(New SqlClient.SqlParameter("@AdresZlec", AdresZlec))
                    .Parameters.Add(New SqlClient.SqlParameter("@KodKrajuBenef", KodKrajuBenef))
                    .Parameters.Add(New SqlClient.SqlParameter("@NrRachunkuBenef", NrRachunkuBenef))
                    .Parameters.Add(New SqlClient.SqlParameter("@NumerBenef", NumerBenef))
                    .Parameters.Add(New SqlClient.SqlParameter("@NazwaBenef", NazwaBenef))
                    .Parameters.Add(New SqlClient.SqlParameter("@AdresBenef", AdresBenef))
                    .Parameters.Add(New SqlClient.SqlParameter("@TytulPlatnosci", TytulPlatnosci))
                    .Parameters.Add(New SqlClient.SqlParameter("@Waluta", Waluta))
                    .Parameters.Add(New SqlClient.SqlParameter("@InfoDod", InfoDod))
                    .Parameters.Add(New SqlClient.SqlParameter("@NrDokumentu", NrDokumentu))
                End With
            ' Other command types add no parameters beyond those the base class adds.
            Case Else
                ' nie powinno tu trafic
        End Select
    End Sub
#End Region

#Region "Public methods"
    ''' <summary>
    ''' Rebuilds the list with the two transfer types and selects the item whose Id matches the
    ''' given item. If no item is given, or its Id is neither 1 nor 2, nothing is selected.
    ''' </summary>
    Friend Sub FillCboTyp(ByVal lObjCbo As Windows.Forms.ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
        Dim lObjItem As CListItem = Nothing
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(1, "Przelew zwykły"))
        lObjCbo.Items.Add(New CListItem(2, "Przelew zwykły - płatność podzielona"))
        If Not IsNothing(lObjSelectedItem) Then
            For Each lObjItem In lObjCbo.Items
                If lObjItem.Id = lObjSelectedItem.Id Then
                    lObjCbo.SelectedItem = lObjItem
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Takes the ledger symbol, name and "Ulica, Poczta" address from the given CEwidencja and sets
    ''' the country to PL. It leaves the account number and NumerZlec unchanged.
    ''' </summary>
    Public Sub FillEwZlec(ByVal lObjEwidencja As CEwidencja)
        SymbolEwidencji = lObjEwidencja.Symbol
        KodKrajuZlec = "PL"
        NazwaZlec = lObjEwidencja.Nazwa
        AdresZlec = lObjEwidencja.Ulica & ", " & lObjEwidencja.Poczta
    End Sub

    ''' <summary>
    ''' Each failed check leaves through Exit Function, which returns the Boolean default False. The
    ''' result is True only when every check below passes.
    ''' </summary>
    Public Function IsOk() As Boolean
        'sprawdza poprawnosc
        If (Trim(SymbolEwidencji) = "") Then Exit Function
        If (Typ = eTyp.PrzelewZwyklySplit And KwotaVat <= 0) Then Exit Function

        ' Spaces are removed before the length test, so a 26-digit account written in groups, such
        ' as "12 3456 ...", passes this check.
        If (Len(NrRachunkuZlec.Replace(" ", "")) <> 26) Then Exit Function
        If (Trim(NazwaZlec) = "") Then Exit Function
        If (Trim(AdresZlec) = "") Then Exit Function

        If (Len(NrRachunkuBenef.Replace(" ", "")) <> 26) Then Exit Function
        If (Trim(NazwaBenef) = "") Then Exit Function
        If (Trim(AdresBenef) = "") Then Exit Function

        If (Trim(TytulPlatnosci) = "") Then Exit Function
        If (Kwota <= 0) Then Exit Function
        ' Rejects an order whose beneficiary account is the ordering account. The two strings are
        ' compared as stored, spaces included.
        If (NrRachunkuZlec = NrRachunkuBenef) Then Exit Function

        ' Both accounts are checked by CToolsBank.ChkNrRachunku with spaces removed. This runs
        ' only after the length and required-field checks have passed.
        If Not (CToolsBank.ChkNrRachunku(NrRachunkuZlec.Replace(" ", ""))) Then Exit Function

        If Not (CToolsBank.ChkNrRachunku(NrRachunkuBenef.Replace(" ", ""))) Then Exit Function

        ' A split payment needs a VAT amount above zero and no larger than Kwota, plus a document
        ' number and a beneficiary number. For example, Kwota 123.00 with KwotaVat 23.00 passes,
        ' while KwotaVat 130.00 fails.
        If (Typ = eTyp.PrzelewZwyklySplit) Then
            If (KwotaVat <= 0) Or (KwotaVat > Kwota) Then Exit Function
            If (Trim(NrDokumentu) = "") Then Exit Function
            If (Trim(NumerBenef) = "") Then Exit Function
        End If

        IsOk = True
    End Function

    Public ReadOnly Property NrBankuZlec() As String
        Get
            ' Returns characters 3 to 10 of the account as stored, which for a 26-digit number
            ' without spaces are the eight digits after the two check digits. If the number holds
            ' spaces, those spaces end up in the result.
            NrBankuZlec = Mid(NrRachunkuZlec, 3, 8)
        End Get
    End Property

    Public ReadOnly Property NrBankuBenef() As String
        Get
            NrBankuBenef = Mid(NrRachunkuBenef, 3, 8)
        End Get
    End Property

    Public ReadOnly Property NazwaAdresZlec() As String
        Get
            ' Joins the parts with ", " even when one of them is empty.
            NazwaAdresZlec = NazwaZlec & ", " & AdresZlec
        End Get
    End Property

    Public ReadOnly Property NazwaAdresBenef() As String
        Get
            NazwaAdresBenef = NazwaBenef & ", " & AdresBenef
        End Get
    End Property
#End Region

End Class
