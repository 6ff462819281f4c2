' Maps an account row in tbKonta, arranged as a parent/child tree, to an object and adds the
' account-specific columns on top of the shared fields handled by CBaseKonto. Loading goes through
' FillObjectFromDb, which also loads the parent, the linked resource object and the entry-feature
' group. Saving goes through SetSqlParams, with BeforeUpdate and AfterUpdate around it. Account
' numbers (NrKonta, and the zero-padded NrKontaValue) are built from the parent chain and cached.
' The parent's TypAPPK is copied down to children on construction and before each save, and a root
' account pushes its TypAPPK to every account sharing its number prefix after a save. Shared
' helpers supply combo-box filling, label text and a default chart of accounts for an empty
' database.
Imports System.Data.SqlClient

Public Class CKonto
    Inherits CBaseKonto

	''' <summary>
	''' Stored in the Bilansowe column; this flag is separate from TypAPPK, and TypBWP is derived
	''' only from TypAPPK.
	''' </summary>
	Private mvarBilansowe As Boolean = False
	''' <summary>
	''' One of COsiedle, CNieruchomosc, CBudynek or CTypLokalu, or Nothing; its runtime type name
	''' decides the IdRefTypeZasoby value written on save.
	''' </summary>
	Private mvarRefObjectZasoby As CBaseDbObject
	Private mvarNrKonta4 As String = ""

	''' <summary>
	''' Defaults to Aktywa, but is replaced by the parent's value in the parent constructor and in
	''' BeforeUpdate, so only root accounts really choose it.
	''' </summary>
	Public TypAPPK As eTypAPPK = eTypAPPK.Aktywa
	''' <summary>
	''' Nothing means no group; on save this also forces WymagajCechZapisow to No.
	''' </summary>
	Public GrupaCechyZapisu As CCechaZapisu.CGrupaCechyZapisu = Nothing
	Public WymagajCechZapisow As CApp.YesNo = CApp.YesNo.No

	Public JPK_KR_PD_S_12_1 As String = ""
	Public JPK_KR_PD_S_12_2 As String = ""
	Public JPK_KR_PD_S_12_3 As String = ""

	''' <summary>
	''' The hundreds digit groups the values: 1xx are balance-sheet kinds and 2xx are result kinds,
	''' which is how TypBWP classifies them; 0 stands apart.
	''' </summary>
	Public Enum eTypAPPK
		Pozabilansowe = 0
		Aktywa = 101                    'Księga główna
		Pasywa = 102                    'Księga główna
		AktywaPasywa = 103				'Księga rozrachunkowa
		Przychody = 201					'Księga główna
		Koszty = 202					'Księga główna
		PrzychodyKoszty = 203			'Księga główna
	End Enum

	''' <summary>
	''' Loaded lazily by the SubKonta getter and replaced with a fresh, unfilled instance whenever
	''' the object is refilled from a row.
	''' </summary>
	Private mvarSubKonta As CSubKonta

	Public Enum eRodzajKonta
		Syntetyczne
		Analityczne
		AnalityczneAll
		Slownikowe
	End Enum

	''' <summary>
	''' The numeric values are what IdRefTypeZasoby stores; FillObjectFromDb and SetSqlParams both
	''' depend on this order staying unchanged.
	''' </summary>
	Public Enum eRefTypeZasoby
		None
		Osiedle
		Budynek
		Nieruchomosc
		TypLokalu
	End Enum

	''' <summary>
	''' Values line up with the hundreds of eTypAPPK (100 and 200), with 0 for off-balance accounts.
	''' </summary>
	Public Enum eTypBWP
		Pozabilansowe = 0
		Bilansowe = 100
		Wynikowe = 200
	End Enum

	Friend Class CLastAdres
		Friend IdKraju As Integer = 0
		Friend Ulica As String = ""
		Friend Poczta As String = ""
		Friend Miejscowosc As String = ""

	End Class

	''' <summary>
	''' Base constructor for every other overload; it makes sure the subaccount collection exists
	''' before anything else touches it.
	''' </summary>
	Friend Sub New()
		MyBase.New()

		mvarSubKonta = New CSubKonta(Me)

	End Sub

	Public Sub New(ByVal lObjDb As CDb)
		Me.New()

		MyBase.Db = lObjDb

		mvarSubKonta = New CSubKonta(Me)

	End Sub

    ''' <summary>
    ''' The parent must be a CKonto, because the cast would fail for any other CBaseDbObject; a
    ''' Nothing parent makes this a root account and leaves TypAPPK at Aktywa.
    ''' </summary>
    Public Sub New(ByVal lObjParent As CBaseDbObject)

        Me.New()

        MyBase.Parent = lObjParent
        If Not IsNothing(lObjParent) Then
            TypAPPK = CType(lObjParent, CKonto).TypAPPK
        End If

    End Sub

    ''' <summary>
    ''' Sets the parent first so that IsRoot and the numbering work correctly while Init loads the
    ''' row for the given id and dictionary position.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lIntIdPozycjiSlownika As Integer, ByVal lObjParent As CBaseDbObject)

        Me.New(lObjParent)

        MyBase.Init(lInt32Id, lIntIdPozycjiSlownika)

    End Sub

	Friend Sub New(ByVal lInt32Id As Integer, ByVal lIntIdPozycjiSlownika As Integer)

		Me.New()

		MyBase.Init(lInt32Id, lIntIdPozycjiSlownika)
	End Sub

	''' <summary>
	''' Tries the formatted number first and falls back to NrKontaValue. An empty or blank NrKonta
	''' with a non-null value therefore searches by value, which is how GetAllAnal uses it. Passing
	''' Nothing for both throws.
	''' </summary>
	Friend Sub New(ByVal lStrNrKonta As String, ByVal lStrNrKontaValue As String)

		Me.New()

		If Not IsNothing(lStrNrKonta) AndAlso Trim(lStrNrKonta) <> "" Then
			MyBase.FillByNrKonta(Trim(lStrNrKonta))
		ElseIf Not IsNothing(lStrNrKontaValue) Then
			FillByNrKontaValue(lStrNrKontaValue)
		Else
			Throw New Exception("Złe parametry. CKonto.New(String,String)")
		End If

	End Sub

	''' <summary>
	''' Public wrapper that returns the CRet of the base number lookup unchanged.
	''' </summary>
	Public Function FillNrKonta(ByVal lStrNrKonta As String) As CRet

		Dim lRet As New CRet

		lRet = MyBase.FillByNrKonta(lStrNrKonta)

		Return lRet

	End Function

	''' <summary>
	''' Public wrapper that reaches the protected two-argument FillByNrKontaValue on a specific
	''' database connection.
	''' </summary>
	Public Function FillNrKontaValue(ByVal lObjDb As CDb, ByVal lStrNrKontaValue As String) As CRet

		Dim lRet As New CRet

		lRet = FillByNrKontaValue(lObjDb, lStrNrKontaValue)

		Return lRet

	End Function

	Public Function FillIdKontaIdPozycjiSlownika(ByVal lInt32Id As Integer, ByVal lIntIdPozycjiSlownika As Integer) As CRet

		Dim lRet As CRet

		lRet = MyBase.Init(lInt32Id, lIntIdPozycjiSlownika)

		Return lRet

	End Function

	''' <summary>
	''' Finds a settlement account (Rozrachunkowe = 1) whose dictionary has a position with this
	''' NIP. It glues the account and position numbers into one full number and fills by that
	''' number. If no row is found, it returns a failed CRet and the object is left untouched.
	''' </summary>
	Public Function FillByNip(ByVal lNip As String) As CRet

		Dim lStrNrKonta As String = ""

		Dim lDataRow As DataRow = db.GetDataTableRow("SELECT K.NrKonta + ps.NrKonta AS NrKonta FROM tbKonta K INNER JOIN tbPozycjeSlownikow PS ON K.IdSlownika = PS.IdSlownika WHERE K.Rozrachunkowe = 1 AND PS.Nip='" & Replace(lNip, "'", "''") & "'", False)

		If Not IsNothing(lDataRow) Then
			lStrNrKonta = CType(lDataRow.Item("NrKonta"), String)

			Return MyBase.FillByNrKonta(db, lStrNrKonta)
		Else
			Return New CRet(False)
		End If

	End Function

	Protected Overrides Function TableName() As String

		TableName = "tbKonta"

	End Function

	Protected Overrides Function InnerName() As String

		InnerName = "CKonto"

	End Function

	Public Overrides Function FriendName() As String

		FriendName = "Konto księgowe"

	End Function

	''' <summary>
	''' Field order must match the parameters added in SetSqlParams; base fields come first, then
	''' the columns specific to this table.
	''' </summary>
	Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)

		MyBase.SetSqlFields(lTbFields)

		lTbFields.Add("IdParent")
		lTbFields.Add("Bilansowe")
		lTbFields.Add("IdRefTypeZasoby")
		lTbFields.Add("IdRefObjectZasoby")
		lTbFields.Add("NrKonta4")
		lTbFields.Add("TypAPPK")
		lTbFields.Add("IdGrupyCechyZapisu")
		lTbFields.Add("WymagajCechZapisow")

		lTbFields.Add("JPK_KR_PD_S_12_1")
		lTbFields.Add("JPK_KR_PD_S_12_2")
		lTbFields.Add("JPK_KR_PD_S_12_3")

	End Sub

	''' <summary>
	''' Runs the base fill first so that Id, number and dictionary data exist before the dependent
	''' objects are built from the same row.
	''' </summary>
	Protected Overloads Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)

		MyBase.FillObjectFromDb(lObjRow)

		' A parent that is already set, such as one given through the parent constructor, is kept.
		' Otherwise the parent is loaded by id with dictionary position 0, so it is always a plain
		' account and never a dictionary position.
		If IsNothing(Parent) And Not IsDBNull(lObjRow.Item("IdParent")) Then
			Parent = New CKonto(Db)

			CType(Parent, CKonto).FillIdKontaIdPozycjiSlownika(CType(lObjRow.Item("IdParent"), Integer), 0)
		End If

		mvarBilansowe = CType(lObjRow.Item("Bilansowe"), Boolean)

		' Each resource kind gets its own typed object, filled by IdRefObjectZasoby. A code
		' outside the enum matches no case and leaves the previous reference in place.
		Select Case CType(lObjRow.Item("IdRefTypeZasoby"), eRefTypeZasoby)
			Case eRefTypeZasoby.None
				mvarRefObjectZasoby = Nothing
			Case eRefTypeZasoby.Osiedle
				mvarRefObjectZasoby = New COsiedle(Db)

				mvarRefObjectZasoby.Fill(CType(lObjRow.Item("IdRefObjectZasoby"), Integer))
			Case eRefTypeZasoby.Nieruchomosc
				mvarRefObjectZasoby = New CNieruchomosc(Db)

				mvarRefObjectZasoby.Fill(CType(lObjRow.Item("IdRefObjectZasoby"), Integer))
			Case eRefTypeZasoby.Budynek
				mvarRefObjectZasoby = New CBudynek(Db)

				mvarRefObjectZasoby.Fill(CType(lObjRow.Item("IdRefObjectZasoby"), Integer))
			Case eRefTypeZasoby.TypLokalu
				mvarRefObjectZasoby = New CTypLokalu(Db)

				mvarRefObjectZasoby.Fill(CType(lObjRow.Item("IdRefObjectZasoby"), Integer))
		End Select

		mvarNrKonta4 = CType(lObjRow.Item("NrKonta4"), String)

		TypAPPK = CType(lObjRow.Item("TypAPPK"), eTypAPPK)

		If Not IsDBNull(lObjRow.Item("IdGrupyCechyZapisu")) Then
			GrupaCechyZapisu = New CCechaZapisu.CGrupaCechyZapisu(Db)

			GrupaCechyZapisu.Fill(CType(lObjRow.Item("IdGrupyCechyZapisu"), Integer))
		Else
			GrupaCechyZapisu = Nothing
		End If

		WymagajCechZapisow = CType(lObjRow.Item("WymagajCechZapisow"), CApp.YesNo)

		JPK_KR_PD_S_12_1 = CType(lObjRow.Item("JPK_KR_PD_S_12_1"), String)
		JPK_KR_PD_S_12_2 = CType(lObjRow.Item("JPK_KR_PD_S_12_2"), String)
		JPK_KR_PD_S_12_3 = CType(lObjRow.Item("JPK_KR_PD_S_12_3"), String)

		' A new collection drops any subaccounts cached for the previous row, so SubKonta reloads
		' for this account on next access.
		mvarSubKonta = New CSubKonta(Me)

	End Sub

	''' <summary>
	''' Only insert and update get the extra parameters; for delete, and for any other command type,
	''' only the base parameters are added.
	''' </summary>
	Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)

		MyBase.SetSqlParams(lObjCmd, lCommandType)

		Select Case lCommandType
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate

				If IsNothing(Parent) Then
					lObjCmd.Parameters.Add(New SqlParameter("@IdParent", DBNull.Value))
				Else
					lObjCmd.Parameters.Add(New SqlParameter("@IdParent", Parent.Id))
				End If

				lObjCmd.Parameters.Add(New SqlParameter("@Bilansowe", mvarBilansowe))

				' The stored type code comes from the exact runtime class name, not from the enum.
				' An object of any other class is saved as None but still keeps its Id in
				' IdRefObjectZasoby.
				If Not IsNothing(mvarRefObjectZasoby) Then
					Select Case TypeName(mvarRefObjectZasoby)
						Case "COsiedle"
							lObjCmd.Parameters.Add(New SqlParameter("@IdRefTypeZasoby", eRefTypeZasoby.Osiedle))
						Case "CNieruchomosc"
							lObjCmd.Parameters.Add(New SqlParameter("@IdRefTypeZasoby", eRefTypeZasoby.Nieruchomosc))
						Case "CBudynek"
							lObjCmd.Parameters.Add(New SqlParameter("@IdRefTypeZasoby", eRefTypeZasoby.Budynek))
						Case "CTypLokalu"
							lObjCmd.Parameters.Add(New SqlParameter("@IdRefTypeZasoby", eRefTypeZasoby.TypLokalu))
						Case Else
							lObjCmd.Parameters.Add(New SqlParameter("@IdRefTypeZasoby", eRefTypeZasoby.None))
					End Select

					lObjCmd.Parameters.Add(New SqlParameter("@IdRefObjectZasoby", mvarRefObjectZasoby.Id))
				Else
					lObjCmd.Parameters.Add(New SqlParameter("@IdRefTypeZasoby", eRefTypeZasoby.None))
					lObjCmd.Parameters.Add(New SqlParameter("@IdRefObjectZasoby", 0))
				End If

				lObjCmd.Parameters.Add(New SqlParameter("@NrKonta4", mvarNrKonta4))

				lObjCmd.Parameters.Add(New SqlParameter("@TypAPPK", TypAPPK))

				' WymagajCechZapisow is only honoured together with a group; without one, No is
				' written whatever the field holds.
				If Not IsNothing(GrupaCechyZapisu) Then
					lObjCmd.Parameters.Add(New SqlParameter("@IdGrupyCechyZapisu", GrupaCechyZapisu.Id))
					lObjCmd.Parameters.Add(New SqlParameter("@WymagajCechZapisow", WymagajCechZapisow))
				Else
					lObjCmd.Parameters.Add(New SqlParameter("@IdGrupyCechyZapisu", DBNull.Value))
					lObjCmd.Parameters.Add(New SqlParameter("@WymagajCechZapisow", CApp.YesNo.No))
				End If

				lObjCmd.Parameters.Add(New SqlParameter("@JPK_KR_PD_S_12_1", JPK_KR_PD_S_12_1))
				lObjCmd.Parameters.Add(New SqlParameter("@JPK_KR_PD_S_12_2", JPK_KR_PD_S_12_2))
				lObjCmd.Parameters.Add(New SqlParameter("@JPK_KR_PD_S_12_3", JPK_KR_PD_S_12_3))

		End Select

	End Sub

	''' <summary>
	''' Runs the base checks first, and each step below runs only while the result is still
	''' successful.
	''' </summary>
	Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet

		Dim lRet As New CRet

		lRet = MyBase.BeforeUpdate(e)

		Select Case e
			' Turnover rows for this account are removed before the account itself. Dictionary
			' accounts also lose their bank-account links, but only those recorded for the Ksiegi
			' register type.
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
				If lRet.BResult Then
					lRet = db.ExecuteNonQuerySqlCommand("DELETE FROM tbObrotyKontKs WHERE IdKonta = " & Id)
				End If

				If lRet.BResult And TypKonta = CBaseKonto.eTypKonta.Slownikowe Then
					lRet = db.ExecuteNonQuerySqlCommand("DELETE FROM tbRachunkiBankowePozycjiSlownika WHERE TypEwidencji = " & CEwidencja.eTypEwidencji.Ksiegi & " AND IdKonta = " & Id)
				End If
			' Children always take the parent's TypAPPK right before saving, even if it was
			' changed on the child, so a subtree cannot differ from its root.
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate, CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
				If lRet.BResult Then
					If Not IsNothing(Parent) Then
						TypAPPK = CType(Parent, CKonto).TypAPPK
					End If
				End If
		End Select

		Return lRet

	End Function

	''' <summary>
	''' Runs after the row is written, so Id is set even for a newly inserted account.
	''' </summary>
	Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet

		Dim lRet As New CRet

		Select Case e
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate, CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
				If lRet.BResult Then
					' Only settlement accounts of the dictionary type that have a bank account
					' push its Id to the link rows of this account.
					If Slownikowe And Rozrachunkowe And Not IsNothing(RachunekBankowy) Then
						lRet = db.ExecuteNonQuerySqlCommand("UPDATE tbRachunkiBankowePozycjiSlownika SET IdRachunkuBankowego = " & RachunekBankowy.Id & " WHERE IdKonta = " & Id)
					End If
				End If

				If lRet.BResult Then
					' For a root account, every row whose NrKonta starts with the root's number
					' gets the same TypAPPK. For example, root "200" updates "200", "200-1" and
					' "200-1-3" in one statement.
					If IsNothing(Parent) Then
						lRet = db.ExecuteNonQuerySqlCommand("UPDATE tbKonta SET TypAPPK = " & TypAPPK & " WHERE LEFT(NrKonta," & Len(NrKonta) & ") = '" & NrKonta & "'")
					End If
				End If
		End Select

		Return lRet

	End Function

	''' <summary>
	''' Items are added in fixed order with Pozabilansowe last, and the Select below maps each enum
	''' value to that position (Aktywa to 0, Pozabilansowe to 6). A value that is not listed leaves
	''' the selection unchanged.
	''' </summary>
	Public Shared Sub FillCboTypAKPK(ByVal lObjCbo As ComboBox, ByVal lSelected As eTypAPPK)

		lObjCbo.Items.Clear()

		lObjCbo.Items.Add(New CListItem(101, TypAPPKAsString(CKonto.eTypAPPK.Aktywa)))
		lObjCbo.Items.Add(New CListItem(102, TypAPPKAsString(CKonto.eTypAPPK.Pasywa)))
		lObjCbo.Items.Add(New CListItem(103, TypAPPKAsString(CKonto.eTypAPPK.AktywaPasywa)))
		lObjCbo.Items.Add(New CListItem(201, TypAPPKAsString(CKonto.eTypAPPK.Przychody)))
		lObjCbo.Items.Add(New CListItem(202, TypAPPKAsString(CKonto.eTypAPPK.Koszty)))
		lObjCbo.Items.Add(New CListItem(203, TypAPPKAsString(CKonto.eTypAPPK.PrzychodyKoszty)))
		lObjCbo.Items.Add(New CListItem(0, TypAPPKAsString(CKonto.eTypAPPK.Pozabilansowe)))

		Select Case lSelected
			Case CKonto.eTypAPPK.Aktywa
				lObjCbo.SelectedIndex = 0
			Case CKonto.eTypAPPK.Pasywa
				lObjCbo.SelectedIndex = 1
			Case CKonto.eTypAPPK.AktywaPasywa
				lObjCbo.SelectedIndex = 2
			Case CKonto.eTypAPPK.Przychody
				lObjCbo.SelectedIndex = 3
			Case CKonto.eTypAPPK.Koszty
				lObjCbo.SelectedIndex = 4
			Case CKonto.eTypAPPK.PrzychodyKoszty
				lObjCbo.SelectedIndex = 5
			Case CKonto.eTypAPPK.Pozabilansowe
				lObjCbo.SelectedIndex = 6
		End Select

	End Sub

	''' <summary>
	''' Returns Nothing unless this is a dictionary account. Otherwise each dictionary position is
	''' listed with its number and value prefixed by this account's own number, sorted by name.
	''' </summary>
	Public Overridable Function GetPozycjeSlownikaAsKonta() As System.Data.DataTable

		Dim lDataTable As DataTable = Nothing
		Dim lObjCmd As SqlCommand = Nothing

		If TypKonta = CBaseKonto.eTypKonta.Slownikowe Then

			lObjCmd = MdlMain.ObjApp.Db.CreateCommand

			lObjCmd.CommandText = "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.IdSlownika, " & _
				"tbPozycjeSlownikow.NrWSlowniku, tbKonta.NrKonta + tbPozycjeSlownikow.NrKonta AS NrKonta, " & _
				"tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, tbPozycjeSlownikow.Nazwa, " & _
				"tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta " & _
				"FROM tbPozycjeSlownikow INNER JOIN tbKonta ON " & _
				"tbPozycjeSlownikow.IdSlownika = tbKonta.IdSlownika " & _
				"WHERE tbKonta.Id = " & Id & " AND tbPozycjeSlownikow.IdSlownika = " & Slownik.Id & " " & _
				"ORDER BY tbPozycjeSlownikow.Nazwa"

			lDataTable = MdlMain.ObjApp.Db.GetDataTable(lObjCmd)

		End If

		Return lDataTable

	End Function

	''' <summary>
	''' Looks in the account table first. If that fails, it searches V_KONTA_ALL, where a value can
	''' also point to a dictionary position. The first matching row is passed to Init with its
	''' position id, or 0 when the position is null.
	''' </summary>
	Protected Overloads Overrides Function FillByNrKontaValue(ByVal lStrNrKontaValue As String) As CRet

		Dim lDataTable As DataTable = Nothing
		Dim lRet As CRet
		Dim lObjCmd As SqlCommand = Nothing

		lRet = MyBase.FillByField("NrKontaValue", lStrNrKontaValue)

		If Not lRet.BResult Then
			'takie konto może nie istnieć

			lObjCmd = MdlMain.ObjApp.Db.CreateCommand

			lObjCmd.CommandText = "SELECT Id, IdPozycjiSlownika FROM V_KONTA_ALL WHERE NrKontaValue = @NrKontaValue"
			' A Nothing value is sent as an empty string, so the query still runs and simply
			' matches nothing or blank values.
			lObjCmd.Parameters.AddWithValue("@NrKontaValue", If(lStrNrKontaValue, ""))

			lDataTable = MdlMain.ObjApp.Db.GetDataTable(lObjCmd)

			If lDataTable.Rows.Count > 0 Then
				If Not IsDBNull(lDataTable.Rows(0).Item("IdPozycjiSlownika")) Then

					lRet = Init(CType(lDataTable.Rows(0).Item("Id"), Integer), CType(lDataTable.Rows(0).Item("IdPozycjiSlownika"), Integer))
				Else
					lRet = Init(CType(lDataTable.Rows(0).Item("Id"), Integer), 0)
				End If

				' On success, the method returns from inside the branch.
				Return lRet
			Else
				lRet = New CRet(False, "Brak konta: " & lStrNrKontaValue)
			End If

			lObjCmd.Dispose()
			lObjCmd = Nothing
		End If

		Return lRet

	End Function

	''' <summary>
	''' Same lookup as the single-argument overload, but every query runs on the given connection
	''' instead of the application's main database.
	''' </summary>
	Protected Overloads Overrides Function FillByNrKontaValue(ByVal lObjDb As CDb, ByVal lStrNrKontaValue As String) As CRet

		Dim lDataTable As DataTable = Nothing
		Dim lRet As CRet
		Dim lObjCmd As SqlCommand = Nothing

		lRet = MyBase.FillByField(lObjDb, "NrKontaValue", lStrNrKontaValue)

		If Not lRet.BResult Then
			'takie konto może nie istnieć

			lObjCmd = lObjDb.CreateCommand

			lObjCmd.CommandText = "SELECT Id, IdPozycjiSlownika FROM V_KONTA_ALL WHERE NrKontaValue = @NrKontaValue"
			lObjCmd.Parameters.AddWithValue("@NrKontaValue", If(lStrNrKontaValue, ""))

			lDataTable = lObjDb.GetDataTable(lObjCmd)

			If lDataTable.Rows.Count > 0 Then
				If Not IsDBNull(lDataTable.Rows(0).Item("IdPozycjiSlownika")) Then

					lRet = Init(CType(lDataTable.Rows(0).Item("Id"), Integer), CType(lDataTable.Rows(0).Item("IdPozycjiSlownika"), Integer))
				Else
					lRet = Init(CType(lDataTable.Rows(0).Item("Id"), Integer), 0)
				End If

				Return lRet
			Else
				lRet = New CRet(False, "Brak konta: " & lStrNrKontaValue)
			End If

			lObjCmd.Dispose()
			lObjCmd = Nothing
		End If

		Return lRet

	End Function

	''' <summary>
	''' The cached value is rebuilt when it is blank, when the account is unsaved, or always for
	''' dictionary positions. Each level adds its Nr padded to five digits. For example, root 200
	''' gives "00200", and child 5 under it gives "0020000005", followed by the position's value if
	''' there is one.
	''' </summary>
	Protected Overrides Function GetNrKontaValue() As String

		If Trim(mvarNrKontaValue) = "" Or Id = 0 Or Not IsNothing(mvarPozycjaSlownika) Then
			If Not IsNothing(mvarPozycjaSlownika) Then
				If IsRoot() Then
					mvarNrKontaValue = mvarNr.ToString.PadLeft(5, "0"c) & mvarPozycjaSlownika.NrKontaValue
				Else
					mvarNrKontaValue = CType(Parent, CKonto).NrKontaValue & mvarNr.ToString.PadLeft(5, "0"c) & mvarPozycjaSlownika.NrKontaValue
				End If
			Else
				If IsRoot() Then
					mvarNrKontaValue = mvarNr.ToString.PadLeft(5, "0"c)
				Else
					mvarNrKontaValue = CType(Parent, CKonto).NrKontaValue & mvarNr.ToString.PadLeft(5, "0"c)
				End If
			End If
		End If

		Return mvarNrKontaValue

	End Function

	''' <summary>
	''' A dictionary position is always analytical, and a root never is. A non-root dictionary
	''' account without a position is not analytical. Any other account is analytical only if it has
	''' no subaccounts, which triggers the lazy subaccount load.
	''' </summary>
	Protected Overrides Function IsAnalityczne() As Boolean

		If Not IsNothing(mvarPozycjaSlownika) Then
			Return True
		Else
			If IsRoot() Then
				Return False
			Else
				If Not IsNothing(mvarSlownik) And IsNothing(mvarPozycjaSlownika) Then
					Return False
				Else
					If SubKonta.Count > 0 Then
						Return False
					Else
						Return True
					End If
				End If
			End If
		End If

	End Function

	Public Overrides Function IsRoot() As Boolean

		Return IsNothing(Parent)

	End Function

	''' <summary>
	''' Children are numbered within their parent. For roots, a helper result of 1 is taken to mean
	''' no roots exist, so numbering starts at 100. Any other result is incremented, so 131 gives
	''' 132.
	''' </summary>
	Public Overrides Function GetNewNr() As Integer

		If Not IsRoot() Then
			GetNewNr = GetNewMaxId("Nr", "WHERE IdParent = " & CType(Parent, CKonto).Id)
		Else
			Dim lInt32NrPom As Integer = GetNewMaxId("Nr", "WHERE IdParent IS NULL")

			If lInt32NrPom = 1 Then
				GetNewNr = 100
			Else
				GetNewNr = lInt32NrPom + 1
			End If
		End If

	End Function

	''' <summary>zwraca TRUE jezeli na kontcie nie ma zapisow</summary>
	Friend Function AllowChangeGrupaCechy() As Boolean

		' Only the checks below can return False; lBOk itself is never changed.
		Dim lBOk As Boolean = True

		' Order matters: roots are refused before an unsaved account (Id 0) is allowed, and
		' inactive, non-analytical or dictionary accounts are refused before the database is
		' queried.
		If IsNothing(Parent) Then
			Return False
		ElseIf Id = 0 Then
			Return True
		ElseIf Akt = CApp.YesNo.No Then
			Return False
		ElseIf Not Analityczne Or Slownikowe Then
			Return False
		ElseIf Not IsNothing(GrupaCechyZapisu) Then
			'edycja
			If BylyZapisyCech(GrupaCechyZapisu) Then
				Return False
			End If
		End If

		Return lBOk

	End Function

	''' <summary>zwraca TRUE jezeli była jakakolwiek grupa zapisy ktora była podpieta do konta za pomocą cechy zapisu</summary>
	Friend Function BylyZapisyCech(ByVal lObjGrupa As CCechaZapisu.CGrupaCechyZapisu) As Boolean

		Dim _Return As Boolean = False

		Dim lObjCmd As SqlCommand = Nothing
		Dim lDataTable As DataTable = Nothing

		' An unsaved account cannot have entries, so the database is not queried.
		If Id = 0 Then
			Return False
		Else

			lObjCmd = MdlMain.ObjApp.Db.CreateCommand

			Try
				' Follows the entry's feature to its subgroup and then to its group, and stops at
				' the first entry of this account found in the given group.
				lObjCmd.CommandText = "SELECT TOP 1 tbZapisy.Id FROM tbZapisy " & _
									"INNER JOIN tbCechyZapisow ON tbZapisy.IdCechyZapisu = tbCechyZapisow.Id " & _
									"INNER JOIN tbPodgrupyCechZapisow ON tbCechyZapisow.IdPodgrupy = tbPodgrupyCechZapisow.Id " & _
									"INNER JOIN tbGrupyCechZapisow ON tbPodgrupyCechZapisow.IdGrupy = tbGrupyCechZapisow.Id " & _
									"WHERE tbZapisy.IdKonta = " & Id & " AND tbGrupyCechZapisow.Id = " & lObjGrupa.Id

				lDataTable = MdlMain.ObjApp.Db.GetDataTable(lObjCmd)

				If Not IsNothing(lDataTable) Then
					If lDataTable.Rows.Count > 0 Then
						_Return = True
					End If
				End If
			Catch e As Exception
				'jest wyjatek to blokuje zmiane grupy
				_Return = True
			Finally
				' The command is disposed whether the query succeeded or threw.
				lDataTable = Nothing

				lObjCmd.Dispose()
				lObjCmd = Nothing
			End Try

			Return _Return
		End If

	End Function

	''' <summary>
	''' A subaccount can be added only to a saved, active, non-dictionary account that has no
	''' entries and no entry-feature group; each check returns as soon as it fails.
	''' </summary>
	Friend Function AllowAddAnal() As Boolean

		Dim lBOk As Boolean = True

		If Id = 0 Then
			Return False
		ElseIf Akt = CApp.YesNo.No Then
			Return False
		ElseIf Slownikowe Then
			Return False
		ElseIf BylyZapisy() Then
			Return False
		ElseIf Not IsNothing(GrupaCechyZapisu) Then
			Return False
		End If

		Return lBOk

	End Function

	''' <summary>zwraca TRUE jezeli było w ogóle jakiekolwiek zapisanie na Id koncie</summary>
	Friend Function BylyZapisy() As Boolean

		Dim _Return As Boolean = False

		Dim lObjCmd As SqlCommand = Nothing
		Dim lDataTable As DataTable = Nothing

		If Id = 0 Then
			Return False
		Else

			lObjCmd = MdlMain.ObjApp.Db.CreateCommand

			Try
				' Checks whether this account has any row in tbZapisy; TOP 1 is enough because
				' only existence matters.
				lObjCmd.CommandText = "SELECT TOP 1 Id FROM tbZapisy WHERE IdKonta = " & Id

				lDataTable = MdlMain.ObjApp.Db.GetDataTable(lObjCmd)

				If Not IsNothing(lDataTable) Then
					If lDataTable.Rows.Count > 0 Then
						_Return = True
					End If
				End If
			Catch e As Exception
				'wyjatek to blokuje zmiane grupy
				_Return = True
			Finally
				lDataTable = Nothing

				lObjCmd.Dispose()
				lObjCmd = Nothing
			End Try

			Return _Return
		End If

	End Function

	''' <summary>Funkcja sprawdza czy w bazie jest jakikolwiek element jeżeli nie to tworzy podstawowy plan kont</summary>
	Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet

		Dim lConto As CKonto
		Dim lKonto As CKonto
		Dim lRodzajOdsetek As CRodzajOdsetek
		Dim lSlownik As CSlownik
		Dim lColKonta As New Collection
		Dim lRet As New CRet

		' Only an empty table is seeded; if any account row exists, nothing is created and the
		' initial successful CRet is returned.
		Dim lDataTable As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)

		If lDataTable.Rows.Count = 0 Then

			' Each account is created only if the previous save succeeded, so the first failed
			' save stops the rest of the chart.
			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				' The string is converted to the Integer Nr property; root numbers of three digits
				' or fewer are stored as given.
				lConto.Nr = "100"
				lConto.Nazwa = "Kasa"
				lConto.Bilansowe = True
				lConto.RodzajOdsetek = Nothing
				lConto.Rozrachunkowe = False
				lConto.Slownik = Nothing
				lConto.TypAPPK = eTypAPPK.Aktywa

				lRet = lConto.Save
				If lRet.BResult Then

					' Passing the saved root as parent makes this a child numbered 1 under it; it
					' inherits the root's TypAPPK.
					lKonto = New CKonto(lConto)
					lKonto.Nr = "1"
					lKonto.Nazwa = "Kasa krajowych środów pieniężnych"
					lKonto.Bilansowe = True
					lKonto.RodzajOdsetek = Nothing
					lKonto.Rozrachunkowe = False
					lKonto.Slownik = Nothing

					lRet = lKonto.Save

				End If

			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "130"
				lConto.Nazwa = "Rachunki bankowe"
				lConto.Bilansowe = True
				lConto.RodzajOdsetek = Nothing
				lConto.Rozrachunkowe = False
				lConto.Slownik = Nothing
				lConto.TypAPPK = eTypAPPK.Aktywa

				lRet = lConto.Save
				If lRet.BResult Then

					lKonto = New CKonto(lConto)
					lKonto.Nr = "1"
					lKonto.Nazwa = "Bieżący rachunek bankowy"
					lKonto.Bilansowe = True
					lKonto.RodzajOdsetek = Nothing
					lKonto.Rozrachunkowe = False
					lKonto.Slownik = Nothing

					lRet = lKonto.Save

				End If

			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "200"
				lConto.Nazwa = "Rozrachunki z odbiorcami i dostawcami"
				lConto.Bilansowe = True
				lRodzajOdsetek = New CRodzajOdsetek(lObjDb)
				' A failed lookup here only leaves RodzajOdsetek as Nothing. Its result in lRet is
				' overwritten by the dictionary lookup and then by Save, so it does not stop the
				' chain.
				lRet = lRodzajOdsetek.FillAny
				If lRet.BResult Then
					lConto.RodzajOdsetek = lRodzajOdsetek
				Else
					lConto.RodzajOdsetek = Nothing
				End If
				lConto.Rozrachunkowe = True
				lSlownik = New CSlownik(lObjDb)
				' Likewise, a missing dictionary of this type only leaves Slownik as Nothing;
				' whether the chain goes on depends on Save alone.
				lRet = lSlownik.FillByAny("Typ = " & CSlownik.eTypSlownika.Kontrahenci)
				If lRet.BResult Then
					lConto.Slownik = lSlownik
				Else
					lConto.Slownik = Nothing
				End If
				lConto.TypAPPK = eTypAPPK.AktywaPasywa

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "204"
				lConto.Nazwa = "Rozrachunki z tyt. opłat eksploatacyjnych"
				lConto.Bilansowe = True
				lRodzajOdsetek = New CRodzajOdsetek(lObjDb)
				lRet = lRodzajOdsetek.FillAny
				If lRet.BResult Then
					lConto.RodzajOdsetek = lRodzajOdsetek
				Else
					lConto.RodzajOdsetek = Nothing
				End If
				lConto.Rozrachunkowe = True
				lSlownik = New CSlownik(lObjDb)
				lRet = lSlownik.FillByAny("Typ = " & CSlownik.eTypSlownika.Wlasciciele)
				If lRet.BResult Then
					lConto.Slownik = lSlownik
				Else
					lConto.Slownik = Nothing
				End If
				lConto.TypAPPK = eTypAPPK.AktywaPasywa

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "221"
				lConto.Nazwa = "Rozrachunki z urzędem skarbowym z tytułu VAT"
				lConto.Bilansowe = True
				lConto.RodzajOdsetek = Nothing
				lConto.Rozrachunkowe = False
				lConto.Slownik = Nothing
				lConto.TypAPPK = eTypAPPK.Pasywa

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "222"
				lConto.Nazwa = "Rozliczenie należnego VAT"
				lConto.Bilansowe = True
				lConto.RodzajOdsetek = Nothing
				lConto.Rozrachunkowe = False
				lConto.Slownik = Nothing
				lConto.TypAPPK = eTypAPPK.Pasywa

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "223"
				lConto.Nazwa = "Rozliczenie naliczonego VAT"
				lConto.Bilansowe = True
				lConto.RodzajOdsetek = Nothing
				lConto.Rozrachunkowe = False
				lConto.Slownik = Nothing
				lConto.TypAPPK = eTypAPPK.Pasywa

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "230"
				lConto.Nazwa = "Rozrachunki z pracownikami"
				lConto.Bilansowe = True
				lConto.RodzajOdsetek = Nothing
				lConto.Rozrachunkowe = False
				lConto.Slownik = Nothing
				lConto.TypAPPK = eTypAPPK.Pasywa

				lRet = lConto.Save
			End If

			' The cost and revenue accounts below set only number, name, flag and TypAPPK, leaving
			' the other properties at whatever a new CKonto holds.
			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "401"
				lConto.Nazwa = "Zużycie materiałów i energii"
				lConto.Bilansowe = True
				lConto.TypAPPK = eTypAPPK.Koszty

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "402"
				lConto.Nazwa = "Usługi obce"
				lConto.Bilansowe = True
				lConto.TypAPPK = eTypAPPK.Koszty

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "403"
				lConto.Nazwa = "Podatki i opłaty"
				lConto.Bilansowe = True
				lConto.TypAPPK = eTypAPPK.Koszty

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "404"
				lConto.Nazwa = "Wynagrodzenia"
				lConto.Bilansowe = True
				lConto.TypAPPK = eTypAPPK.Koszty

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "408"
				lConto.Nazwa = "Amortyzacja"
				lConto.Bilansowe = True
				lConto.TypAPPK = eTypAPPK.Koszty

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "409"
				lConto.Nazwa = "Pozostałe koszty"
				lConto.Bilansowe = True
				lConto.TypAPPK = eTypAPPK.Koszty

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "490"
				lConto.Nazwa = "Rozliczenie kosztów"
				lConto.Bilansowe = True
				lConto.TypAPPK = eTypAPPK.Koszty

				lRet = lConto.Save
				If lRet.BResult Then

					lKonto = New CKonto(lConto)
					lKonto.Nr = "1"
					lKonto.Nazwa = "Rozliczenie kosztów"
					lKonto.Bilansowe = True

					lRet = lKonto.Save

				End If
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "701"
				lConto.Nazwa = "Sprzedaż - opłaty eksploatacyjne"
				lConto.Bilansowe = True
				lConto.TypAPPK = eTypAPPK.Przychody

				lRet = lConto.Save
			End If

			If lRet.BResult Then
				lConto = New CKonto(lObjDb)
				lConto.Nr = "750"
				lConto.Nazwa = "Przychody finansowe"
				lConto.Bilansowe = True
				lConto.TypAPPK = eTypAPPK.Przychody

				lRet = lConto.Save
				If lRet.BResult Then
					lKonto = New CKonto(lConto)
					lKonto.Nr = "1"
					lKonto.Nazwa = "Odsetki uzyskane"
					lKonto.Bilansowe = True

					lRet = lKonto.Save
				End If

				' The second child is created only if the first child saved, because both checks
				' read the same lRet.
				If lRet.BResult Then
					lKonto = New CKonto(lConto)
					lKonto.Nr = "2"
					lKonto.Nazwa = "Pozostałe przychody finansowe"
					lKonto.Bilansowe = True

					lRet = lKonto.Save
				End If
			End If

		End If

		lConto = Nothing
		lKonto = Nothing
		lDataTable = Nothing

		Return lRet

	End Function

	''' <summary>
	''' Returns the leaf accounts below this one whose value starts with this account's value and is
	''' longer. For example, "00200" matches "0020000001". Leaves are accounts with no child in
	''' V_KONTA_ALL. Each one is loaded by value and kept only if it reports itself analytical.
	''' </summary>
	Friend Function GetAllAnal() As Collection

		Dim lColKonta As Collection = New Collection

		Dim lKonto As CKonto
		Dim lDataTable As DataTable = MdlMain.ObjApp.Db.GetDataTableBySql("SELECT V_KONTA_ALL.NrKontaValue FROM " & _
																						" V_KONTA_ALL LEFT OUTER JOIN V_KONTA_ALL AS V_KONTA_ALL_1 ON V_KONTA_ALL.Id = V_KONTA_ALL_1.IdParent" & _
																							 " WHERE (V_KONTA_ALL_1.IdParent IS NULL) AND (LEN(V_KONTA_ALL.NrKontaValue) > " & Len(NrKontaValue) & _
																							 ") AND (LEFT(V_KONTA_ALL.NrKontaValue," & Len(NrKontaValue) & ") = '" & NrKontaValue & "' ) ORDER BY V_KONTA_ALL.NrKontaValue")
		Dim lDataRow As DataRow

		For Each lDataRow In lDataTable.Rows
			lKonto = Nothing

			' The empty first argument forces the lookup by NrKontaValue, which also finds
			' dictionary positions.
			lKonto = New CKonto("", CStr(lDataRow.Item("NrKontaValue")))

			If lKonto.Analityczne Then
				lColKonta.Add(lKonto)
			End If

		Next

		lDataTable = Nothing
		lDataRow = Nothing

		Return lColKonta

	End Function

	''' <summary>
	''' Returns an empty string for any value outside the enum.
	''' </summary>
	Public Shared Function TypAPPKAsString(ByVal lTypAP_PK As eTypAPPK) As String

		Select Case lTypAP_PK
			Case eTypAPPK.Aktywa
				Return "Aktywa"
			Case eTypAPPK.Pasywa
				Return "Pasywa"
			Case eTypAPPK.AktywaPasywa
				Return "Aktywa / Pasywa"
			Case eTypAPPK.Przychody
				Return "Przychody"
			Case eTypAPPK.Koszty
				Return "Koszty"
			Case eTypAPPK.PrzychodyKoszty
				Return "Przychody / Koszty"
			Case eTypAPPK.Pozabilansowe
				Return "Pozabilansowe"
		End Select

		Return ""

	End Function

	''' <summary>
	''' A value outside the enum matches no case and returns the enum default 0, which is
	''' Pozabilansowe.
	''' </summary>
	Public ReadOnly Property TypBWP() As eTypBWP
		Get

			Select Case TypAPPK
				Case eTypAPPK.Pozabilansowe
					Return eTypBWP.Pozabilansowe
				Case eTypAPPK.Aktywa, eTypAPPK.Pasywa, eTypAPPK.AktywaPasywa
					Return eTypBWP.Bilansowe
				Case eTypAPPK.Przychody, eTypAPPK.Koszty, eTypAPPK.PrzychodyKoszty
					Return eTypBWP.Wynikowe
			End Select

		End Get
	End Property

	Public Overrides Property Nr() As Integer
		Get

			Return mvarNr

		End Get
		Set(ByVal Value As Integer)

			' Root numbers are kept to three digits by keeping the leading ones. For example, 2041
			' becomes 204, while 999 and any child number are stored unchanged.
			If IsRoot() And Value > 999 Then
				mvarNr = CType(Left(Format(Value, "0"), 3), Integer)
			Else
				mvarNr = Value
			End If

		End Set
	End Property

	Public Overrides ReadOnly Property NrKonta() As String
		Get

			' Same cache rule as GetNrKontaValue. A root is formatted to three digits and each
			' child adds "-" and its Nr. For example, root 1 gives "001" and its child 5 gives
			' "001-5", followed by the dictionary position's number if there is one.
			If Trim(mvarNrKonta) = "" Or Id = 0 Or Not IsNothing(mvarPozycjaSlownika) Then
				If Not IsNothing(mvarPozycjaSlownika) Then
					If IsRoot() Then
						mvarNrKonta = Format(mvarNr, "000") & mvarPozycjaSlownika.NrKonta
					Else
						mvarNrKonta = CType(Parent, CKonto).NrKonta & "-" & mvarNr & mvarPozycjaSlownika.NrKonta
					End If
				Else
					If IsRoot() Then
						mvarNrKonta = Format(mvarNr, "000")
					Else
						mvarNrKonta = CType(Parent, CKonto).NrKonta & "-" & mvarNr
					End If
				End If
			End If

			Return mvarNrKonta

		End Get
	End Property

	''' <summary>
	''' Joins names from the root down. Below the second level, the root is found again by the first
	''' three characters of NrKonta, so only the root, the direct parent and this account appear;
	''' levels in between are skipped.
	''' </summary>
	Friend ReadOnly Property NazwaPelna() As String
		Get

			Dim lKontoSyn As CKonto = Nothing

			If IsRoot() Then
				NazwaPelna = Nazwa
			ElseIf CType(Parent, CKonto).IsRoot Then
				NazwaPelna = CType(Parent, CKonto).Nazwa & ", " & Nazwa
			Else
				lKontoSyn = New CKonto(Strings.Left(NrKonta, 3), "")

				NazwaPelna = lKontoSyn.Nazwa & ", " & CType(Parent, CKonto).Nazwa & ", " & Nazwa
			End If

		End Get
	End Property

	Friend ReadOnly Property NrKontaNad() As String
		Get

			NrKontaNad = ""

			If Not IsRoot() Then
				NrKontaNad = CType(Parent, CKonto).NrKonta
			End If

		End Get
	End Property

	''' <summary>
	''' Empty unless this is a dictionary position. It returns the number of the account that holds
	''' the position, built the same way as NrKonta but without the position suffix.
	''' </summary>
	Friend ReadOnly Property NrKontaNadSl() As String
		Get

			NrKontaNadSl = ""

			If Not IsNothing(mvarPozycjaSlownika) Then
				If IsRoot() Then
					NrKontaNadSl = Format(Nr, "000")
				Else
					NrKontaNadSl = CType(Parent, CKonto).NrKonta & "-" & mvarNr
				End If
			End If

		End Get
	End Property

	Friend Property Bilansowe() As Boolean
		Get
			Return mvarBilansowe
		End Get
		Set(ByVal Value As Boolean)
			mvarBilansowe = Value
		End Set
	End Property

	''' <summary>
	''' The first read fills the collection from the database; later reads return the cached
	''' collection until it is replaced.
	''' </summary>
	Friend Overloads Property SubKonta() As CSubKonta
		Get

			If Not mvarSubKonta.Filled Then
				mvarSubKonta.FillCollection(False)
			End If

			Return mvarSubKonta

		End Get
		Set(ByVal Value As CSubKonta)
			mvarSubKonta = Value

			' The assigned collection is re-pointed at this account so that its later fills load
			' this account's children.
			mvarSubKonta.Parent = Me

		End Set
	End Property

	Friend Property RefObjectZasoby() As CBaseDbObject
		Get
			Return mvarRefObjectZasoby
		End Get
		Set(ByVal Value As CBaseDbObject)
			mvarRefObjectZasoby = Value
		End Set
	End Property

	Friend Property NrKonta4() As String
		Get
			Return mvarNrKonta4
		End Get
		Set(ByVal Value As String)
			mvarNrKonta4 = Value
		End Set
	End Property

	''' <summary>
	''' Uses the same type-name mapping that SetSqlParams writes, so it gives the code that would be
	''' stored; other classes and Nothing give None.
	''' </summary>
	Friend ReadOnly Property RefTypeZasoby() As eRefTypeZasoby
		Get

			RefTypeZasoby = eRefTypeZasoby.None

			If Not IsNothing(mvarRefObjectZasoby) Then
				Select Case TypeName(mvarRefObjectZasoby)
					Case "COsiedle"
						RefTypeZasoby = eRefTypeZasoby.Osiedle
					Case "CNieruchomosc"
						RefTypeZasoby = eRefTypeZasoby.Nieruchomosc
					Case "CBudynek"
						RefTypeZasoby = eRefTypeZasoby.Budynek
					Case "CTypLokalu"
						RefTypeZasoby = eRefTypeZasoby.TypLokalu
				End Select
			End If

		End Get
	End Property

End Class
