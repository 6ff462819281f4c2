' Keeps one interest type together with its collection of dated interest rates, and computes
' interest for a late payment. The rate collection is created in the constructors and in
' FillObjectFromDb, and it loads lazily on the first read of StopyOdsetek. Rates are saved after
' the type is inserted or updated, and before the type is deleted they are cleared and saved.
' GetKwotaOdsetek first moves the due date past weekends and listed fixed holidays. It then sums
' the interest of every rate whose dates overlap the late period.
Imports System.Data.SqlClient

Public Class CRodzajOdsetek
	Inherits CBaseDbObjectItem

	Private mvarStopyOdsetek As CStopyOdsetek

	Friend Sub New()
		' The collection is created in every constructor chain, so StopyOdsetek is never Nothing.
		mvarStopyOdsetek = New CStopyOdsetek(Me)
	End Sub

	Public Sub New(ByVal lObjDb As CDb)
		Me.New()
		Me.Db = lObjDb
		' The collection is created again here, after Db is assigned, replacing the one made by
		' New().
		mvarStopyOdsetek = New CStopyOdsetek(Me)
	End Sub

	Friend Sub New(ByVal lInt32Id As Integer)
		Me.New()
		If lInt32Id > 0 Then Fill(lInt32Id)
	End Sub

	Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
		Me.New()
		Parent = lObjParent
		If lInt32Id > 0 Then Fill(lInt32Id)
	End Sub

	Protected Overrides Function TableName() As String
		TableName = "tbRodzajeOdsetek"
	End Function

	Protected Overrides Function InnerName() As String
		InnerName = "CRodzajOdsetek"
	End Function

	Public Overrides Function FriendName() As String
		FriendName = "Rodzaj odsetek: " & Me.Nazwa
	End Function

	Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
		MyBase.FillObjectFromDb(lObjRow)
		' A fresh collection after loading means the rates are read lazily for the row just
		' loaded.
		mvarStopyOdsetek = New CStopyOdsetek(Me)
	End Sub

	Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
		Dim lObjRT As New CRet()

		Select Case e
			' On delete, the rates are cleared and saved before the type's own row is removed.
			Case SqlCommandType.SqlCommandTypeDelete
				If (lObjRT.BResult) Then
					Me.StopyOdsetek.Clear()
					lObjRT = Me.StopyOdsetek.Save()
				End If
			Case Else
		End Select

		BeforeUpdate = lObjRT
	End Function

	Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
		Dim lObjRT As New CRet()

		Select Case e
			Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
				If (lObjRT.BResult) Then
					' Rates are saved only when some exist or some are marked deleted. Parent is
					' set to Me first so that they attach to this type.
					If (Me.StopyOdsetek.Count > 0 Or Me.StopyOdsetek.DeletedItems.Count > 0) Then
						Me.StopyOdsetek.Parent = Me

						lObjRT = Me.StopyOdsetek.Save()
					End If
				End If
			Case Else
		End Select

		AfterUpdate = lObjRT
	End Function

	''' <summary>
	''' Example: a due date on Saturday 2010-01-09 rolls to Monday 2010-01-11, and interest starts
	''' on 2010-01-12. A payment on the 11th or earlier therefore yields 0.
	''' </summary>
	Public Function GetKwotaOdsetek(ByVal lTerminPlatnosci As Date, ByVal lDataZaplaty As Date, ByVal lKwota As Decimal) As Decimal
		Dim lKwotaOdsetek As Decimal = 0
		Dim lObjStopaOdsetek As CStopaOdsetek = Nothing
		Dim lTerminFaktycznejPlatnosci As Date = GetFaktTerminPlatnosci(lTerminPlatnosci).AddDays(1)

		' A negative amount, a payment before interest starts, or an empty rate collection all
		' return 0.
		If (lKwota < 0 Or lDataZaplaty.Date < lTerminFaktycznejPlatnosci.Date Or Me.StopyOdsetek.Count = 0) Then Return 0

		For Each lObjStopaOdsetek In Me.StopyOdsetek
			' A rate counts when it began on or before the payment date and ended on or after the
			' start date. In other words, its period overlaps the late period.
			If (lDataZaplaty.Date >= lObjStopaOdsetek.DataOd.Date And lTerminFaktycznejPlatnosci.Date <= lObjStopaOdsetek.DataDo.Date) Then _
				lKwotaOdsetek = lKwotaOdsetek + lObjStopaOdsetek.KwotaOdsetek(lTerminFaktycznejPlatnosci.Date, lDataZaplaty.Date, lKwota)
		Next lObjStopaOdsetek

		' The sum is rounded to two decimal places by formatting it as text and converting it back
		' to Decimal.
		Return Format(lKwotaOdsetek, "0.00")
	End Function

	Public Shared Function GetFaktTerminPlatnosci(ByVal lTerminPlatnosci As Date) As Date
		Dim lDate As Date = lTerminPlatnosci

		' Steps forward one day at a time until a working day is reached; a working date is
		' returned unchanged.
		Do While DzienWolny(lDate)
			lDate = lDate.AddDays(1)
		Loop

		GetFaktTerminPlatnosci = lDate
	End Function

	Public Shared Function DzienWolny(ByVal lData As Date) As Boolean
		Dim lBRes As Boolean = False
		' The list holds month-day codes in MMdd form. For example, 25 December formats as 1225,
		' InStr finds it, and the date counts as a free day.
		Dim lStrList As String = "0101;0106;0501;0503;0815;1101;1111;1225;1226"

		If (lData.DayOfWeek = DayOfWeek.Saturday Or lData.DayOfWeek = DayOfWeek.Sunday Or _
			InStr(lStrList, Format(lData, "MMdd")) > 0) Then lBRes = True

		DzienWolny = lBRes
	End Function

	Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
		Dim lObjRodzajOdsetek As CRodzajOdsetek
		Dim lObjStopaOdsetek As CStopaOdsetek
		'' Stopy odsetek
		Dim lColRows As New Collection()

		Dim lObjDT As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName())
		If (lObjDT.Rows.Count = 0) Then
			lObjRodzajOdsetek = New CRodzajOdsetek(lObjDb)
			lObjRodzajOdsetek.Nazwa = "Odsetki ustawowe"
			lColRows.Add(PVToStrArray("2001-12-15;2002-07-24;20", ";"))
			lColRows.Add(PVToStrArray("2002-07-25;2003-01-31;16", ";"))
			lColRows.Add(PVToStrArray("2003-02-01;2003-09-24;13", ";"))
			' Rates are written with a comma as the decimal separator, as in 12,25, and are parsed
			' to two decimals.
			lColRows.Add(PVToStrArray("2003-09-25;2005-01-09;12,25", ";"))
			lColRows.Add(PVToStrArray("2005-01-10;2005-10-14;13,5", ";"))
			lColRows.Add(PVToStrArray("2005-10-15;2008-12-14;11,5", ";"))
			lColRows.Add(PVToStrArray("2008-12-15;2050-12-31;13", ";"))
			For Each lStrRow() As String In lColRows

				lObjStopaOdsetek = New CStopaOdsetek(lObjDb)

				lObjStopaOdsetek.DataOd = lStrRow(0)
				lObjStopaOdsetek.DataDo = lStrRow(1)
				lObjStopaOdsetek.Stopa = PVToDecimal(lStrRow(2), 2)

				' The rates are only added to the collection here. The single Save of the type
				' then stores them through AfterUpdate.
				lObjRodzajOdsetek.StopyOdsetek.Add(lObjStopaOdsetek)
			Next lStrRow
			lObjRodzajOdsetek.Save()
		End If

		lObjRodzajOdsetek = Nothing
		lObjDT = Nothing

		CreateDefaultValues = New CRet()
	End Function


	Friend Property StopyOdsetek() As CStopyOdsetek
		Get
			' The first read triggers FillCollection; later reads reuse the filled collection.
			If (Not mvarStopyOdsetek.Filled) Then mvarStopyOdsetek.FillCollection(False)
			StopyOdsetek = mvarStopyOdsetek
		End Get
		Set(ByVal Value As CStopyOdsetek)
			mvarStopyOdsetek = Value
			' A collection assigned from outside is reparented to this type.
			mvarStopyOdsetek.Parent = Me
		End Set
	End Property

End Class
