''' <summary>
''' Keeps one bank account as a row of tbRachunkiBankowe: bank name, account number, a flag of type
''' CApp.YesNo, several further number and text fields, a format chosen from eFormatPlikuWb and an
''' optional link to a document register. SetSqlFields, SetSqlParams and FillObjectFromDb share one
''' column set and must change together; the register is stored by id and reloaded with its own
''' query. Only three of the fields also travel through XML. CreateDefaultValues seeds one account
''' when the table is empty, and FillCboFormatPliku fills a combo box with the formats, mapping the
''' chosen format to its list position.
''' </summary>
Public Class CRachunekBankowy
    Inherits CBaseDbItemSort '#12 [15.01.2010] tak ma być
#Region "WbObsluzone"

    ''' <summary>
    ''' Text fields start as empty strings, so a new account writes empty text rather than NULL on
    ''' insert.
    ''' </summary>
    Private mvarNazwaBanku As String = ""
    Private mvarNrRachunku As String = ""
    ''' <summary>
    ''' The flag defaults to No until it is set.
    ''' </summary>
    Private mvarRachunkiWirt As CApp.YesNo = CApp.YesNo.No
    Private mvarNrKontaBank As String = ""
    Private mvarNrKontaRozr As String = ""
    ''' <summary>
    ''' Defaults to Brak, which both combo lists offer at index 0.
    ''' </summary>
    Private mvarFormatPlikuWb As eFormatPlikuWb = eFormatPlikuWb.Brak
    Private mvarNrRachunkuGl As String = ""
    Private mvarNrKontaNieIdent As String = ""

    ''' <summary>
    ''' Starts as the object created here, and is written as NULL while its Id is 0.
    ''' FillObjectFromDb sets it to Nothing when the row has no register.
    ''' </summary>
    Private mvarRejestrDokumentow As New CRejestrDokumentow

#End Region
    ''' <summary>
    ''' These three start empty and, unlike the first three fields above, are saved and loaded only
    ''' through SQL, never through XML.
    ''' </summary>
    Private mvarNrKontaKoszty As String = ""
    Private mvarNrKontaPrzychody As String = ""
    Private mvarTytulWplaty As String = ""

    ''' <summary>
    ''' Stored as integers in the FormatPlikuWb column. Members after the one set explicitly to 5
    ''' take implicit values counting up from 6, ending with DEFINIOWANY_CSV at 36. Inserting or
    ''' reordering a member would therefore change the meaning of values already saved, so new
    ''' members belong at the end, and FillCboFormatPliku must list them too.
    ''' </summary>
    Public Enum eFormatPlikuWb
        Brak = 0
        WBKSA01 = 1 'Plik txt (separatory plikow tab)
        PKOBP = 2 'PKO BP - tylko płatności masowe przelew
        MILLENNIUM01 = 3 'Bank Millennium S.A. 
        DeutscheBank = 4 'Deutsche Bank Polska
        AliorBank = 5
        BankPocztowyZb
        BankPocztowyPelny
        PKOBPPELNY 'PKO BP - ELIXIR (pełny)
        Nordea
        ING_BS_Zwykly 'ING Bank Śląski - plik eksportu transakcji
        KredytBank
        Videotel_BS_SZTUM
        BPH_TransCollect
        MILLENIUM_SCH_04 'SCH_04
        BPH_TransCollect_ZB
        BS_SZTUM_ELX_ZB
        PBS_BANK
        PEKAO_SA_CSV
        BGZ
        KredytBankSpm2 'SPM2
        Bgz_Zb_Elx_1727
        BS_PruszczGdanski_Masowe
        PKO_BP_ELX_ZB
        ING_BANK_OWI2
        ING_BANK_OWI2_ZB
        ASSECO_DEF3000_V2_27_C_LIN
        Raiffeisen_PTK
        PEKAO_SA_Collect
        GETIN_BANK_TXT_PlMas_ZB
        BS_Wisznice
        BS_Olecko
        SGB_HistoriaOperacji
        BNP_PARIBAS_SZBL_EKSP
        SANTANDER_RACH_WIRT_ZB
        WBS_CHELM_EXP_TRANS
        DEFINIOWANY_CSV
    End Enum

    ''' <summary>
    ''' Every other constructor chains here, so the field initializers have run before Db, Parent or
    ''' Fill are applied.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Binds the account to lObjDb without reading any row.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        Exit Sub
    End Sub
    ''' <summary>
    ''' A non-positive id gives a blank account with no database read.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' Parent is assigned before Fill so it is already in place while the row loads.
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Also used by CreateDefaultValues to build its existence query.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return "tbRachunkiBankowe"
    End Function
    Public Overrides Function FriendName() As String
        Return "Rachunek bankowy"
    End Function
    ''' <summary>
    ''' These column names, the parameters added in SetSqlParams and the columns read in
    ''' FillObjectFromDb form one set and must change together.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("NazwaBanku")
        lTbFields.Add("NrRachunku")
        lTbFields.Add("RachunkiWirt")
        lTbFields.Add("NrKontaBank")
        lTbFields.Add("NrKontaRozr")
        lTbFields.Add("FormatPlikuWb")
        lTbFields.Add("NrRachunkuGl")
        lTbFields.Add("NrKontaNieIdent")
        ' This column holds the register's id, not the register itself. It is the one column here
        ' that this class may write as NULL.
        lTbFields.Add("IdRejestruDokumentow")
        lTbFields.Add("NrKontaKoszty")
        lTbFields.Add("NrKontaPrzychody")
        lTbFields.Add("TytulWplaty")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parameters are added only for insert and update; other command types get only
                ' what the base class adds.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaBanku", Me.mvarNazwaBanku))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrRachunku", Me.mvarNrRachunku))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RachunkiWirt", Me.mvarRachunkiWirt))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaBank", Me.mvarNrKontaBank))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaRozr", Me.mvarNrKontaRozr))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FormatPlikuWb", Me.mvarFormatPlikuWb))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrRachunkuGl", Me.mvarNrRachunkuGl))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaNieIdent", Me.mvarNrKontaNieIdent))
                ' A missing register, or one with Id 0, is sent as NULL, so 0 is never stored as
                ' the register id. Only a register with a nonzero Id is linked.
                If IsNothing(Me.RejestrDokumentow) OrElse Me.RejestrDokumentow.Id = 0 Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRejestruDokumentow", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRejestruDokumentow", Me.RejestrDokumentow.Id))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaKoszty", Me.mvarNrKontaKoszty))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaPrzychody", Me.mvarNrKontaPrzychody))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TytulWplaty", Me.mvarTytulWplaty))
        End Select
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The string columns are assigned straight from the row, so they must not hold NULL,
        ' because DBNull does not convert to String.
        Me.mvarNazwaBanku = lObjRow("NazwaBanku")
        Me.mvarNrRachunku = lObjRow("NrRachunku")
        ' Integer columns are cast to the enums without a range check. A stored value with no
        ' matching member is kept as a bare number, and FillCboFormatPliku then selects nothing
        ' for it.
        Me.mvarRachunkiWirt = CType(lObjRow("RachunkiWirt"), CApp.YesNo)
        Me.mvarNrKontaBank = lObjRow("NrKontaBank")
        Me.mvarNrKontaRozr = lObjRow("NrKontaRozr")
        Me.mvarFormatPlikuWb = CType(lObjRow("FormatPlikuWb"), eFormatPlikuWb)
        Me.mvarNrRachunkuGl = lObjRow("NrRachunkuGl")
        Me.mvarNrKontaNieIdent = lObjRow("NrKontaNieIdent")
        ' A NULL column leaves the register as Nothing, unlike a newly constructed account, which
        ' holds an object. Readers of RejestrDokumentow must handle both cases.
        If Not IsDBNull(lObjRow("IdRejestruDokumentow")) Then
            Me.mvarRejestrDokumentow = New CRejestrDokumentow(Me.Db)
            ' The register is loaded by its own query through this account's Db.
            Me.mvarRejestrDokumentow.Fill(lObjRow("IdRejestruDokumentow"))
        Else
            Me.mvarRejestrDokumentow = Nothing
        End If

        Me.mvarNrKontaKoszty = lObjRow("NrKontaKoszty")
        Me.mvarNrKontaPrzychody = lObjRow("NrKontaPrzychody")
        Me.mvarTytulWplaty = lObjRow("TytulWplaty")
    End Sub

    ''' <summary>
    ''' Child elements are read by name. A missing element makes the indexer return Nothing, and the
    ''' InnerText read then fails.
    ''' </summary>
    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        ' Only these three fields come from XML; every other field keeps its current value,
        ' matching what SetXmlNode writes.
        Me.mvarNazwaBanku = lObjXmlElement("NazwaBanku").InnerText
        Me.mvarNrRachunku = lObjXmlElement("NrRachunku").InnerText
        ' SetXmlNode writes the flag as its integer text, which CType turns back into the enum.
        Me.mvarRachunkiWirt = CType(lObjXmlElement("RachunkiWirt").InnerText, CApp.YesNo)
    End Sub
    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        ' Writes the same three fields that FillObjectFromXml reads back, after whatever the base
        ' class appends.
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NazwaBanku", Me.mvarNazwaBanku))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrRachunku", Me.mvarNrRachunku))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "RachunkiWirt", CStr(CInt(Me.mvarRachunkiWirt))))
    End Sub

    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lObjRM As CRachunekBankowy
        ' TOP 1 only tests whether the table has any row, and the DataTable is used for nothing
        ' but its row count. The default account is inserted only into an empty table, so repeated
        ' calls add nothing.
        Dim lObjDt As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName)
        If lObjDt.Rows.Count = 0 Then
            'wstawiamy domyślny Rachunek bankowy
            lObjRM = New CRachunekBankowy(lObjDb)
            ' Fixed name, bank name and number are set. The other fields keep their initial
            ' values, including format Brak and the register object created by the field
            ' initializer.
            lObjRM.Nazwa = "Podstawowy rachunek bankowy"
            lObjRM.NazwaBanku = "Bank"
            lObjRM.NrRachunku = "0000000000000000000000"
            lObjRM.Save()
        End If
        lObjRM = Nothing
        lObjDt = Nothing
        ' The returned result is the same whether or not a row was inserted.
        Return New CRet
    End Function

    ''' <summary>
    ''' Clears the combo box, adds one CListItem per format, then selects the entry for
    ''' lSelectedItem. With lBTylkoZbiorcze only ten formats are offered, starting with Brak;
    ''' otherwise all 37 enum members are listed in declaration order.
    ''' </summary>
    Friend Sub FillCboFormatPliku(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelectedItem As eFormatPlikuWb, Optional ByVal lBTylkoZbiorcze As Boolean = False)
        lObjCbo.Items.Clear()
        If lBTylkoZbiorcze Then
            ' Each item is built from an enum value and a label string.
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.Brak, "Brak"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BankPocztowyPelny, "Bank Pocztowy S.A. (plik zbiorczy, wszystkie pozycje wyciągu)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BS_SZTUM_ELX_ZB, "BS Sztum - plik zbiorczy"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.KredytBankSpm2, "Kredyt Bank - zbiór SPM 2"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.Bgz_Zb_Elx_1727, "BGŻ S.A. plik zbiorczy ELIXIR 1727"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.PKO_BP_ELX_ZB, "PKOBP S.A. plik zbiorczy ELIXIR"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.ING_BANK_OWI2_ZB, "ING Bank OWI2 plik zbiorczy"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.GETIN_BANK_TXT_PlMas_ZB, "GETIN Bank TXT płatności masowe"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BNP_PARIBAS_SZBL_EKSP, "BNP PARIBAS szablon eksportu (plik zbiorczy)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.SANTANDER_RACH_WIRT_ZB, "Santander (plik zbiorczy)"))
            ' Indices follow the order of the Items.Add calls above, not the enum values. For
            ' example, the member with value 7 is the second item, so it gets index 1. A format
            ' missing from this short list matches no case, and since Items.Clear reset the
            ' selection, the combo box is left with nothing selected.
            Select Case lSelectedItem
                Case eFormatPlikuWb.Brak
                    lObjCbo.SelectedIndex = 0
                Case eFormatPlikuWb.BankPocztowyPelny
                    lObjCbo.SelectedIndex = 1
                Case eFormatPlikuWb.BS_SZTUM_ELX_ZB
                    lObjCbo.SelectedIndex = 2
                Case eFormatPlikuWb.KredytBankSpm2
                    lObjCbo.SelectedIndex = 3
                Case eFormatPlikuWb.Bgz_Zb_Elx_1727
                    lObjCbo.SelectedIndex = 4
                Case eFormatPlikuWb.PKO_BP_ELX_ZB
                    lObjCbo.SelectedIndex = 5
                Case eFormatPlikuWb.ING_BANK_OWI2_ZB
                    lObjCbo.SelectedIndex = 6
                Case eFormatPlikuWb.GETIN_BANK_TXT_PlMas_ZB
                    lObjCbo.SelectedIndex = 7
                Case eFormatPlikuWb.BNP_PARIBAS_SZBL_EKSP
                    lObjCbo.SelectedIndex = 8
                Case eFormatPlikuWb.SANTANDER_RACH_WIRT_ZB
                    lObjCbo.SelectedIndex = 9
            End Select
        Else
            ' The full list begins with the same Brak item, so Brak is at index 0 in both modes.
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.Brak, "Brak"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.WBKSA01, "WBK S.A. / Santander (plik ID_24)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.PKOBP, "PKO BP - tylko płatności masowe SWRK"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.MILLENNIUM01, "Bank Millennium S.A."))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.DeutscheBank, "Deutsche Bank Polska"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.AliorBank, "Alior Bank S.A. plik tekstowy standardowy"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BankPocztowyZb, "Bank Pocztowy S.A. (plik zbiorczy, tylko zapisy rachunków wirtualnych)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BankPocztowyPelny, "Bank Pocztowy S.A. (plik zbiorczy, wszystkie pozycje wyciągu)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.PKOBPPELNY, "PKO BP - ELIXIR wszystkie operacje"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.Nordea, "Nordea - plik eksportu transakcji"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.ING_BS_Zwykly, "ING Bank Śląski - plik eksportu transakcji"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.KredytBank, "Kredyt Bank - zbiór SPM 1"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.Videotel_BS_SZTUM, "VideoTEL - BS Sztum"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BPH_TransCollect, "BPH - TransCollect"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.MILLENIUM_SCH_04, "Bank Millennium S.A. Schemat 4"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BPH_TransCollect_ZB, "BPH - TransCollect - plik zbiorczy"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BS_SZTUM_ELX_ZB, "BS Sztum - plik zbiorczy"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.PBS_BANK, "PBS Bank - liniowy - rach. wirtualne"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.PEKAO_SA_CSV, "PEKAO S.A. - plik eksportu wyciągu (CSV)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BGZ, "BGŻ S.A. elixir"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.KredytBankSpm2, "Kredyt Bank - zbiór SPM 2"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.Bgz_Zb_Elx_1727, "BGŻ S.A. plik zbiorczy ELIXIR 1727"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BS_PruszczGdanski_Masowe, "BS Pruszcz Gdański plik ELIXIR O (pł. masowe)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.PKO_BP_ELX_ZB, "PKOBP S.A. plik zbiorczy ELIXIR"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.ING_BANK_OWI2, "ING Bank OWI2"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.ING_BANK_OWI2_ZB, "ING Bank OWI2 plik zbiorczy"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.ASSECO_DEF3000_V2_27_C_LIN, "Asseco def3000 V. 2.27.C liniowy"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.Raiffeisen_PTK, "Raiffeisen PTK"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.PEKAO_SA_Collect, "Pekao Collect"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.GETIN_BANK_TXT_PlMas_ZB, "GETIN Bank TXT płatności masowe"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BS_Wisznice, "BS Wisznice - plik eksportu operacji CSV"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BS_Olecko, "BS Olecko - Elixir plik eksportu przelewów"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.SGB_HistoriaOperacji, "Spółdzielcza Grupa Bankowa (SGB) - historia operacji"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.BNP_PARIBAS_SZBL_EKSP, "BNP PARIBAS szablon eksportu (plik zbiorczy)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.SANTANDER_RACH_WIRT_ZB, "Santander (plik zbiorczy)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.WBS_CHELM_EXP_TRANS, "WBS Chełm (plik eksportu operacji CSV)"))
            lObjCbo.Items.Add(New CListItem(eFormatPlikuWb.DEFINIOWANY_CSV, "Własny definiowany liniowy CSV (plik eksportu operacji)"))
            ' Here each index equals the member's value, because items were added in declaration
            ' order; for example, DEFINIOWANY_CSV, value 36, is at index 36. Adding a format means
            ' adding both an item and a case at the same position.
            Select Case lSelectedItem
                Case eFormatPlikuWb.Brak
                    lObjCbo.SelectedIndex = 0
                Case eFormatPlikuWb.WBKSA01
                    lObjCbo.SelectedIndex = 1
                Case eFormatPlikuWb.PKOBP
                    lObjCbo.SelectedIndex = 2
                Case eFormatPlikuWb.MILLENNIUM01
                    lObjCbo.SelectedIndex = 3
                Case eFormatPlikuWb.DeutscheBank
                    lObjCbo.SelectedIndex = 4
                Case eFormatPlikuWb.AliorBank
                    lObjCbo.SelectedIndex = 5
                Case eFormatPlikuWb.BankPocztowyZb
                    lObjCbo.SelectedIndex = 6
                Case eFormatPlikuWb.BankPocztowyPelny
                    lObjCbo.SelectedIndex = 7
                Case eFormatPlikuWb.PKOBPPELNY
                    lObjCbo.SelectedIndex = 8
                Case eFormatPlikuWb.Nordea
                    lObjCbo.SelectedIndex = 9
                Case eFormatPlikuWb.ING_BS_Zwykly
                    lObjCbo.SelectedIndex = 10
                Case eFormatPlikuWb.KredytBank
                    lObjCbo.SelectedIndex = 11
                Case eFormatPlikuWb.Videotel_BS_SZTUM
                    lObjCbo.SelectedIndex = 12
                Case eFormatPlikuWb.BPH_TransCollect
                    lObjCbo.SelectedIndex = 13
                Case eFormatPlikuWb.MILLENIUM_SCH_04
                    lObjCbo.SelectedIndex = 14
                Case eFormatPlikuWb.BPH_TransCollect_ZB
                    lObjCbo.SelectedIndex = 15
                Case eFormatPlikuWb.BS_SZTUM_ELX_ZB
                    lObjCbo.SelectedIndex = 16
                Case eFormatPlikuWb.PBS_BANK
                    lObjCbo.SelectedIndex = 17
                Case eFormatPlikuWb.PEKAO_SA_CSV
                    lObjCbo.SelectedIndex = 18
                Case eFormatPlikuWb.BGZ
                    lObjCbo.SelectedIndex = 19
                Case eFormatPlikuWb.KredytBankSpm2
                    lObjCbo.SelectedIndex = 20
                Case eFormatPlikuWb.Bgz_Zb_Elx_1727
                    lObjCbo.SelectedIndex = 21
                Case eFormatPlikuWb.BS_PruszczGdanski_Masowe
                    lObjCbo.SelectedIndex = 22
                Case eFormatPlikuWb.PKO_BP_ELX_ZB
                    lObjCbo.SelectedIndex = 23
                Case eFormatPlikuWb.ING_BANK_OWI2
                    lObjCbo.SelectedIndex = 24
                Case eFormatPlikuWb.ING_BANK_OWI2_ZB
                    lObjCbo.SelectedIndex = 25
                Case eFormatPlikuWb.ASSECO_DEF3000_V2_27_C_LIN
                    lObjCbo.SelectedIndex = 26
                Case eFormatPlikuWb.Raiffeisen_PTK
                    lObjCbo.SelectedIndex = 27
                Case eFormatPlikuWb.PEKAO_SA_Collect
                    lObjCbo.SelectedIndex = 28
                Case eFormatPlikuWb.GETIN_BANK_TXT_PlMas_ZB
                    lObjCbo.SelectedIndex = 29
                Case eFormatPlikuWb.BS_Wisznice
                    lObjCbo.SelectedIndex = 30
                Case eFormatPlikuWb.BS_Olecko
                    lObjCbo.SelectedIndex = 31
                Case eFormatPlikuWb.SGB_HistoriaOperacji
                    lObjCbo.SelectedIndex = 32
                Case eFormatPlikuWb.BNP_PARIBAS_SZBL_EKSP
                    lObjCbo.SelectedIndex = 33
                Case eFormatPlikuWb.SANTANDER_RACH_WIRT_ZB
                    lObjCbo.SelectedIndex = 34
                Case eFormatPlikuWb.WBS_CHELM_EXP_TRANS
                    lObjCbo.SelectedIndex = 35
                Case eFormatPlikuWb.DEFINIOWANY_CSV
                    lObjCbo.SelectedIndex = 36
            End Select
        End If
    End Sub


