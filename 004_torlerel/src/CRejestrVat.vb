' Keeps one VAT register whose kind is sales, purchase or other, persisted through the same
' CBaseDbObjectItem overrides in which MyBase runs first. The shared FillCboRodzaj shows the kinds
' in a combo box, and CreateDefaultValues seeds three registers into an empty table.
' FillDTDokumentyVat builds a parameterised query for VAT documents whose registers match one or
' two kinds and whose positions fall in a range of periods. It hands the resulting table back
' through a ByRef argument.
Imports System.Xml
Imports System.Data.SqlClient

Public Class CRejestrVat
	Inherits CBaseDbObjectItem

	''' <summary>
	''' New registers default to sales (0) unless Rodzaj is set.
	''' </summary>
	Private mvarRodzaj As eRodzajVat = eRodzajVat.Sprzedaz

	Friend Sub New()

	End Sub

	Public Sub New(ByVal lObjDb As CDb)
		Me.New()
		Me.Db = lObjDb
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
		TableName = "tbRejestryVat"
	End Function

	Public Overrides Function FriendName() As String
		FriendName = "Rejestr dokumentów vat"
	End Function

	Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
		MyBase.SetSqlFields(lTbFields)
		lTbFields.Add("Rodzaj")
	End Sub

	Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
		MyBase.SetSqlParams(lObjCmd, lCommandType)
		Select Case lCommandType
			' Rodzaj is sent only on insert and update.
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
				lObjCmd.Parameters.Add(New SqlParameter("@Rodzaj", mvarRodzaj))
		End Select
	End Sub

	Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
		MyBase.FillObjectFromDb(lObjRow)
		mvarRodzaj = lObjRow("Rodzaj")
	End Sub

	Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
		MyBase.FillObjectFromXml(lObjXmlElement)
		' The text is converted implicitly to eRodzajVat, so the element must hold the numeric
		' value, for example 99 for Inne.
		mvarRodzaj = lObjXmlElement("Rodzaj").InnerText
	End Sub

	Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
		MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
		lObjXmlElement.AppendChild(Me.GetNewXmlElement(lObjXmlDoc, "Rodzaj", mvarRodzaj))
	End Sub

	Friend Property Rodzaj() As eRodzajVat
		Get
			Return mvarRodzaj
		End Get
		Set(ByVal Value As eRodzajVat)
			mvarRodzaj = Value
		End Set
	End Property

	''' <summary>
	''' Here the index does not equal the value: Inne is 99 but sits at index 2, so each kind is
	''' mapped to its index explicitly. Any other value leaves the selection unchanged.
	''' </summary>
	Friend Shared Sub FillCboRodzaj(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelected As eRodzajVat)
		lObjCbo.Items.Clear()
		lObjCbo.Items.Add(New CListItem(eRodzajVat.Sprzedaz, "Sprzedaż"))
		lObjCbo.Items.Add(New CListItem(eRodzajVat.Zakup, "Zakup"))
		lObjCbo.Items.Add(New CListItem(eRodzajVat.Inne, "Inne"))
		Select Case lSelected
			Case eRodzajVat.Sprzedaz : lObjCbo.SelectedIndex = 0
			Case eRodzajVat.Zakup : lObjCbo.SelectedIndex = 1
			Case eRodzajVat.Inne : lObjCbo.SelectedIndex = 2
		End Select
	End Sub

	Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
		Dim lObjRejestrVat As CRejestrVat

		Dim lColRows As New Collection()

		Dim lObjDT As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName())
		' Seeding happens only when TOP 1 finds no rows, so it runs once for an empty table.
		If (lObjDT.Rows.Count = 0) Then
			' The rows are name;kind, and the enum is concatenated as its number. For example, the
			' third row is Inne;99.
			lColRows.Add(PVToStrArray("Sprzedaży;" & eRodzajVat.Sprzedaz, ";"))
			lColRows.Add(PVToStrArray(" Zakupu;" & eRodzajVat.Zakup, ";"))
			lColRows.Add(PVToStrArray("Inne;" & eRodzajVat.Inne, ";"))

			For Each lStrRow() As String In lColRows
				lObjRejestrVat = New CRejestrVat(lObjDb)
				lObjRejestrVat.Nazwa = lStrRow(0)
				' The text of the kind number is converted implicitly to the enum, so "99" becomes
				' Inne.
				lObjRejestrVat.Rodzaj = lStrRow(1)

				lObjRejestrVat.Save()
			Next lStrRow
		End If

		lObjRejestrVat = Nothing
		lObjDT = Nothing

		CreateDefaultValues = New CRet()
	End Function

	''' <summary>
	''' These values are stored in the Rodzaj column and used as query parameters, so they must not
	''' be renumbered.
	''' </summary>
	Public Enum eRodzajVat
		Sprzedaz = 0
		Zakup = 1
		Inne = 99
	End Enum

	''' <summary>
	''' To query a single kind, pass the same kind twice. Joining through the positions yields one
	''' row per position, and DISTINCT folds these back down to one row per document and period. A
	''' document whose positions lie in two periods therefore appears twice, once for each
	''' RokMiesiac.
	''' </summary>
	Public Shared Function FillDTDokumentyVat(ByVal lObjDb As CDb, ByVal lOkresOd As COkres, ByVal lOkresDo As COkres, _
		ByVal lRodzajRejestru As CRejestrVat.eRodzajVat, ByVal lRodzajRejestru2 As CRejestrVat.eRodzajVat, _
		ByRef lObjDT As System.Data.DataTable) As CRet

		Dim lObjRt As New CRet()
		Dim lObjSqlCmd As New CSqlCommand()

		lObjSqlCmd.Command = "SELECT DISTINCT tbDokumentyVat.Id, tbDokumentyVat.IdRejestruVat, tbOkresy.RokMiesiac, tbDokumentyVat.DataZdarzenia"
		lObjSqlCmd.From = "FROM  tbDokumentyVat INNER JOIN tbRejestryVat ON tbDokumentyVat.IdRejestruVat = tbRejestryVat.Id INNER JOIN tbPozycjeDokumentowVat ON tbDokumentyVat.Id = tbPozycjeDokumentowVat.IdDokumentuVat INNER JOIN tbOkresy ON tbPozycjeDokumentowVat.IdOkresu = tbOkresy.Id"
		' With equal kinds only one condition is needed; otherwise the OR is wrapped in brackets
		' so that it binds before the period condition is joined to it.
		If (lRodzajRejestru = lRodzajRejestru2) Then
			lObjSqlCmd.WhereItems.Add("tbRejestryVat.Rodzaj = @RodzajRejestru")
		Else
			lObjSqlCmd.WhereItems.Add("(tbRejestryVat.Rodzaj = @RodzajRejestru OR tbRejestryVat.Rodzaj = @RodzajRejestru2)")
		End If
		' Both ends of the range are inclusive, and they are compared on the RokMiesiac of each
		' position's period.
		lObjSqlCmd.WhereItems.Add("tbOkresy.RokMiesiac >= @RokMiesiacOd AND tbOkresy.RokMiesiac <= @RokMiesiacDo")
		lObjSqlCmd.OrderBy = "tbDokumentyVat.IdRejestruVat, tbOkresy.RokMiesiac, tbDokumentyVat.DataZdarzenia, tbDokumentyVat.Id"

		' Parameters must mirror the WHERE branch above: @RodzajRejestru2 is added only when the
		' OR form refers to it.
		If (lRodzajRejestru = lRodzajRejestru2) Then
			lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@RodzajRejestru", lRodzajRejestru))
		Else
			lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@RodzajRejestru", lRodzajRejestru))
			lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@RodzajRejestru2", lRodzajRejestru2))
		End If
		lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", lOkresOd.RokMiesiac))
		lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", lOkresDo.RokMiesiac))

		lObjDT = lObjDb.GetDataTable(lObjSqlCmd)
		' Only a table with no columns is treated as an error; a query that finds no documents
		' still succeeds with zero rows.
		If (lObjDT.Columns.Count = 0) Then
			lObjRt = New CRet(False, "Błąd przy pobieraniu dokumentów vat.")
		End If

		FillDTDokumentyVat = lObjRt
	End Function

End Class
