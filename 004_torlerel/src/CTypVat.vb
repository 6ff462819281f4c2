''' <summary>
''' Stores one VAT type in table tbTypyVat: a register kind (Rodzaj), a reporting category (TypPod)
''' and a deduction percentage. The same columns are mapped to SQL parameters, DataRow reads and XML
''' elements. The property setters keep the fields consistent: setting TypPod derives Rodzaj from
''' the category's numeric range, and setting Rodzaj to Sprzedaz zeroes the percentage. Loading from
''' the database or from XML writes the fields directly and skips those rules. CreateDefaultValues
''' seeds seven rows into an empty table. FillCboTypPod lists only the categories that belong to one
''' kind and selects the current one.
''' </summary>
Public Class CTypVat
    Inherits CBaseDbObjectItem

    ''' <summary>
    ''' The numeric ranges carry meaning. The TypPod setter maps 0–99 to Sprzedaz, 100–299 to Zakup
    ''' and 900–999 to Inne. Value 300 (ZakupTowUslMarzaArt120) lies in none of these ranges, so it
    ''' leaves Rodzaj unchanged. The values are also stored as integers, so existing numbers must
    ''' not be reassigned.
    ''' </summary>
    Public Enum eTypPod
        SprzedazTowUslKraj = 0
        SprzedazTowUslZagranica = 1
        SprzedazWewWspolnotDostTow = 2
        SprzedazEksport = 3
        SprzedazWewWspolnotNabycie = 4
        SprzedazImportTowArt33a = 5
        SprzedazImportUslZWylArt28b = 6
        SprzedazImportUslArt28b = 7
        SprzedazArt17Ust1Pkt78Dost = 8
        SprzedazArt17Ust1Pkt5Nab = 9
        SprzedazArt17Ust1Pkt78Nab = 10
        SprzedazSpisZNaturyArt14Ust5 = 11
        SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6 = 12
        SprzedazWewnWspNabSrTranspArt103Ust3_Ust4 = 13
        SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4 = 14
        SprzedazTowArt129 = 15
        SprzedazTowUslKorArt89aUst1_Ust4 = 16
        SprzedazWewnWspNabTowArt103Ust5aa = 17
        SprzedazTowUslMarzaArt119_Art120 = 18
        SprzedazTowUslKorArt89aUst1 = 19
        SprzedazTowUslKorArt89aUst4 = 20
        ZakupZwZeSprzZw = 100
        ZakupZwZeSprzZwIOp = 101
        ZakupZwZeSprzOp = 102
        ZakupSrTrwZwZeSprzZw = 200
        ZakupSrTrwZwZeSprzZwIOp = 201
        ZakupSrTrwZwZeSprzOp = 202
        ZakupTowUslMarzaArt120 = 300
        InneKorPodNal_NabSrTrw = 900
        InneKorPodNal_PozNab = 901
        InneKorPodNal_Art89b_Ust1 = 902
        InneKorPodNal_Art89b_Ust4 = 903
    End Enum

#Region " Members "
    ''' <summary>
    ''' Defaults are a sale kind with the first sales category and 0 percent, which the Rodzaj and
    ''' TypPod rules treat as consistent.
    ''' </summary>
    Private mvarRodzaj As CRejestrVat.eRodzajVat = CRejestrVat.eRodzajVat.Sprzedaz
    Private mvarTypPod As eTypPod = eTypPod.SprzedazTowUslKraj
    Private mvarProcentOdliczenia As Decimal = 0
#End Region

#Region " Constructors "
    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub
    ''' <summary>
    ''' Only a positive id triggers Fill; 0 or a negative id leaves the defaults.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then MyBase.Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill, so it is already set while the record loads.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer,
                       ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then MyBase.Fill(lInt32Id)
    End Sub
#End Region

#Region " Public methods "
    Protected Overrides Function TableName() As String
        TableName = "tbTypyVat"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Typ vat"
    End Function
#End Region

#Region " Protected methods "

#Region " Base database "
    ''' <summary>
    ''' The names here match the DataRow columns read in FillObjectFromDb and the @-prefixed
    ''' parameters in SetSqlParams; a new column needs all three.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Rodzaj")
        lTbFields.Add("TypPod")
        lTbFields.Add("ProcentOdliczenia")
    End Sub
    ''' <summary>
    ''' Own parameters are added only for insert and update; the enums are passed as their enum
    ''' values.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Rodzaj", mvarRodzaj))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypPod", mvarTypPod))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ProcentOdliczenia", mvarProcentOdliczenia))
        End Select
    End Sub
    ''' <summary>
    ''' The fields are assigned directly, not through the properties, so a stored Rodzaj/TypPod pair
    ''' is kept exactly as saved and the percentage is not zeroed for sales.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarRodzaj = lObjRow.Item("Rodzaj")
        mvarTypPod = lObjRow.Item("TypPod")
        mvarProcentOdliczenia = lObjRow.Item("ProcentOdliczenia")
    End Sub
