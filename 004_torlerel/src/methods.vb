' Two classes live here. CInfoListItem pairs a severity level with a description, and TypeAsText
' turns that level into a Polish label. CJm is a database-backed unit of measure built on
' CBaseDbObjectItem; it adds one Typ column to the base field list, the SQL parameters, DataRow
' loading and XML output, and each override calls the base first so Typ is handled after the base
' fields. CreateDefaultValues seeds tbJm with one row per listed type, and FillCboTypy offers the
' types in a combo box for editing.
Imports System.Windows.Forms
Imports System
Imports System.Xml

Public Class CInfoListItem

    Friend Sub New()

    End Sub

    ''' <summary>
    ''' Sets both fields at once; the parameterless constructor keeps the defaults Info and "".
    ''' </summary>
    Friend Sub New(ByVal lType As eInfoType, ByVal lStrOpis As String)
        mvarType = lType
        mvarOpis = lStrOpis
    End Sub

    Public Enum eInfoType
        Info = 0
        Uwaga = 1
        Blad = 2
    End Enum

    ''' <summary>
    ''' Any value outside the three members, such as a Type cast from the integer 5, falls to Case
    ''' Else and yields "".
    ''' </summary>
    Friend Function TypeAsText() As String
        Select Case mvarType
            Case eInfoType.Info
                Return "Informacja"
            Case eInfoType.Uwaga
                Return "Ostrzeżenie"
            Case eInfoType.Blad
                Return "Błąd"
            Case Else
                Return ""
        End Select
    End Function

    Friend Property Type As eInfoType
        Get
            Return mvarType

        End Get
        Set(ByVal lINfoType As eInfoType)
            mvarType = lINfoType
        End Set
    End Property

    Friend Property Opis As String
        Get
            Return mvarOpis

        End Get
        Set(ByVal lStrOpis As String)
            mvarOpis = lStrOpis
        End Set
    End Property

    Private mvarType As eInfoType = eInfoType.Info
    Private mvarOpis As String = ""

End Class


Public Class CJm
    Inherits CBaseDbObjectItem
    ''' <summary>
    ''' These numbers are what is stored in the Typ column and in the XML, so renumbering a member
    ''' changes the meaning of saved rows. The labels in CreateDefaultValues show members 10–13 as
    ''' sums of the area kinds.
    ''' </summary>
    Enum eJmTyp
        None = 0
        M2 = 1
        Osoba = 2
        Lokal = 3
        Udzial = 4
        M2Dod = 5
        Jedn = 6
        Energia = 7
        m3 = 8
        M2Dod2 = 9
        M2_M2Dod = 10
        M2_M2Dod2 = 11
        M2Dod_M2Dod2 = 12
        M2_M2Dod_M2Dod2 = 13
        IloscMiernikow = 14
        Miesiac = 15
        EnergiaCieplna = 16 ' GJ
    End Enum

    Friend Sub New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' Only a positive id triggers Fill; 0 or a negative id leaves an empty object with Typ None.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbJm"
    End Function
    Public Overrides Function FriendName() As String
        Return "Jednostka miary"
    End Function

    ''' <summary>
    ''' The name "Typ" must stay the same as the column read in FillObjectFromDb and the table
    ''' queried in CreateDefaultValues.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("Typ")

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Only insert and update commands get @Typ; every other command type carries just
                ' the base parameters.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", mvarTyp))
        End Select

    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' The column value is converted implicitly to the enum, so a DBNull in Typ throws an
        ' invalid cast.
        mvarTyp = lObjRow("Typ")
    End Sub

    Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)

        ' Reads the numeric text that SetXmlNode writes; a missing Typ element or non-numeric text
        ' throws.
        mvarTyp = CInt(lObjXmlElement("Typ").InnerText)
    End Sub


    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As XmlDocument, ByRef lObjXmlElement As XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)

        ' Writes the enum's number, not its name; for example M2Dod2 becomes "9", which CInt reads
        ' back.
        Call lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Typ", CStr(mvarTyp)))
    End Sub


    ''' <summary>
    ''' Can be run repeatedly: each type is looked up first, and only types with no existing row are
    ''' inserted, named with the list text. It returns a new CRet whatever the saves did.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As CRet
        Dim lObjJm As CJm

        Dim lColList As New Collection
        lColList.Add(New CListItem(eJmTyp.M2, "m2"))
        lColList.Add(New CListItem(eJmTyp.m3, "m3"))
        ' None is seeded too, as "szt.", so every member from 0 to 16 gets a default row.
        lColList.Add(New CListItem(eJmTyp.None, "szt."))
        lColList.Add(New CListItem(eJmTyp.Lokal, "lok."))
        lColList.Add(New CListItem(eJmTyp.Osoba, "os."))
        lColList.Add(New CListItem(eJmTyp.Udzial, "udz."))
        lColList.Add(New CListItem(eJmTyp.Energia, "kWh"))
        lColList.Add(New CListItem(eJmTyp.M2Dod, "m2 d."))
        lColList.Add(New CListItem(eJmTyp.Jedn, "jedn."))
        lColList.Add(New CListItem(eJmTyp.EnergiaCieplna, "GJ"))

        lColList.Add(New CListItem(eJmTyp.M2Dod2, "m2 d.2"))
        lColList.Add(New CListItem(eJmTyp.M2_M2Dod, "m2 + m2 d."))
        lColList.Add(New CListItem(eJmTyp.M2_M2Dod2, "m2 + m2 d.2"))
        lColList.Add(New CListItem(eJmTyp.M2Dod_M2Dod2, "m2 d. + m2 d.2"))
        lColList.Add(New CListItem(eJmTyp.M2_M2Dod_M2Dod2, "m2 + m2 d. + m2 d.2"))
        lColList.Add(New CListItem(eJmTyp.IloscMiernikow, "miernik"))
        lColList.Add(New CListItem(eJmTyp.Miesiac, "m-c"))

        Dim lObjItem As CListItem
        Dim lRs As DataTable
        For Each lObjItem In lColList
            ' The numeric Id is concatenated into the query, and one matching row is enough to
            ' skip that type.
            lRs = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName() & " WHERE Typ = " & lObjItem.Id)
            If lRs.Rows.Count = 0 Then
                lObjJm = New CJm(lObjDb)
                lObjJm.Nazwa = lObjItem.Text
                lObjJm.Typ = lObjItem.Id
                lObjJm.Save()
            End If
        Next

        lObjJm = Nothing
        lRs = Nothing
        Return New CRet
    End Function

    ''' <summary>
    ''' Items are added in ascending Id order from 0 to 16, so each item's index equals its Id; the
    ''' selection below relies on this, and reordering or skipping an item would select the wrong
    ''' entry.
    ''' </summary>
    Friend Sub FillCboTypy(ByVal lObjCbo As ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(0, "Brak"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.M2, "powierzchnia lok."))
        lObjCbo.Items.Add(New CListItem(eJmTyp.Osoba, "osoba"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.Lokal, "lokal"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.Udzial, "udział w nieruchomości"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.M2Dod, "powierzchnia dod. lok."))
        lObjCbo.Items.Add(New CListItem(eJmTyp.Jedn, "jednostka podzielnika"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.Energia, "energia"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.m3, "metr sześcienny"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.M2Dod2, "powierzchnia dod. 2 lok."))
        lObjCbo.Items.Add(New CListItem(eJmTyp.M2_M2Dod, "pow. lok. + pow. dod."))
        lObjCbo.Items.Add(New CListItem(eJmTyp.M2_M2Dod2, "pow. lok. + pow. dod. 2"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.M2Dod_M2Dod2, "pow. dod. + pow. dod. 2"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.M2_M2Dod_M2Dod2, "pow. lok. + pow. dod. + pow. dod. 2"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.IloscMiernikow, "ilość mierników"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.Miesiac, "miesiąc"))
        lObjCbo.Items.Add(New CListItem(eJmTyp.EnergiaCieplna, "energia cieplna"))

        If Not IsNothing(lObjSelectedItem) Then
            ' With 17 items the valid Ids are 0–16. Id 16 selects "energia cieplna", while Id 17
            ' leaves nothing selected because Clear already reset the selection.
            If lObjSelectedItem.Id >= 0 And lObjSelectedItem.Id <= lObjCbo.Items.Count - 1 Then
                lObjCbo.SelectedIndex = lObjSelectedItem.Id
            End If
        End If

    End Sub

    Friend Property Typ() As eJmTyp
        Get
            Return mvarTyp
        End Get
        Set(ByVal lEnumJmTyp As eJmTyp)
            mvarTyp = lEnumJmTyp
        End Set
    End Property

    ''' <summary>
    ''' Starts as None (0) until Fill, XML loading or the Typ setter changes it.
    ''' </summary>
    Private mvarTyp As eJmTyp = eJmTyp.None
End Class
