' Keeps one accounting document register, a symbol plus a role from eRole, on top of the fields
' handled by CBaseDbObjectItem. Each persistence override calls MyBase first and then appends
' Symbol and Rola, so the column list, the insert and update parameters, DataRow loading and XML
' reading and writing all stay in the same field order. FillCboRola shows the roles in a combo
' box. CreateDefaultValues seeds a fixed set of registers, and it does so only when the table has
' no rows yet.
Imports System.Xml
Imports System.Data.SqlClient

Public Class CRejestrDokumentow
	Inherits CBaseDbObjectItem

	Private mvarSymbol As String = ""
	Private mvarRola As eRole = eRole.None

	Friend Sub New()
		' --- Biblioteka księgowa posiada dodatkowo następujące rejestry systemowe, które mogą ulec zmianie:
		' --- :: Rozliczenia
		' --- :: Przeksięgowania roczne
		' --- :: Przeksięgowania miesięczne
		' --- :: Sprzedaż
		' --- :: Zakup
		' --- :: Środki trwałe
		' --- :: Inne
		' --- :: Bilans otwarcia
		' --- :: Kasowy
		' --- :: Bankowy
		' --- Bilans zamknięcia jest generowany i nie będzie posiadał własnego rejestru
	End Sub

	''' <summary>
	''' Db is assigned after the parameterless constructor has run. A new object built this way can
	''' then be saved directly, as CreateDefaultValues does for each seeded register.
	''' </summary>
	Public Sub New(ByVal lObjDb As CDb)
		Me.New()
		Me.Db = lObjDb
	End Sub

	''' <summary>
	''' An id of zero or below leaves an empty unsaved object; only a positive id is loaded through
	''' Fill.
	''' </summary>
	Friend Sub New(ByVal lInt32Id As Integer)
		Me.New()
		If lInt32Id > 0 Then Fill(lInt32Id)
	End Sub

	Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
		Me.New()
		' Parent is assigned before Fill runs, so the object already has its owner while it loads.
		Parent = lObjParent
		If lInt32Id > 0 Then Fill(lInt32Id)
	End Sub

	Protected Overrides Function TableName() As String
		TableName = "tbRejestryDokumentow"
	End Function

	Public Overrides Function FriendName() As String
		FriendName = "Rejestr dokumentów księgowych"
	End Function

	Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
		MyBase.SetSqlFields(lTbFields)
		lTbFields.Add("Symbol")
		lTbFields.Add("Rola")
	End Sub

	Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
		MyBase.SetSqlParams(lObjCmd, lCommandType)
		Select Case lCommandType
			' Symbol and Rola are added only for insert and update; any other command type gets
			' just the base class parameters.
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
				lObjCmd.Parameters.Add(New SqlParameter("@Symbol", mvarSymbol))
				lObjCmd.Parameters.Add(New SqlParameter("@Rola", mvarRola))
		End Select
	End Sub

	Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
		MyBase.FillObjectFromDb(lObjRow)
		' Both columns go through implicit conversion, so a DBNull in Symbol or Rola would fail
		' the assignment.
		mvarSymbol = lObjRow("Symbol")
		mvarRola = lObjRow("Rola")
	End Sub

	Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
		MyBase.FillObjectFromXml(lObjXmlElement)
		' Both child elements must exist, because indexing a missing element returns Nothing and
		' InnerText then fails. Rola is converted from text, so it expects the numeric value that
		' SetXmlNode writes.
		mvarSymbol = lObjXmlElement("Symbol").InnerText
		mvarRola = lObjXmlElement("Rola").InnerText
	End Sub

	Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
		MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
		lObjXmlElement.AppendChild(Me.GetNewXmlElement(lObjXmlDoc, "Symbol", mvarSymbol))
		' The enum is passed as is; when converted to text it becomes its number, for example Bank
		' becomes 4, which FillObjectFromXml can read back.
		lObjXmlElement.AppendChild(Me.GetNewXmlElement(lObjXmlDoc, "Rola", mvarRola))
	End Sub

	''' <summary>
	''' The items are added in enum order, so every item's index equals its role value. For example,
	''' Rola = Bank (4) selects index 4, and None selects the first item, whose value is 0.
	''' </summary>
	Friend Sub FillCboRola(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelectedItem As eRole)
		lObjCbo.Items.Clear()
		lObjCbo.Items.Add(New CListItem(0, "Brak"))
		lObjCbo.Items.Add(New CListItem(eRole.Bo, "Dokument bilansu otwarcia"))
		lObjCbo.Items.Add(New CListItem(eRole.Odsetki, "Nota odsetkowa"))
		lObjCbo.Items.Add(New CListItem(eRole.Kasa, "Kasa"))
		lObjCbo.Items.Add(New CListItem(eRole.Bank, "Wyciągi bankowe"))
		lObjCbo.Items.Add(New CListItem(eRole.PrzeksiegowaniaRoczne, "Przeksięgowania roczne"))
		lObjCbo.Items.Add(New CListItem(eRole.PrzeksiegowaniaMiesieczne, "Przeksięgowania miesięczne"))
		lObjCbo.Items.Add(New CListItem(eRole.SrodkiTrwale, "Środki trwałe"))
		lObjCbo.Items.Add(New CListItem(eRole.Zakup, "Zakupy"))
		lObjCbo.Items.Add(New CListItem(eRole.Sprzedaz, "Sprzedaż"))
		Select Case lSelectedItem
			Case eRole.None : lObjCbo.SelectedIndex = 0
			Case eRole.Bo : lObjCbo.SelectedIndex = 1
			Case eRole.Odsetki : lObjCbo.SelectedIndex = 2
			Case eRole.Kasa : lObjCbo.SelectedIndex = 3
			Case eRole.Bank : lObjCbo.SelectedIndex = 4
			Case eRole.PrzeksiegowaniaRoczne : lObjCbo.SelectedIndex = 5
			Case eRole.PrzeksiegowaniaMiesieczne : lObjCbo.SelectedIndex = 6
			Case eRole.SrodkiTrwale : lObjCbo.SelectedIndex = 7
			Case eRole.Zakup : lObjCbo.SelectedIndex = 8
			Case eRole.Sprzedaz : lObjCbo.SelectedIndex = 9
		End Select
	End Sub

	Friend Property Symbol() As String
		Get
			Return mvarSymbol
		End Get
		Set(ByVal Value As String)
			mvarSymbol = Value
		End Set
	End Property

	Friend Property Rola() As eRole
		Get
			Return mvarRola
		End Get
		Set(ByVal Value As eRole)
			mvarRola = Value
		End Set
	End Property

	''' <summary>
	''' Checking for a single row with TOP 1 makes the seeding run only on an empty table, so
	''' repeated calls do not duplicate registers.
	''' </summary>
	Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
		Dim lObjRejestrDokumentow As CRejestrDokumentow

		Dim lColRows As New Collection()

		Dim lObjDT As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName())
		If (lObjDT.Rows.Count = 0) Then
			' Each row is built as symbol;name;role, and the enum is concatenated as its number.
			' For example, the bank row becomes RB;Bankowy;4.
			lColRows.Add(PVToStrArray("BO;Bilans otwarcia;" & eRole.Bo, ";"))
			lColRows.Add(PVToStrArray("DC;Czynsze;" & eRole.None, ";"))
			lColRows.Add(PVToStrArray("RO;Rozliczenia;" & eRole.None, ";"))
			lColRows.Add(PVToStrArray("SP;Sprzedaży;" & eRole.None, ";"))
			lColRows.Add(PVToStrArray("RB;Bankowy;" & eRole.Bank, ";"))
			lColRows.Add(PVToStrArray("OD;Odsetki;" & eRole.Odsetki, ";"))
			lColRows.Add(PVToStrArray("KS;Kasowy;" & eRole.Kasa, ";"))
			lColRows.Add(PVToStrArray("ZK;Zakupu;" & eRole.None, ";"))
			lColRows.Add(PVToStrArray("PK;Pozostałe;" & eRole.None, ";"))
			lColRows.Add(PVToStrArray("PR;Przeksięgowania roczne;" & eRole.PrzeksiegowaniaRoczne, ";"))
			lColRows.Add(PVToStrArray("PM;Przeksięgowania miesięczne;" & eRole.PrzeksiegowaniaMiesieczne, ";"))
			lColRows.Add(PVToStrArray("ST;Środki trwałe;" & eRole.SrodkiTrwale, ";"))

			For Each lStrRow() As String In lColRows
				lObjRejestrDokumentow = New CRejestrDokumentow(lObjDb)

				lObjRejestrDokumentow.Symbol = lStrRow(0)
				lObjRejestrDokumentow.Nazwa = lStrRow(1)
				' The text of the role number is converted implicitly to eRole, so "4" becomes
				' Bank.
				lObjRejestrDokumentow.Rola = lStrRow(2)

				' Each register is saved on its own; the returned CRet is a fresh one and does not
				' come from any Save.
				lObjRejestrDokumentow.Save()
			Next lStrRow
		End If

		lObjRejestrDokumentow = Nothing
		lObjDT = Nothing

		CreateDefaultValues = New CRet()
	End Function

	''' <summary>
	''' These numbers are stored in the Rola column and in XML, so changing one would reinterpret
	''' existing data.
	''' </summary>
	Public Enum eRole
		None = 0
		Bo = 1
		Odsetki = 2
		Kasa = 3
		Bank = 4
		PrzeksiegowaniaRoczne = 5
		PrzeksiegowaniaMiesieczne = 6
		SrodkiTrwale = 7
		Zakup = 8
		Sprzedaz = 9
	End Enum
End Class