#End Region

#Region " XML "
    ''' <summary>
    ''' Rodzaj and TypPod are required, and a missing element throws on InnerText. They are
    ''' converted implicitly from integer text such as "102". ProcentOdliczenia is optional and is
    ''' parsed with XmlConvert; when it is absent the current value stays. The properties are
    ''' bypassed here as well.
    ''' </summary>
    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        mvarRodzaj = lObjXmlElement.Item("Rodzaj").InnerText
        mvarTypPod = lObjXmlElement.Item("TypPod").InnerText
        If lObjXmlElement.Item("ProcentOdliczenia") IsNot Nothing Then
            mvarProcentOdliczenia = System.Xml.XmlConvert.ToDecimal(lObjXmlElement.Item("ProcentOdliczenia").InnerText)
        End If
    End Sub
    ''' <summary>
    ''' Enums are written as integer strings and the decimal through XmlConvert, which is the same
    ''' invariant format FillObjectFromXml expects.
    ''' </summary>
    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Rodzaj", CStr(CInt(mvarRodzaj))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "TypPod", CStr(CInt(mvarTypPod))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "ProcentOdliczenia", System.Xml.XmlConvert.ToString(mvarProcentOdliczenia)))
    End Sub
#End Region

    ''' <summary>
    ''' Seeds rows only when SELECT TOP 1 returns nothing. Each string is
    ''' name;Rodzaj;TypPod;percent. Rodzaj is assigned before TypPod, and the TypPod setter then
    ''' re-derives Rodzaj from the range, for example 102 gives Zakup. The percentage is assigned
    ''' last, so the Rodzaj setter cannot zero it afterwards. Save results are ignored, and a new
    ''' CRet is always returned.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lVwTypyVAT As New Collection
        Dim lAr As String()
        Dim lObjTypVat As CTypVat
        Dim lObjRs As System.Data.DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)
        If lObjRs.Rows.Count = 0 Then
            ' One sales row at 0 percent. Only the sales kind uses CInt, but & would also produce
            ' the enum's number without it.
            lVwTypyVAT.Add(PVToStrArray("Dostawa towarów i usług (ter. kraju);" & CInt(CRejestrVat.eRodzajVat.Sprzedaz) & ";" & CInt(CTypVat.eTypPod.SprzedazTowUslKraj) & ";0", ";"))
            ' Purchase rows follow; only the two "wył. opodatk." categories (102 and 202) get 100
            ' percent, and the rest get 0.
            lVwTypyVAT.Add(PVToStrArray("Zakupy zw. ze sprz. wył. opodatk.;" & CRejestrVat.eRodzajVat.Zakup & ";" & CInt(CTypVat.eTypPod.ZakupZwZeSprzOp) & ";100", ";"))
            lVwTypyVAT.Add(PVToStrArray("Zakupy zw. ze sprz. opodatk. i zw.;" & CRejestrVat.eRodzajVat.Zakup & ";" & CInt(CTypVat.eTypPod.ZakupZwZeSprzZwIOp) & ";0", ";"))
            lVwTypyVAT.Add(PVToStrArray("Zakupy zw. ze sprz. wył. zw.;" & CRejestrVat.eRodzajVat.Zakup & ";" & CInt(CTypVat.eTypPod.ZakupZwZeSprzZw) & ";0", ";"))
            lVwTypyVAT.Add(PVToStrArray("Zakupy śr. trw. zw. ze sprz. wył. opodatk.;" & CRejestrVat.eRodzajVat.Zakup & ";" & CInt(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp) & ";100", ";"))
            lVwTypyVAT.Add(PVToStrArray("Zakupy śr. trw. zw. ze sprz. opodatk. i zw.;" & CRejestrVat.eRodzajVat.Zakup & ";" & CInt(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp) & ";0", ";"))
            lVwTypyVAT.Add(PVToStrArray("Zakupy śr. trw. zw. ze sprz. wył. zw.;" & CRejestrVat.eRodzajVat.Zakup & ";" & CInt(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZw) & ";0", ";"))
            For Each lAr In lVwTypyVAT
                lObjTypVat = New CTypVat(lObjDb)
                lObjTypVat.Nazwa = lAr(0)
                lObjTypVat.Rodzaj = lAr(1)
                lObjTypVat.TypPod = lAr(2)
                ' CDec parses the whole-number text "0" or "100".
                lObjTypVat.ProcentOdliczenia = CDec(lAr(3))
                lObjTypVat.Save()
            Next
        End If
        lObjTypVat = Nothing
        lObjRs = Nothing
        Return New CRet
    End Function

    ''' <summary>
    ''' Clears the combo, then adds only the categories for the given kind, each as a CListItem
    ''' carrying its enum value. The selection is done by a hard-coded index that must follow the
    ''' order the items were added. A kind outside the three cases leaves the combo empty. A
    ''' lSelected value that does not belong to the listed kind sets no index, so nothing is
    ''' selected after the Clear.
    ''' </summary>
    Friend Sub FillCboTypPod(ByVal lObjCbo As ComboBox, ByVal lRodzaj As CRejestrVat.eRodzajVat, ByVal lSelected As CTypVat.eTypPod)
        lObjCbo.Items.Clear()
        Select Case lRodzaj
            Case CRejestrVat.eRodzajVat.Sprzedaz
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazTowUslKraj, "Sprzedaż towarów i usług (ter.kraju)"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazTowUslZagranica, "Sprzedaż towarów i usług (poza ter. kraju)"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazWewWspolnotDostTow, "Wewnątrzwspólnotowa dostawa towarów"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazEksport, "Eksport"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazWewWspolnotNabycie, "Wewnątrzwspólnotowe nabycie towarów"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazImportTowArt33a, "Import Art. 33a"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazImportUslZWylArt28b, "Import usł. z wył. podatników Art. 28b"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazImportUslArt28b, "Import usł. od podatników Art. 28b"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazArt17Ust1Pkt78Dost, "Art. 17 Ust. 1 Pkt 7/8 (dost.)"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazArt17Ust1Pkt5Nab, "Art. 17 Ust. 1 Pkt 5 (nab.)"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazArt17Ust1Pkt78Nab, "Art. 17 Ust. 1 Pkt 7/8 (nab.)"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazSpisZNaturyArt14Ust5, "Spis z natury Art. 14 Ust. 5"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, "Zwrot/odl. kwoty na kasy rej. Art. 111 Ust.6"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, "Wewnątrzwsp. nab. śr. transp. Art. 103 Ust.3"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, "Wewnątrzwsp. dost. towarów w tym Art. 100 Ust. 1 Pkt. 4"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazTowArt129, "Dostawa towarów Art. 129"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, "Korekta zgodnie z art. 89a ust. 1 i 4 (do 31-12-2021)"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazWewnWspNabTowArt103Ust5aa, "Wewnątrzwsp. nab. tow. Art.103Ust.5aa (w term. Art.103Ust.5a i 5b)"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazTowUslMarzaArt119_Art120, "Sprzedaż towarów i usług (marża) Art. 119, 120"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazTowUslKorArt89aUst1, "Korekta zgodnie z art. 89a ust. 1(od 01-01-2022)"))
                lObjCbo.Items.Add(New CListItem(eTypPod.SprzedazTowUslKorArt89aUst4, "Korekta zgodnie z art. 89a ust. 4 (od 01-01-2022)"))
                ' In the sales list the items are added in enum order 0–20, so each index equals
                ' the enum value. Adding or reordering items requires changing this mapping too.
                Select Case lSelected
                    Case eTypPod.SprzedazTowUslKraj
                        lObjCbo.SelectedIndex = 0
                    Case eTypPod.SprzedazTowUslZagranica
                        lObjCbo.SelectedIndex = 1
                    Case eTypPod.SprzedazWewWspolnotDostTow
                        lObjCbo.SelectedIndex = 2
                    Case eTypPod.SprzedazEksport
                        lObjCbo.SelectedIndex = 3
                    Case eTypPod.SprzedazWewWspolnotNabycie
                        lObjCbo.SelectedIndex = 4
                    Case eTypPod.SprzedazImportTowArt33a
                        lObjCbo.SelectedIndex = 5
                    Case eTypPod.SprzedazImportUslZWylArt28b
                        lObjCbo.SelectedIndex = 6
                    Case eTypPod.SprzedazImportUslArt28b
                        lObjCbo.SelectedIndex = 7
                    Case eTypPod.SprzedazArt17Ust1Pkt78Dost
                        lObjCbo.SelectedIndex = 8
                    Case eTypPod.SprzedazArt17Ust1Pkt5Nab
                        lObjCbo.SelectedIndex = 9
                    Case eTypPod.SprzedazArt17Ust1Pkt78Nab
                        lObjCbo.SelectedIndex = 10
                    Case eTypPod.SprzedazSpisZNaturyArt14Ust5
                        lObjCbo.SelectedIndex = 11
                    Case eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6
                        lObjCbo.SelectedIndex = 12
                    Case eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4
                        lObjCbo.SelectedIndex = 13
                    Case eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4
                        lObjCbo.SelectedIndex = 14
                    Case eTypPod.SprzedazTowArt129
                        lObjCbo.SelectedIndex = 15
                    Case eTypPod.SprzedazTowUslKorArt89aUst1_Ust4
                        lObjCbo.SelectedIndex = 16
                    Case eTypPod.SprzedazWewnWspNabTowArt103Ust5aa
                        lObjCbo.SelectedIndex = 17
                    Case eTypPod.SprzedazTowUslMarzaArt119_Art120
                        lObjCbo.SelectedIndex = 18
                    Case eTypPod.SprzedazTowUslKorArt89aUst1
                        lObjCbo.SelectedIndex = 19
                    Case eTypPod.SprzedazTowUslKorArt89aUst4
                        lObjCbo.SelectedIndex = 20
                End Select
            Case CRejestrVat.eRodzajVat.Zakup
                ' The purchase items are not in numeric order: 102 comes first and 100 third,
                ' which the index mapping below mirrors.
                lObjCbo.Items.Add(New CListItem(eTypPod.ZakupZwZeSprzOp, "Zakupy związ. ze sprz. opodatkowaną"))
                lObjCbo.Items.Add(New CListItem(eTypPod.ZakupZwZeSprzZwIOp, "Zakupy związ. ze sprz. opodatk. i zwolnioną"))
                lObjCbo.Items.Add(New CListItem(eTypPod.ZakupZwZeSprzZw, "Zakupy związ. ze sprz. zwolnioną"))
                lObjCbo.Items.Add(New CListItem(eTypPod.ZakupSrTrwZwZeSprzOp, "Zakupy śr. trw. związ. ze sprz. opodatkowaną"))
                lObjCbo.Items.Add(New CListItem(eTypPod.ZakupSrTrwZwZeSprzZwIOp, "Zakupy śr. trw. związ. ze sprz. opodatk. i zwolnioną"))
                lObjCbo.Items.Add(New CListItem(eTypPod.ZakupSrTrwZwZeSprzZw, "Zakupy śr. trw. związ. ze sprz. zwolnioną"))
                lObjCbo.Items.Add(New CListItem(eTypPod.ZakupTowUslMarzaArt120, "Zakupy tow. i usł. Art. 120 (marża)"))
                ' For example ZakupZwZeSprzOp (102) maps to index 0 and ZakupZwZeSprzZw (100) to
                ' index 2; ZakupTowUslMarzaArt120 is last at 6.
                Select Case lSelected
                    Case eTypPod.ZakupZwZeSprzOp
                        lObjCbo.SelectedIndex = 0
                    Case eTypPod.ZakupZwZeSprzZwIOp
                        lObjCbo.SelectedIndex = 1
                    Case eTypPod.ZakupZwZeSprzZw
                        lObjCbo.SelectedIndex = 2
                    Case eTypPod.ZakupSrTrwZwZeSprzOp
                        lObjCbo.SelectedIndex = 3
                    Case eTypPod.ZakupSrTrwZwZeSprzZwIOp
                        lObjCbo.SelectedIndex = 4
                    Case eTypPod.ZakupSrTrwZwZeSprzZw
                        lObjCbo.SelectedIndex = 5
                    Case eTypPod.ZakupTowUslMarzaArt120
                        lObjCbo.SelectedIndex = 6
                End Select
            Case CRejestrVat.eRodzajVat.Inne
                lObjCbo.Items.Add(New CListItem(eTypPod.InneKorPodNal_NabSrTrw, "Korekta pod. nalicz. od nabycia śr. trw."))
                lObjCbo.Items.Add(New CListItem(eTypPod.InneKorPodNal_PozNab, "Korekta pod. nalicz. od pozost. nabyć"))
                lObjCbo.Items.Add(New CListItem(eTypPod.InneKorPodNal_Art89b_Ust1, "Korekta pod. nalicz. Art. 89b Ust.1 (-)"))
                lObjCbo.Items.Add(New CListItem(eTypPod.InneKorPodNal_Art89b_Ust4, "Korekta pod. nalicz. Art. 89b Ust.4 (+)"))
                Select Case lSelected
                    Case eTypPod.InneKorPodNal_NabSrTrw
                        lObjCbo.SelectedIndex = 0
                    Case eTypPod.InneKorPodNal_PozNab
                        lObjCbo.SelectedIndex = 1
                    Case eTypPod.InneKorPodNal_Art89b_Ust1
                        lObjCbo.SelectedIndex = 2
                    Case eTypPod.InneKorPodNal_Art89b_Ust4
                        lObjCbo.SelectedIndex = 3
                End Select
        End Select
    End Sub
#End Region

#Region " Public properties "
    ''' <summary>
    ''' Choosing Sprzedaz resets the deduction percentage to 0; Zakup and Inne keep the current
    ''' value.
    ''' </summary>
    Friend Property Rodzaj As CRejestrVat.eRodzajVat
        Get
            Rodzaj = mvarRodzaj
        End Get
        Set(ByVal Value As CRejestrVat.eRodzajVat)
            mvarRodzaj = Value
            Select Case mvarRodzaj
                Case CRejestrVat.eRodzajVat.Sprzedaz
                    mvarProcentOdliczenia = 0
            End Select
        End Set
    End Property
    ''' <summary>
    ''' The kind is derived from the numeric range: 201 gives Zakup and 902 gives Inne, while 300
    ''' falls outside every range and keeps the previous kind. mvarRodzaj is written directly, so
    ''' deriving Sprzedaz here does not zero the percentage the way the Rodzaj setter does.
    ''' </summary>
    Friend Property TypPod As eTypPod
        Get
            TypPod = mvarTypPod
        End Get
        Set(ByVal Value As eTypPod)
            mvarTypPod = Value
            Select Case CInt(mvarTypPod)
                Case 0 To 99
                    mvarRodzaj = CRejestrVat.eRodzajVat.Sprzedaz
                Case 100 To 199
                    mvarRodzaj = CRejestrVat.eRodzajVat.Zakup
                Case 200 To 299
                    mvarRodzaj = CRejestrVat.eRodzajVat.Zakup
                Case 900 To 999
                    mvarRodzaj = CRejestrVat.eRodzajVat.Inne
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Any decimal is accepted with no range check; the Rodzaj setter can later overwrite it with
    ''' 0.
    ''' </summary>
    Friend Property ProcentOdliczenia As Decimal
        Get
            ProcentOdliczenia = mvarProcentOdliczenia
        End Get
        Set(ByVal Value As Decimal)
            mvarProcentOdliczenia = Value
        End Set
    End Property
#End Region

End Class
