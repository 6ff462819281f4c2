''' <summary>
''' Represents one fee component stored in table tbSkladniki. It maps the component between a
''' database row, SQL command parameters and an XML element, on top of the base class's sortable
''' database-item behaviour. Related records (component set, unit, VAT rate) are held as objects and
''' persisted by their Id. Net and gross prices are linked through VatOd: the price on the side
''' VatOd names is stored, and the other is recomputed from it and the VAT rate, so the rate must be
''' in place before prices are set or read. CreateDefaultValues seeds a fixed list of components
''' into an empty table, and AllowEditName reports whether the name may still change.
''' </summary>
Public Class CSkladnik : Inherits CBaseDbItemSort

    ''' <summary>
    ''' Creating the related objects up front means their Id can be read for saving without a null
    ''' check, even when nothing has been loaded.
    ''' </summary>
    Private mvarZestawSkladnikow As New CZestawSkladnikow
    Private mvarJm As New CJm
    Private mvarStawkaVat As New CStawkaVat
    Private mvarIlosc As Decimal = 0
    Private mvarCenaNetto As Decimal = 0
    Private mvarCenaBrutto As Decimal = 0
    Private mvarPkwiu As String = ""
    ''' <summary>
    ''' Decides which price is authoritative; the setters and getters of CenaNetto and CenaBrutto
    ''' branch on it.
    ''' </summary>
    Private mvarVatOd As CApp.eVatOd = CApp.eVatOd.Netto
    Private mvarOpisDod As String = ""

    ''' <summary>
    ''' These public fields go to and from the database only; the XML methods neither write nor read
    ''' them.
    ''' </summary>
    Public NrKonta4XXEksport As String = ""
    Public NrKontaVatEksport As String = ""
    Public JPK_GTU As String = ""

    'od ver. 2016.1.74
    Public ObInfEnCieplna As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' Persisted as its integer value, with ZwolnieniePrzepis holding the accompanying text.
    ''' </summary>
    Public Zwolnienie As EZwolnienie = EZwolnienie.Brak
    Public ZwolnieniePrzepis As String = ""
    ''' <summary>
    ''' The numeric values double as the list values and item indexes in FillCboZwolnienie, so they
    ''' must stay in step with it.
    ''' </summary>
    Public Enum EZwolnienie
        Brak = 0
        PrzepisUstawy = 1
        PrzepisDyrektywy = 2
        InnaPodstawa = 3

    End Enum

    Friend Sub New()
    End Sub

    Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' An Id of zero or less leaves all defaults in place and loads nothing.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Same as the Id constructor, with Parent assigned before any load.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub


    Protected Overrides Function TableName() As String
        Return "tbSkladniki"
    End Function

    Public Overrides Function FriendName() As String
        Return "Składnik opłat"
    End Function

    ''' <summary>
    ''' Columns are appended after the base ones; each name has a matching "@" parameter in
    ''' SetSqlParams and a column read in FillObjectFromDb.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdZestawuSkladnikow")
        lTbFields.Add("IdJm")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("VatOd")
        lTbFields.Add("Ilosc")
        lTbFields.Add("CenaNetto")
        lTbFields.Add("CenaBrutto")
        lTbFields.Add("Pkwiu")
        lTbFields.Add("OpisDod")

        lTbFields.Add("NrKonta4XXEksport")
        lTbFields.Add("NrKontaVatEksport")

        lTbFields.Add("JPK_GTU")

        lTbFields.Add("ObInfEnCieplna")
        lTbFields.Add("Zwolnienie")
        lTbFields.Add("ZwolnieniePrzepis")
    End Sub

    ''' <summary>
    ''' Order matters: the VAT rate is loaded and VatOd set before the prices, because the price
    ''' setters read both.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        mvarZestawSkladnikow = New CZestawSkladnikow(Me.Db)
        mvarZestawSkladnikow.Fill(CInt(lObjRow("IdZestawuSkladnikow")))

        mvarJm = New CJm(Me.Db)
        mvarJm.Fill(CInt(lObjRow("IdJm")))

        mvarStawkaVat = New CStawkaVat(Me.Db)
        mvarStawkaVat.Fill(CInt(lObjRow("IdStawkiVat")))

        mvarVatOd = CType(CInt(lObjRow("VatOd")), CApp.eVatOd)
        mvarIlosc = CDec(lObjRow("Ilosc"))
        ' In Netto mode the first assignment stores the net price and derives gross, and the
        ' second is ignored; in Brutto mode the reverse happens, so the non-authoritative price is
        ' always recomputed from the stored one.
        CenaNetto = CDec(lObjRow("CenaNetto"))
        CenaBrutto = CDec(lObjRow("CenaBrutto"))

        mvarPkwiu = CStr(lObjRow("Pkwiu"))
        mvarOpisDod = CStr(lObjRow("OpisDod"))

        Me.NrKonta4XXEksport = CStr(lObjRow("NrKonta4XXEksport"))
        Me.NrKontaVatEksport = CStr(lObjRow("NrKontaVatEksport"))

        Me.JPK_GTU = CStr(lObjRow("JPK_GTU"))

        Me.ObInfEnCieplna = CType(CInt(lObjRow("ObInfEnCieplna")), CApp.YesNo)
        Me.Zwolnienie = CType(CInt(lObjRow("Zwolnienie")), EZwolnienie)
        Me.ZwolnieniePrzepis = CStr(lObjRow("ZwolnieniePrzepis"))

    End Sub

    ''' <summary>
    ''' Only insert and update commands receive these parameters; other command types get only what
    ''' the base class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZestawuSkladnikow", mvarZestawSkladnikow.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdJm", mvarJm.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdStawkiVat", mvarStawkaVat.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@VatOd", mvarVatOd))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Ilosc", mvarIlosc))
                ' Prices are read through the properties, so the derived side is recalculated at
                ' save time.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CenaNetto", Me.CenaNetto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CenaBrutto", Me.CenaBrutto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Pkwiu", mvarPkwiu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OpisDod", mvarOpisDod))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKonta4XXEksport", Me.NrKonta4XXEksport))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaVatEksport", Me.NrKontaVatEksport))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU", Me.JPK_GTU))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplna", Me.ObInfEnCieplna))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Zwolnienie", Me.Zwolnienie))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ZwolnieniePrzepis", Me.ZwolnieniePrzepis))
        End Select
    End Sub

    ''' <summary>
    ''' Related records are built with the Id constructors, which load only for an Id above zero;
    ''' prices go straight into the fields, bypassing the VatOd logic.
    ''' </summary>
    Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        mvarZestawSkladnikow = New CZestawSkladnikow(CInt(lObjXmlElement("IdZestawuSkladnikow").InnerText))
        mvarJm = New CJm(CInt(lObjXmlElement("IdJm").InnerText))
        mvarStawkaVat = New CStawkaVat(CInt(lObjXmlElement("IdStawkiVat").InnerText))
        mvarVatOd = CType(CInt(lObjXmlElement("VatOd").InnerText), CApp.eVatOd)
        mvarIlosc = CDec(lObjXmlElement("Ilosc").InnerText)
        mvarCenaNetto = CDec(lObjXmlElement("CenaNetto").InnerText)
        mvarCenaBrutto = CDec(lObjXmlElement("CenaBrutto").InnerText)
        mvarPkwiu = lObjXmlElement("Pkwiu").InnerText
    End Sub

    ''' <summary>
    ''' Enum values are written as integer text, and prices are read through the properties so the
    ''' derived one is current.
    ''' </summary>
    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdZestawuSkladnikow", CStr(mvarZestawSkladnikow.Id)))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdJm", CStr(mvarJm.Id)))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdStawkiVat", CStr(mvarStawkaVat.Id)))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "VatOd", CStr(CInt(mvarVatOd))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Ilosc", CStr(mvarIlosc)))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "CenaNetto", CStr(Me.CenaNetto)))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "CenaBrutto", CStr(Me.CenaBrutto)))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Pkwiu", mvarPkwiu))
    End Sub
    ''' <summary>
    ''' List values 0 to 3 match EZwolnienie; a value outside the enum leaves the cleared combo
    ''' without a selection.
    ''' </summary>
    Friend Sub FillCboZwolnienie(ByVal lObjCbo As ComboBox, ByVal lSelected As EZwolnienie)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Brak"))
        lObjCbo.Items.Add(New CListItem(1, "Przepis ustawy albo aktu wydanego na podstawie ustawy"))
        lObjCbo.Items.Add(New CListItem(2, "Przepis dyrektywy 2006/112/WE"))
        lObjCbo.Items.Add(New CListItem(3, "Inna podstawa prawna"))
        Select Case lSelected
            Case EZwolnienie.Brak
                lObjCbo.SelectedIndex = 0
            Case EZwolnienie.PrzepisUstawy
                lObjCbo.SelectedIndex = 1
            Case EZwolnienie.PrzepisDyrektywy
                lObjCbo.SelectedIndex = 2
            Case EZwolnienie.InnaPodstawa
                lObjCbo.SelectedIndex = 3
        End Select
    End Sub
    ''' <summary>
    ''' Seeds defaults only when tbSkladniki has no rows at all, checked with a TOP 1 query;
    ''' otherwise it does nothing and still returns a new CRet.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As CRet
        Dim objOb As CSkladnik
        Dim lstDef As New Collection
        Dim lArr() As String
        Dim lTbJms As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName)
        If lTbJms.Rows.Count = 0 Then

            Dim mObjJms As New CJednostkiMiar(lObjDb)
            mObjJms.FillCollection(False)
            ' Units are found by type and the VAT rate by the name "Zw"; the seeding below uses
            ' their Ids.
            Dim mObjJmHa As CJm = mObjJms.GetJmType(CJm.eJmTyp.M2)
            Dim mObjJmM3 As CJm = mObjJms.GetJmType(CJm.eJmTyp.m3)
            Dim mObjJmOs As CJm = mObjJms.GetJmType(CJm.eJmTyp.Osoba)

            Dim lColStawki As New CStawkiVat(lObjDb)
            lColStawki.FillCollection(False)
            Dim lObjZw As CStawkaVat = lColStawki.GetStawkaByName("Zw")

            Dim lColZestawySkladnikow As New CZestawySkladnikow(lObjDb)
            lColZestawySkladnikow.FillCollection(False)

            ' Each entry is name;unit Id;sort;VAT Id joined with ";" and read back as lArr(0) to
            ' lArr(3); sort values 0 to 6 set the display order.
            lstDef.Add(PVToStrArray("Eksploatacja;" & mObjJmHa.Id & ";0;" & lObjZw.Id, ";"))
            lstDef.Add(PVToStrArray("Fundusz remontowy;" & mObjJmHa.Id & ";1;" & lObjZw.Id, ";"))
            lstDef.Add(PVToStrArray("Centralne ogrzewanie;" & mObjJmHa.Id & ";2;" & lObjZw.Id, ";"))
            lstDef.Add(PVToStrArray("Wywóz nieczystości;" & mObjJmOs.Id & ";3;" & lObjZw.Id, ";"))
            lstDef.Add(PVToStrArray("Zimna woda;" & mObjJmM3.Id & ";4;" & lObjZw.Id, ";"))
            lstDef.Add(PVToStrArray("Zimna woda do podgrzania;" & mObjJmM3.Id & ";5;" & lObjZw.Id, ";"))
            lstDef.Add(PVToStrArray("Podgrzanie wody;" & mObjJmM3.Id & ";6;" & lObjZw.Id, ";"))

            For Each lArr In lstDef
                objOb = New CSkladnik(lObjDb)

                ' The name is used for both Nazwa and Opis.
                objOb.Nazwa = lArr(0)
                objOb.Opis = lArr(0)
                objOb.Jm = New CJm(lObjDb)
                objOb.Jm.Fill(CInt(lArr(1)))
                objOb.Sort = CInt(lArr(2))
                objOb.StawkaVat = New CStawkaVat(lObjDb)
                objOb.StawkaVat.Fill(CInt(lArr(3)))
                objOb.VatOd = CApp.eVatOd.Netto
                ' Every seeded component is attached to the first component set in the loaded
                ' collection.
                objOb.ZestawSkladnikow = CType(lColZestawySkladnikow(0), CZestawSkladnikow)
                objOb.Save()

            Next

        End If

        objOb = Nothing
        lTbJms = Nothing
        Return New CRet
    End Function


    ''' <summary>
    ''' An unsaved component (Id 0) may always be renamed; a saved one only while no row in
    ''' tbPozycjeDokumentowCzynszowych refers to it through IdSkladnika.
    ''' </summary>
    Public Function AllowEditName() As Boolean
        If Me.Id = 0 Then Return True

        If ObjApp.Db.DataTableRowsCount("tbPozycjeDokumentowCzynszowych", "WHERE IdSkladnika = " & Me.Id) = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    Friend Property ZestawSkladnikow() As CZestawSkladnikow
        Get
            Return mvarZestawSkladnikow
        End Get
        Set(ByVal Value As CZestawSkladnikow)
            mvarZestawSkladnikow = Value
        End Set
    End Property

    Friend Property Jm() As CJm
        Get
            Return mvarJm
        End Get
        Set(ByVal Value As CJm)
            mvarJm = Value
        End Set
    End Property

    Friend Property StawkaVat() As CStawkaVat
        Get
            Return mvarStawkaVat
        End Get
        Set(ByVal Value As CStawkaVat)
            mvarStawkaVat = Value
        End Set
    End Property

    Friend Property Ilosc() As Decimal
        Get
            Return mvarIlosc
        End Get
        Set(ByVal Value As Decimal)
            mvarIlosc = Value
        End Set
    End Property


    Friend Property CenaNetto() As Decimal
        Get
            If Me.VatOd = CApp.eVatOd.Brutto Then
                ' In Brutto mode net is derived on every read, e.g. gross 123.00 at a 23 rate
                ' gives 123 / 1.23 = 100.00, rounded to two places via the format string.
                mvarCenaNetto = PVToDecimal(Format((mvarCenaBrutto / (1 + (mvarStawkaVat.Stawka / 100))), "### ### ##0.00"), 2)
            End If
            Return mvarCenaNetto
        End Get
        Set(ByVal Value As Decimal)
            ' Only Netto mode accepts a net price, and it derives gross at once, e.g. 100.00 at 23
            ' gives 123.00; in Brutto mode the assignment is ignored.
            If Me.VatOd = CApp.eVatOd.Netto Then
                mvarCenaNetto = Value
                mvarCenaBrutto = PVToDecimal(Format((mvarCenaNetto * (1 + (mvarStawkaVat.Stawka / 100))), "### ### ##0.00"), 2)
            End If

        End Set
    End Property

    Friend Property CenaBrutto() As Decimal
        Get
            ' In Netto mode gross is recalculated from net and the current rate on every read, so
            ' a later change of StawkaVat shows up here.
            If Me.VatOd = CApp.eVatOd.Netto Then
                mvarCenaBrutto = PVToDecimal(Format((mvarCenaNetto * (1 + (mvarStawkaVat.Stawka / 100))), "### ### ##0.00"), 2)
            End If
            Return mvarCenaBrutto
        End Get
        Set(ByVal Value As Decimal)
            ' Only Brutto mode accepts a gross price, and it derives net at once; in Netto mode
            ' the assignment is ignored.
            If Me.VatOd = CApp.eVatOd.Brutto Then
                mvarCenaBrutto = Value
                mvarCenaNetto = PVToDecimal(Format((mvarCenaBrutto / (1 + (mvarStawkaVat.Stawka / 100))), "### ### ##0.00"), 2)
            End If

        End Set
    End Property

    Friend Property Pkwiu() As String
        Get
            Return mvarPkwiu
        End Get
        Set(ByVal Value As String)
            mvarPkwiu = Value
        End Set
    End Property

    Friend Property OpisDod() As String
        Get
            Return Me.mvarOpisDod
        End Get
        Set(ByVal Value As String)
            Me.mvarOpisDod = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing the mode does not recompute stored prices; the next read of the non-authoritative
    ''' price does.
    ''' </summary>
    Friend Property VatOd() As CApp.eVatOd
        Get
            Return mvarVatOd
        End Get
        Set(ByVal Value As CApp.eVatOd)
            mvarVatOd = Value
        End Set
    End Property



End Class
