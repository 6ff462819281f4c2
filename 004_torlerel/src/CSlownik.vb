''' <summary>
''' Represents a dictionary record in tbSlowniki, adding a type code from eTypSlownika to the fields
''' handled by CBaseDbItemSort and persisting it in both the database row and the XML element next
''' to the base fields. A dictionary's entries are read from tbPozycjeSlownikow by its Id, ordered
''' by name or by number, or joined with tbKonta to build full account numbers. CreateDefaultValues
''' seeds four typed dictionaries when the table is empty, and FillCboTyp fills a combo box whose
''' item positions line up with the enum values 0 through 7.
''' </summary>
Public Class CSlownik
    Inherits CBaseDbItemSort
    Enum eTypSlownika
        ''' <summary>
        ''' Any (-1) has no entry in FillCboTyp and matches none of its Select cases.
        ''' </summary>
        Any = -1
        Zwykly = 0
        Wlasciciele = 1
        KontaKsiegowe = 2
        Kontrahenci = 3
        Pracownicy = 4
        PracownicyTechn = 5
        KsiazkaAdresowa = 6
        DzialCzlonkowski = 7
    End Enum
    ''' <summary>
    ''' New objects start as Wlasciciele, not Zwykly.
    ''' </summary>
    Private mvarTyp As eTypSlownika = CSlownik.eTypSlownika.Wlasciciele
    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Call Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Call Fill(lInt32Id)
    End Sub
    Protected Overrides Function TableName() As String
        TableName = "tbSlowniki"
    End Function
    Protected Overrides Function InnerName() As String
        InnerName = "CSlownik"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Słownik " & Nazwa
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Typ")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarTyp = lObjRow("Typ")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Typ", mvarTyp))
        End Select
    End Sub

    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        ' The element text is converted implicitly to eTypSlownika, so the Typ element must hold
        ' text that converts to a number.
        mvarTyp = lObjXmlElement("Typ").InnerText
    End Sub

    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As Xml.XmlDocument, ByRef lObjXmlElement As Xml.XmlElement)
        'jodac elementy dommyslne - nadpisana funkcja z klasy nadrzednej
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Typ", mvarTyp))
    End Sub

    ''' <summary>
    ''' Each item's value equals both its list position and the matching enum value, so the selected
    ''' index equals the type code; Any or any other value matches no Case and sets no index here.
    ''' </summary>
    Friend Sub FillCboTyp(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelectedItem As CSlownik.eTypSlownika)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Brak"))
        lObjCbo.Items.Add(New CListItem(1, "Właściciele, najemcy lokali"))
        lObjCbo.Items.Add(New CListItem(2, "Konta księgowe"))
        lObjCbo.Items.Add(New CListItem(3, "Kontrahenci"))
        lObjCbo.Items.Add(New CListItem(4, "Pracownicy"))
        lObjCbo.Items.Add(New CListItem(5, "Pracownicy techniczni"))
        lObjCbo.Items.Add(New CListItem(6, "Książka adresowa"))
        lObjCbo.Items.Add(New CListItem(7, "Dział członkowski"))
        Select Case lSelectedItem
            Case CSlownik.eTypSlownika.Zwykly : lObjCbo.SelectedIndex = 0
            Case CSlownik.eTypSlownika.Wlasciciele : lObjCbo.SelectedIndex = 1
            Case CSlownik.eTypSlownika.KontaKsiegowe : lObjCbo.SelectedIndex = 2
            Case CSlownik.eTypSlownika.Kontrahenci : lObjCbo.SelectedIndex = 3
            Case CSlownik.eTypSlownika.Pracownicy : lObjCbo.SelectedIndex = 4
            Case CSlownik.eTypSlownika.PracownicyTechn : lObjCbo.SelectedIndex = 5
            Case CSlownik.eTypSlownika.KsiazkaAdresowa : lObjCbo.SelectedIndex = 6
            Case CSlownik.eTypSlownika.DzialCzlonkowski : lObjCbo.SelectedIndex = 7
        End Select
    End Sub

    Friend Function GetPozycjeSlownika() As DataTable
        Dim lObjCmd As SqlClient.SqlCommand
        ' Queries go through the application-wide ObjApp.Db rather than this object's Db.
        lObjCmd = ObjApp.Db.CreateCommand
        lObjCmd.CommandText = "SELECT Id, IdSlownika, NrWSlowniku, NrKonta, Nazwa, Ulica, Poczta" &
                                " FROM tbPozycjeSlownikow" &
                                " WHERE IdSlownika = @IdSlownika" &
                                " ORDER BY Nazwa"
        ' Entries are matched on this dictionary's Id, so the object must hold the Id of a stored
        ' dictionary to return anything.
        lObjCmd.Parameters.AddWithValue("@IdSlownika", Id)
        GetPozycjeSlownika = ObjApp.Db.GetDataTable(lObjCmd)
    End Function

    ''' <summary>
    ''' Same columns and filter as GetPozycjeSlownika, ordered by NrWSlowniku instead of Nazwa.
    ''' </summary>
    Friend Function GetPozycjeSlownikaByNr() As DataTable
        Dim lObjCmd As SqlClient.SqlCommand
        lObjCmd = ObjApp.Db.CreateCommand
        lObjCmd.CommandText = "SELECT Id, IdSlownika, NrWSlowniku, NrKonta, Nazwa, Ulica, Poczta" &
                                " FROM tbPozycjeSlownikow" &
                                " WHERE IdSlownika = @IdSlownika" &
                                " ORDER BY NrWSlowniku"
        lObjCmd.Parameters.AddWithValue("@IdSlownika", Id)
        GetPozycjeSlownikaByNr = ObjApp.Db.GetDataTable(lObjCmd)
    End Function

    Friend Function GetPozycjeSlownikaAsKonta() As DataTable
        Dim lObjCmd As SqlClient.SqlCommand
        lObjCmd = ObjApp.Db.CreateCommand
        ' NrKonta and NrKontaValue are each the tbKonta value for the same dictionary concatenated
        ' with the entry's own value; with the INNER JOIN, a dictionary without a tbKonta row
        ' yields no rows, and several matching tbKonta rows yield one row per entry and account.
        lObjCmd.CommandText = "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.IdSlownika, tbPozycjeSlownikow.NrWSlowniku," &
                              " tbKonta.NrKonta + tbPozycjeSlownikow.NrKonta AS NrKonta," &
                              " tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue," &
                              " tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta" &
                                " FROM tbPozycjeSlownikow INNER JOIN tbKonta ON tbPozycjeSlownikow.IdSlownika = tbKonta.IdSlownika" &
                                " WHERE tbPozycjeSlownikow.IdSlownika = @IdSlownika" &
                                " ORDER BY tbPozycjeSlownikow.Nazwa"
        lObjCmd.Parameters.AddWithValue("@IdSlownika", Id)
        GetPozycjeSlownikaAsKonta = ObjApp.Db.GetDataTable(lObjCmd)
    End Function

    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        ' The returned CRet is created fresh and not changed afterwards, whatever the saves do.
        CreateDefaultValues = New CRet
        Dim lObj As CSlownik
        Dim lColInsert As New Collection
        Dim lArrItem() As String
        ' Seeding happens only when the table has no rows, so calling this again once any
        ' dictionary exists adds nothing.
        Dim lTbl As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)
        If lTbl.Rows.Count = 0 Then
            ' Each entry is a name and a type code joined by ';' and passed to PVToStrArray; the
            ' loop reads element 0 as the name and element 1 as the type, and the codes 1, 3, 4
            ' and 5 match Wlasciciele, Kontrahenci, Pracownicy and PracownicyTechn.
            lColInsert.Add(PVToStrArray("Właściciele lokali" & ";" & 1, ";"))
            lColInsert.Add(PVToStrArray("Kontrahenci" & ";" & 3, ";"))
            lColInsert.Add(PVToStrArray("Pracownicy" & ";" & 4, ";"))
            lColInsert.Add(PVToStrArray("Pracownicy techniczni" & ";" & 5, ";"))
            For Each lArrItem In lColInsert
                lObj = New CSlownik(lObjDb)
                lObj.Nazwa = lArrItem(0)
                ' The string code is converted implicitly to eTypSlownika before the save.
                lObj.Typ = lArrItem(1)
                lObj.Save()
            Next
        End If
        lObj = Nothing
        lTbl = Nothing
    End Function

    Friend Property Typ As eTypSlownika
        Get
            Typ = mvarTyp
        End Get
        Set(ByVal Value As eTypSlownika)
            mvarTyp = Value
        End Set
    End Property

End Class
