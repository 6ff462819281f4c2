''' <summary>
''' Models one settlement entry stored through CBaseDbObject. It is tied to a CBaseZapis and carries
''' a due date, a Wn or Ma type, an optional interest kind with a stored interest amount and date,
''' and a lazily loaded collection of positions. The remaining amount is the subclass's Kwota minus
''' the sum of position amounts, and Rozliczony is derived from it at save time. BeforeUpdate
''' empties and saves the positions before a delete, and AfterUpdate saves pending positions after
''' an insert or update with this entry as their parent. Subclasses supply Kwota, Opis, the Zapis
''' lookup and the factory for Wn positions.
''' </summary>
Public MustInherit Class CBaseRozrachunek
	Inherits CBaseDbObject

	Public MustOverride Function CreatePozycjaRozrachunkuWn() As CBasePozycjaRozrachunkuWn

	Private mvarZapis As CBaseZapis
	''' <summary>
	''' Defaults to Wn until FillObjectFromDb or the Typ setter changes it.
	''' </summary>
	Private mvarTyp As CApp.eTypRozrachunku = CApp.eTypRozrachunku.Wn
	''' <summary>
	''' CDate(Nothing) yields the default Date value, which serves as the unset due date.
	''' </summary>
	Private mvarTerminPlatnosci As Date = CDate(Nothing)
	Private mvarRodzajOdsetek As torlerel.CRodzajOdsetek
	Private mvarKwotaOdsetek As Decimal = 0
	''' <summary>
	''' A new entry's interest date is the moment it was created, until a fill or ObliczOdsetki
	''' replaces it.
	''' </summary>
	Private mvarDataOdsetek As Date = Now
	''' <summary>
	''' Has no initializer, so it must be assigned through the Pozycje setter before Pozycje is
	''' read; the getter dereferences it.
	''' </summary>
	Private mvarPozycje As CBasePozycjeRozrachunku

	''' <summary>
	''' Called by FillObjectFromDb with the stored IdZapisu, and only when no Zapis was assigned
	''' beforehand.
	''' </summary>
	Protected MustOverride Function ProtGetZapis(lIntId As Integer) As CBaseZapis
	Public MustOverride ReadOnly Property Kwota As Decimal
	Public MustOverride ReadOnly Property Opis As String

	Friend Sub New()
	End Sub
	Public Sub New(lObjDb As CDb)
		Me.New()
		Db = lObjDb
	End Sub
	''' <summary>
	''' An id of zero or less leaves the entry empty instead of filling it from the database.
	''' </summary>
	Friend Sub New(lInt32Id As Integer)
		Me.New()
		If (lInt32Id > 0) Then Fill(lInt32Id)
	End Sub
	Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
		Me.New()
		Parent = lObjParent
		If (lInt32Id > 0) Then Fill(lInt32Id)
	End Sub

	Protected Overrides Function InnerName() As String
		Return "CBaseRozrachunek"
	End Function

	Public Overrides Function FriendName() As String
		Return "BaseRozrachunek"
	End Function

	''' <summary>
	''' Rozliczony is written but not read back in FillObjectFromDb, because the property recomputes
	''' it from the positions.
	''' </summary>
	Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
		MyBase.SetSqlFields(lTbFields)
		lTbFields.Add("IdZapisu")
		lTbFields.Add("TerminPlatnosci")
		lTbFields.Add("Typ")
		lTbFields.Add("IdRodzajuOdsetek")
		lTbFields.Add("KwotaOdsetek")
		lTbFields.Add("DataOdsetek")
		lTbFields.Add("Rozliczony")
	End Sub

	Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
		MyBase.FillObjectFromDb(lObjRow)

		' A Zapis set by the caller is kept, and assigning it through the property also makes it
		' the Parent.
		If (IsNothing(Zapis)) Then Zapis = ProtGetZapis(CInt(lObjRow.Item("IdZapisu")))
		mvarTerminPlatnosci = CDate(lObjRow.Item("TerminPlatnosci"))
		mvarTyp = CInt(lObjRow.Item("Typ"))
		' A NULL IdRodzajuOdsetek means there is no interest kind, which makes LiczOdsetki false.
		If (Not IsDBNull(lObjRow.Item("IdRodzajuOdsetek"))) Then
			mvarRodzajOdsetek = New CRodzajOdsetek(Db)
			mvarRodzajOdsetek.Fill(CInt(lObjRow.Item("IdRodzajuOdsetek")))
		Else
			mvarRodzajOdsetek = Nothing
		End If
		mvarKwotaOdsetek = CDec(lObjRow.Item("KwotaOdsetek"))
		mvarDataOdsetek = CDate(lObjRow.Item("DataOdsetek"))
	End Sub

	Protected Overrides Sub SetSqlParams(ByRef lObjCmd As Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
		MyBase.SetSqlParams(lObjCmd, lCommandType)
		Select Case lCommandType
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
				' Zapis must be set before saving, because its Id is read here.
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZapisu", Zapis.Id))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TerminPlatnosci", mvarTerminPlatnosci))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", Typ))
				' Stores NULL when there is no interest kind, matching how FillObjectFromDb reads
				' the column back.
				If LiczOdsetki Then
					lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRodzajuOdsetek", mvarRodzajOdsetek.Id))
				Else
					lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRodzajuOdsetek", DBNull.Value))
				End If
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KwotaOdsetek", mvarKwotaOdsetek))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOdsetek", mvarDataOdsetek))
				' Evaluating Rozliczony sums the positions, so a save loads them if they are not
				' loaded yet.
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Rozliczony", Rozliczony))
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
		End Select
	End Sub

	Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
		Dim lRet As New CRet

		Select Case e
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
				' A new CRet starts successful, so on delete the positions are always emptied and
				' saved before the row itself is removed.
				If lRet.BResult Then
					Pozycje.Clear()
					lRet = Pozycje.Save
				End If
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
		End Select

		Return lRet

	End Function

	Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
		Dim lRet As New CRet

		Select Case e
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
				If lRet.BResult Then
					' Positions are saved only when there are live items or pending deletions.
					' Parent is reset first so that positions of a just-inserted row point at the
					' saved entry.
					If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
						Pozycje.Parent = Me
						lRet = Pozycje.Save
					End If
				End If
		End Select

		Return lRet

	End Function

	Friend Sub ObliczOdsetki(lDataOdsetek As Date)

		' The interest date is updated even when the resulting interest is zero.
		DataOdsetek = lDataOdsetek
		' Interest is computed only with an interest kind, a positive remaining amount and a type
		' other than Ma; otherwise it is set to zero. For example, Kwota 1000 with positions
		' totalling 400 passes 600 to GetKwotaOdsetek, while a fully settled entry gets 0.
		If LiczOdsetki And KwotaPozostala > 0 And Typ <> CApp.eTypRozrachunku.Ma Then
			SetKwotaOdsetek(RodzajOdsetek.GetKwotaOdsetek(TerminPlatnosci, DataOdsetek, KwotaPozostala))
		Else
			SetKwotaOdsetek(0)
		End If

	End Sub

	Friend Sub SetKwotaOdsetek(lDecKwota As Decimal)
		mvarKwotaOdsetek = lDecKwota
	End Sub

	Friend ReadOnly Property Dokument As CBaseDokument
		Get
			' Requires Zapis to be set, and DataDokumentu and NrDokumentu read through this chain
			' as well.
			Return Zapis.Dokument
		End Get
	End Property

	Friend ReadOnly Property DataDokumentu() As Date
		Get
			Return Dokument.DataDokumentu
		End Get
	End Property

	Friend ReadOnly Property NrDokumentu() As String
		Get
			Return Dokument.NrDokumentu
		End Get
	End Property

	Friend ReadOnly Property Konto As CBaseKonto
		Get
			Return Zapis.Konto
		End Get
	End Property

	Friend Property Zapis As CBaseZapis
		Get
			Return mvarZapis
		End Get
		Set(value As CBaseZapis)
			mvarZapis = value
			Parent = value
		End Set
	End Property

	Friend Property TerminPlatnosci() As Date
		Get
			Return mvarTerminPlatnosci
		End Get
		Set(ByVal Value As Date)
			mvarTerminPlatnosci = Value
		End Set

	End Property

	Public Overridable Property Typ As CApp.eTypRozrachunku
		Get
			Return mvarTyp
		End Get
		Set(value As CApp.eTypRozrachunku)
			mvarTyp = value
		End Set
	End Property

	Friend Property RodzajOdsetek() As CRodzajOdsetek
		Get
			Return mvarRodzajOdsetek
		End Get
		Set(ByVal Value As CRodzajOdsetek)
			mvarRodzajOdsetek = Value
			' Clearing the interest kind zeroes the stored interest. Setting a kind does not
			' compute the interest; that is left to ObliczOdsetki.
			If IsNothing(Value) Then mvarKwotaOdsetek = 0
		End Set

	End Property

	Friend ReadOnly Property LiczOdsetki() As Boolean
		Get
			Return Not IsNothing(mvarRodzajOdsetek)
		End Get
	End Property

	Friend ReadOnly Property KwotaOdsetek() As Decimal
		Get
			Return mvarKwotaOdsetek
		End Get
	End Property

	Friend Property DataOdsetek As Date
		Get
			Return mvarDataOdsetek
		End Get

		Set(value As Date)
			mvarDataOdsetek = value
		End Set

	End Property

	Friend ReadOnly Property KwotaPozostala As Decimal
		Get
			' For example, Kwota 1000 with positions of 300 and 200 leaves 500.
			Return Kwota - KwotaRozliczona
		End Get
	End Property

	Friend ReadOnly Property KwotaRozliczona As Decimal
		Get

			Dim lObjPozycja As CBasePozycjaRozrachunku
			Dim lDecSaldo As Decimal = 0

			For Each lObjPozycja In Pozycje
				lDecSaldo += lObjPozycja.Kwota
			Next

			Return lDecSaldo

		End Get
	End Property


	Friend ReadOnly Property Rozliczony() As CApp.YesNo
		Get

			' Only an exact zero counts as settled, so a remaining amount above or below zero
			' gives No.
			If KwotaPozostala = 0 Then
				Return CApp.YesNo.Yes
			Else
				Return CApp.YesNo.No
			End If

		End Get

	End Property

	Friend Property Pozycje() As CBasePozycjeRozrachunku
		Get
			' The collection is filled once, with Parent set to this entry first, and later reads
			' return the loaded items.
			If Not mvarPozycje.Filled Then
				mvarPozycje.Parent = Me
				mvarPozycje.FillCollection(False)
			End If
			Return mvarPozycje
		End Get
		Set(ByVal Value As CBasePozycjeRozrachunku)
			mvarPozycje = Value
			mvarPozycje.Parent = Me
		End Set

	End Property

End Class