#Region "GetterSetter"
    ''' <summary>
    ''' The properties below store values without validation. Nothing reaches the database until
    ''' SetSqlParams runs on the next insert or update.
    ''' </summary>
    Friend Property NazwaBanku() As String
        Get
            Return Me.mvarNazwaBanku
        End Get
        Set(ByVal value As String)
            Me.mvarNazwaBanku = value
        End Set
    End Property
    Friend Property NrRachunku() As String
        Get
            Return Me.mvarNrRachunku
        End Get
        Set(ByVal value As String)
            Me.mvarNrRachunku = value
        End Set
    End Property
    Friend Property RachunkiWirt() As CApp.YesNo
        Get
            Return Me.mvarRachunkiWirt
        End Get
        Set(ByVal value As CApp.YesNo)
            Me.mvarRachunkiWirt = value
        End Set
    End Property
    Friend Property NrKontaBank() As String
        Get
            Return Me.mvarNrKontaBank
        End Get
        Set(ByVal value As String)
            Me.mvarNrKontaBank = value
        End Set
    End Property
    Friend Property NrKontaRozr() As String
        Get
            Return Me.mvarNrKontaRozr
        End Get
        Set(ByVal value As String)
            Me.mvarNrKontaRozr = value
        End Set
    End Property

    Friend Property NrKontaKoszty() As String
        Get
            Return Me.mvarNrKontaKoszty
        End Get
        Set(ByVal value As String)
            Me.mvarNrKontaKoszty = value
        End Set
    End Property
    Friend Property NrKontaPrzychody() As String
        Get
            Return Me.mvarNrKontaPrzychody
        End Get
        Set(ByVal value As String)
            Me.mvarNrKontaPrzychody = value
        End Set
    End Property

    ''' <summary>
    ''' Any eFormatPlikuWb value is accepted, but FillCboFormatPliku selects only values it lists.
    ''' </summary>
    Friend Property FormatPlikuWb() As eFormatPlikuWb
        Get
            Return Me.mvarFormatPlikuWb
        End Get
        Set(ByVal value As eFormatPlikuWb)
            Me.mvarFormatPlikuWb = value
        End Set
    End Property
    Friend Property NrRachunkuGl() As String
        Get
            Return Me.mvarNrRachunkuGl
        End Get
        Set(ByVal value As String)
            Me.mvarNrRachunkuGl = value
        End Set
    End Property
    Friend Property NrKontaNieIdent() As String
        Get
            Return Me.mvarNrKontaNieIdent
        End Get
        Set(ByVal value As String)
            Me.mvarNrKontaNieIdent = value
        End Set
    End Property
    ''' <summary>
    ''' Can hold Nothing after loading a row with no register, or the initial register object on a
    ''' new account.
    ''' </summary>
    Friend Property RejestrDokumentow() As CRejestrDokumentow
        Get
            Return Me.mvarRejestrDokumentow
        End Get
        Set(ByVal value As CRejestrDokumentow)
            Me.mvarRejestrDokumentow = value
        End Set
    End Property
    Friend Property TytulWplaty() As String
        Get
            Return Me.mvarTytulWplaty
        End Get
        Set(ByVal value As String)
            Me.mvarTytulWplaty = value
        End Set
    End Property
#End Region

End Class
