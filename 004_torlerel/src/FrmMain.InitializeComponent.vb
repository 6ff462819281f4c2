Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.MnuMainProgram = New System.Windows.Forms.MenuItem()
        Me.MnuMainEwidencja = New System.Windows.Forms.MenuItem()
        Me.MnuMainMoje = New System.Windows.Forms.MenuItem()
        Me.MnuMainDzialCzlonkowski = New System.Windows.Forms.MenuItem()
        Me.MnuMainSekretariat = New System.Windows.Forms.MenuItem()
        Me.MnuMainSprzedazMagazyn = New System.Windows.Forms.MenuItem()
        Me.MnuMainDzialTech = New System.Windows.Forms.MenuItem()
        Me.MnuMainCzynsze = New System.Windows.Forms.MenuItem()
        Me.MnuMainKasa = New System.Windows.Forms.MenuItem()
        Me.MnuMainEwPoza = New System.Windows.Forms.MenuItem()
        Me.MnuMainKsiegi = New System.Windows.Forms.MenuItem()
        Me.MnuMainSrodkiTrwale = New System.Windows.Forms.MenuItem()
        Me.MnuMainUstawienia = New System.Windows.Forms.MenuItem()
        Me.MnuMainINet = New System.Windows.Forms.MenuItem()
        Me.MnuMainNarzedzia = New System.Windows.Forms.MenuItem()
        Me.MnuMainPomoc = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.StBar = New System.Windows.Forms.StatusBar()
        Me.StBarData = New System.Windows.Forms.StatusBarPanel()
        Me.StBarDatabase = New System.Windows.Forms.StatusBarPanel()
        Me.StBarUser = New System.Windows.Forms.StatusBarPanel()
        Me.StBarEmailTemplate = New System.Windows.Forms.StatusBarPanel()
        Me.ImgListStBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListMnu = New System.Windows.Forms.ImageList(Me.components)
        Me.DlgBackupFolders = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.BtTest = New System.Windows.Forms.Button()
        Me.CtxMnuPomoc = New PVContextMenu()
        Me.CtxMnuPomocPomoc = New PVContextMenu.CMenuItem()
        Me.CtxMnuPomocEmail = New PVContextMenu.CMenuItem()
        Me.CtxMnuPomocTel = New PVContextMenu.CMenuItem()
        Me.CtxMnuPomocSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuPomocLicencja = New PVContextMenu.CMenuItem()
        Me.CtxMnuPomocOProgramie = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawienia = New PVContextMenu()
        Me.CtxMnuUstawieniaLicenseOwner = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawieniaEwidencje = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawieniaDokZewnCfg = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawieniaCfgBackup = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawieniaOkresy = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawieniaUsers = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawieniaFolderyPrzesylekEmail = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawieniaGlobalConfig = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawieniaRegister = New PVContextMenu.CMenuItem()
        Me.CtxMnuUstawieniaPVRegister = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgram = New PVContextMenu()
        Me.CtxMnuProgramLogin = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramLogout = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramBackup = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramBackupAll = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramBackupAllDB = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramChkDbVersion = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramRestore = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramRestoreAll = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramExit = New PVContextMenu.CMenuItem()
        Me.CtxMnuProgramPvRegister = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartoteki = New PVContextMenu()
        Me.CtxMnuKartotekiPlanKont = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiRejestryDokumentow = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiRejestryVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiStawkiVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiTypyVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiSep03 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiRodzajeOdsetek = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiRachunkiBankowe = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiSlowniki = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiKraje = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekiTeksty = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegi = New PVContextMenu()
        Me.CtxMnuKsiegiDokumenty = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDokumentyVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiKartKonta = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiObrotySalda = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiRozrachunki = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDziennik = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiMnuKsef = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiRaporty = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiObrotyCechZapisow = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiKalkulatorOdsetek = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiJpk1 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiSprKrs = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiSep03 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiGlobalImport = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiSep04 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiBo = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiSep05 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefiniowanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynsze = New PVContextMenu()
        Me.CtxMnuCzynszeZasoby = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDokumenty = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeRozrachunki = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeNaliczanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeRozliczenia = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeOdczyty = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszesep03 = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeGlosowania = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeSep04 = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefiniowanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDef = New PVContextMenu()
        Me.CtxMnuCzynszeDefOsiedla = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefNieruchomosci = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefBudynki = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefTypyLokali = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefTypyMiernikow = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefSposobyZaplaty = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefJm = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefZestawy = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefSkladniki = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefSlowniki = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefSep03 = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefTypyNaliczen = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefTresciPism = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefSep04 = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefTypyRozliczen = New PVContextMenu.CMenuItem()
        Me.CtxMnuCzynszeDefRaportyRozliczen = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPoza = New PVContextMenu()
        Me.CtxMnuEwPozaDokumenty = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaRozrach = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaKartotekaKonta = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaSaldaKont = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefiniowanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDef = New PVContextMenu()
        Me.CtxMnuEwPozaDefKonta = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefTypy = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefSekcjeSpr = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefRejestryVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefStawkiVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefTypyVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefRachunkiBankowe = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefRodzajeOdsetek = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefSep03 = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefSlowniki = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefKraje = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefSep04 = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwPozaDefTresciPism = New PVContextMenu.CMenuItem()
        Me.CtxMnuNarzedzia = New PVContextMenu()
        Me.CtxMnuNarzedziaDefault = New PVContextMenu.CMenuItem()
        Me.CtxMnuNarzedziaImport55 = New PVContextMenu.CMenuItem()
        Me.CtxMnuNarzedziaImportAltador = New PVContextMenu.CMenuItem()
        Me.CtxMnuNarzedziaImportData = New PVContextMenu.CMenuItem()
        Me.CtxMnuNarzedziaZadaniaKsef = New PVContextMenu.CMenuItem()
        Me.CtxMnuNarzedziaSprNip = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasa = New PVContextMenu()
        Me.CtxMnuKasaRaporty = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaPrzelewy = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaPoleceniaZaplaty = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaDefiniowanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaDef = New PVContextMenu()
        Me.CtxMnuKasaDefKasy = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaDefWzorce = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaDefSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaDefFormatyEkspPP = New PVContextMenu.CMenuItem()
        Me.CtxMnuKasaDefBanki = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTech = New PVContextMenu()
        Me.CtxMnuDzialTechNewUsterka = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechZasoby = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechUsterki = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechRemonty = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechInstalacje = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechUsterkiAllEw = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechRejUmow = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechSwiadectwaEnergetyczne = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechSep03 = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechDefiniowanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechDef = New PVContextMenu()
        Me.CtxMnuDzialTechDefInstalacje = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechDefTypyRemontow = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechDefTypyUsterek = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechDefSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialTechDefSlowniki = New PVContextMenu.CMenuItem()
        Me.CtxMnuINet = New PVContextMenu()
        Me.CtxMnuINetAkt = New PVContextMenu.CMenuItem()
        Me.CtxMnuINetSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuINetCfg = New PVContextMenu.CMenuItem()
        Me.CtxMnuINetSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuINetDokumentyElvonix = New PVContextMenu.CMenuItem()
        Me.CtxMnuINetSep03 = New PVContextMenu.CMenuItem()
        Me.CtxMnuINetChangePwd = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDef = New PVContextMenu()
        Me.CtxMnuKsiegiDefPlanKont = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefKontaKsZnaczmiki = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefRejestryDokumentow = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefRachunkiBankowe = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefFormatyWbCsv = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefRodzajeOdsetek = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefRejestryVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefTypyPodatkuVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefStawkiPodatkuVat = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefSep03 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefSlowniki = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefKraje = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefTresciPism = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefWzorceDokKs = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefWzorceDokKsef = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefKluczePodzKosztow = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefGrupuCechZapisow = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiDefOpisyPozycjiDokumentow = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwidencja = New PVContextMenu()
        Me.CtxMnuEwidencjaSearch = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwidencjaSearchAllEw = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwidencjaSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuEwidencjaZmienRok = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazyn = New PVContextMenu()
        Me.CtxMnuSprzedazMagazynDokumentyMagazynowe = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDokumentySprzedazy = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDefiniowanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDef = New PVContextMenu()
        Me.CtxMnuSprzedazMagazynDefGrupyTowarow = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDefTowary = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDefSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDefMagazyny = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDefSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDefSposobyZaplaty = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowSprzedazy = New PVContextMenu.CMenuItem()
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowMagazynowych = New PVContextMenu.CMenuItem()
        Me.CtxMnuSekretariat = New PVContextMenu()
        Me.CtxMnuSekretariatSprawy = New PVContextMenu.CMenuItem()
        Me.CtxMnuSekretariatUmowy = New PVContextMenu.CMenuItem()
        Me.CtxMnuSekretariatSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuSekretariatDefiniowanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuSekretariatDef = New PVContextMenu()
        Me.CtxMnuSekretariatDefRejestrySpraw = New PVContextMenu.CMenuItem()
        Me.CtxMnuSekretariatDefRejestryUmow = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialCzlonkowski = New PVContextMenu()
        Me.CtxMnuDzialCzlonkowskiCzlonkowie = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialCzlonkowskiSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialCzlonkowskiDefiniowanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialCzlonkowskiDef = New PVContextMenu()
        Me.CtxMnuDzialCzlonkowskiDefRodzajeCzlonkow = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialCzlonkowskiDefStatusyLokali = New PVContextMenu.CMenuItem()
        Me.CtxMnuDzialCzlonkowskiDefRodzajeOsobLokali = New PVContextMenu.CMenuItem()
        Me.CtxMnuMoje = New PVContextMenu()
        Me.CtxMnuMojeMojeSprawy = New PVContextMenu.CMenuItem()
        Me.CtxMnuMojePrzesylkiEmail = New PVContextMenu.CMenuItem()
        Me.CtxMnuST = New PVContextMenu()
        Me.CtxMnuSTSrodkiTrwale = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDokumenty = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefiniowanie = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDef = New PVContextMenu()
        Me.CtxMnuSTDefGupyST = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefPodGrupyST = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefSposobyNabyciaST = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefMiejscaUzytkowaniaST = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefMetodyAmortyzacjiST = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefPrzyczynyLikwidascjiST = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefRodzajeDokumentowST = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuSTDefSchematyKsST = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiSubMnuKsef = New PVContextMenu()
        Me.CtxMnuKsiegiKsefDokumenty = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiKsefSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiKsefKsiegiNieAllEw = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiKsefNieZatwAllEw = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiKsefSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKsiegiKsefReadAllEw = New PVContextMenu.CMenuItem()
        CType(Me.StBarData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarEmailTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnuMain
        '
        Me.MnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuMainProgram, Me.MnuMainEwidencja, Me.MnuMainMoje, Me.MnuMainDzialCzlonkowski, Me.MnuMainSekretariat, Me.MnuMainSprzedazMagazyn, Me.MnuMainDzialTech, Me.MnuMainCzynsze, Me.MnuMainKasa, Me.MnuMainEwPoza, Me.MnuMainKsiegi, Me.MnuMainSrodkiTrwale, Me.MnuMainUstawienia, Me.MnuMainINet, Me.MnuMainNarzedzia, Me.MnuMainPomoc, Me.MenuItem1})
        '
        'MnuMainProgram
        '
        Me.MnuMainProgram.Index = 0
        Me.MnuMainProgram.Text = "Pro&gram"
        '
        'MnuMainEwidencja
        '
        Me.MnuMainEwidencja.Index = 1
        Me.MnuMainEwidencja.Text = "Ewidencja"
        '
        'MnuMainMoje
        '
        Me.MnuMainMoje.Index = 2
        Me.MnuMainMoje.Text = "Moje"
        '
        'MnuMainDzialCzlonkowski
        '
        Me.MnuMainDzialCzlonkowski.Index = 3
        Me.MnuMainDzialCzlonkowski.Text = "Dział członkowski"
        '
        'MnuMainSekretariat
        '
        Me.MnuMainSekretariat.Index = 4
        Me.MnuMainSekretariat.Text = "Sekretariat"
        Me.MnuMainSekretariat.Visible = False
        '
        'MnuMainSprzedazMagazyn
        '
        Me.MnuMainSprzedazMagazyn.Index = 5
        Me.MnuMainSprzedazMagazyn.Text = "&Sprzedaż / Magazyn"
        '
        'MnuMainDzialTech
        '
        Me.MnuMainDzialTech.Index = 6
        Me.MnuMainDzialTech.Text = "Dział techniczny"
        '
        'MnuMainCzynsze
        '
        Me.MnuMainCzynsze.Index = 7
        Me.MnuMainCzynsze.Text = "&Czynsze i eksploatacja"
        '
        'MnuMainKasa
        '
        Me.MnuMainKasa.Index = 8
        Me.MnuMainKasa.Text = "Kasa / Bank"
        '
        'MnuMainEwPoza
        '
        Me.MnuMainEwPoza.Index = 9
        Me.MnuMainEwPoza.Text = "Ew. &pozaksięgowa"
        Me.MnuMainEwPoza.Visible = False
        '
        'MnuMainKsiegi
        '
        Me.MnuMainKsiegi.Index = 10
        Me.MnuMainKsiegi.Text = "&Księgi"
        '
        'MnuMainSrodkiTrwale
        '
        Me.MnuMainSrodkiTrwale.Index = 11
        Me.MnuMainSrodkiTrwale.Text = "Środki trwałe"
        '
        'MnuMainUstawienia
        '
        Me.MnuMainUstawienia.Index = 12
        Me.MnuMainUstawienia.Text = "&Ustawienia"
        '
        'MnuMainINet
        '
        Me.MnuMainINet.Index = 13
        Me.MnuMainINet.Text = "Internet"
        '
        'MnuMainNarzedzia
        '
        Me.MnuMainNarzedzia.Index = 14
        Me.MnuMainNarzedzia.Text = "&Narzędzia"
        '
        'MnuMainPomoc
        '
        Me.MnuMainPomoc.Index = 15
        Me.MnuMainPomoc.Text = "&Pomoc"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 16
        Me.MenuItem1.Text = ""
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 395)
        Me.StBar.Name = "StBar"
        Me.StBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StBarData, Me.StBarDatabase, Me.StBarUser, Me.StBarEmailTemplate})
        Me.StBar.ShowPanels = True
        Me.StBar.Size = New System.Drawing.Size(1585, 21)
        Me.StBar.TabIndex = 1
        Me.StBar.Tag = "STBAR"
        '
        'StBarData
        '
        Me.StBarData.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarData.Icon = CType(resources.GetObject("StBarData.Icon"), System.Drawing.Icon)
        Me.StBarData.Name = "StBarData"
        Me.StBarData.ToolTipText = "Kliknij aby zmienić datę w programie"
        Me.StBarData.Width = 31
        '
        'StBarDatabase
        '
        Me.StBarDatabase.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarDatabase.Icon = CType(resources.GetObject("StBarDatabase.Icon"), System.Drawing.Icon)
        Me.StBarDatabase.Name = "StBarDatabase"
        Me.StBarDatabase.Width = 31
        '
        'StBarUser
        '
        Me.StBarUser.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarUser.Icon = CType(resources.GetObject("StBarUser.Icon"), System.Drawing.Icon)
        Me.StBarUser.Name = "StBarUser"
        Me.StBarUser.ToolTipText = "Kliknij aby się zalogować"
        Me.StBarUser.Width = 31
        '
        'StBarEmailTemplate
        '
        Me.StBarEmailTemplate.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarEmailTemplate.Icon = CType(resources.GetObject("StBarEmailTemplate.Icon"), System.Drawing.Icon)
        Me.StBarEmailTemplate.Name = "StBarEmailTemplate"
        Me.StBarEmailTemplate.Text = "Brak działalności w tle"
        Me.StBarEmailTemplate.Width = 147
        '
        'ImgListStBar
        '
        Me.ImgListStBar.ImageStream = CType(resources.GetObject("ImgListStBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListStBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListStBar.Images.SetKeyName(0, "")
        '
        'ImgListMnu
        '
        Me.ImgListMnu.ImageStream = CType(resources.GetObject("ImgListMnu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListMnu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListMnu.Images.SetKeyName(0, "")
        Me.ImgListMnu.Images.SetKeyName(1, "")
        Me.ImgListMnu.Images.SetKeyName(2, "")
        Me.ImgListMnu.Images.SetKeyName(3, "")
        Me.ImgListMnu.Images.SetKeyName(4, "")
        Me.ImgListMnu.Images.SetKeyName(5, "")
        Me.ImgListMnu.Images.SetKeyName(6, "")
        Me.ImgListMnu.Images.SetKeyName(7, "")
        Me.ImgListMnu.Images.SetKeyName(8, "")
        Me.ImgListMnu.Images.SetKeyName(9, "")
        Me.ImgListMnu.Images.SetKeyName(10, "")
        Me.ImgListMnu.Images.SetKeyName(11, "")
        Me.ImgListMnu.Images.SetKeyName(12, "")
        Me.ImgListMnu.Images.SetKeyName(13, "")
        Me.ImgListMnu.Images.SetKeyName(14, "")
        Me.ImgListMnu.Images.SetKeyName(15, "")
        Me.ImgListMnu.Images.SetKeyName(16, "")
        Me.ImgListMnu.Images.SetKeyName(17, "")
        Me.ImgListMnu.Images.SetKeyName(18, "")
        Me.ImgListMnu.Images.SetKeyName(19, "")
        Me.ImgListMnu.Images.SetKeyName(20, "")
        Me.ImgListMnu.Images.SetKeyName(21, "")
        Me.ImgListMnu.Images.SetKeyName(22, "")
        Me.ImgListMnu.Images.SetKeyName(23, "")
        Me.ImgListMnu.Images.SetKeyName(24, "")
        Me.ImgListMnu.Images.SetKeyName(25, "")
        Me.ImgListMnu.Images.SetKeyName(26, "")
        Me.ImgListMnu.Images.SetKeyName(27, "")
        Me.ImgListMnu.Images.SetKeyName(28, "")
        Me.ImgListMnu.Images.SetKeyName(29, "")
        Me.ImgListMnu.Images.SetKeyName(30, "")
        Me.ImgListMnu.Images.SetKeyName(31, "")
        Me.ImgListMnu.Images.SetKeyName(32, "")
        Me.ImgListMnu.Images.SetKeyName(33, "")
        Me.ImgListMnu.Images.SetKeyName(34, "")
        Me.ImgListMnu.Images.SetKeyName(35, "")
        Me.ImgListMnu.Images.SetKeyName(36, "")
        Me.ImgListMnu.Images.SetKeyName(37, "")
        Me.ImgListMnu.Images.SetKeyName(38, "CLIP07.ICO")
        Me.ImgListMnu.Images.SetKeyName(39, "Find.ico")
        Me.ImgListMnu.Images.SetKeyName(40, "Restore.ico")
        Me.ImgListMnu.Images.SetKeyName(41, "SendMail.ico")
        Me.ImgListMnu.Images.SetKeyName(42, "SqlView.ico")
        '
        'DlgBackupFolders
        '
        Me.DlgBackupFolders.Description = "Wybór katalogu"
        Me.DlgBackupFolders.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1585, 47)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.Faces
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(68, 44)
        Me.ToolStripButton1.Text = "Słowniki"
        Me.ToolStripButton1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtTest
        '
        Me.BtTest.Location = New System.Drawing.Point(318, 67)
        Me.BtTest.Name = "BtTest"
        Me.BtTest.Size = New System.Drawing.Size(63, 20)
        Me.BtTest.TabIndex = 9
        Me.BtTest.Text = "Test"
        Me.BtTest.UseVisualStyleBackColor = True
        '
        'CtxMnuPomoc
        '
        Me.CtxMnuPomoc.ImageList = Me.ImgListMnu
        Me.CtxMnuPomoc.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuPomocPomoc, Me.CtxMnuPomocEmail, Me.CtxMnuPomocTel, Me.CtxMnuPomocSep01, Me.CtxMnuPomocLicencja, Me.CtxMnuPomocOProgramie})
        '
        'CtxMnuPomocPomoc
        '
        Me.CtxMnuPomocPomoc.ImageIndex = 6
        Me.CtxMnuPomocPomoc.Index = 0
        Me.CtxMnuPomocPomoc.OwnerDraw = True
        Me.CtxMnuPomocPomoc.Tag = "HELP"
        Me.CtxMnuPomocPomoc.Text = "Pomoc"
        '
        'CtxMnuPomocEmail
        '
        Me.CtxMnuPomocEmail.ImageIndex = 3
        Me.CtxMnuPomocEmail.Index = 1
        Me.CtxMnuPomocEmail.OwnerDraw = True
        Me.CtxMnuPomocEmail.Tag = "HELPEMAIL"
        Me.CtxMnuPomocEmail.Text = "Pomoc e-mail"
        '
        'CtxMnuPomocTel
        '
        Me.CtxMnuPomocTel.ImageIndex = 7
        Me.CtxMnuPomocTel.Index = 2
        Me.CtxMnuPomocTel.OwnerDraw = True
        Me.CtxMnuPomocTel.Tag = "HELPPHONE"
        Me.CtxMnuPomocTel.Text = "Pomoc telefoniczna"
        '
        'CtxMnuPomocSep01
        '
        Me.CtxMnuPomocSep01.Index = 3
        Me.CtxMnuPomocSep01.Tag = ""
        Me.CtxMnuPomocSep01.Text = "-"
        '
        'CtxMnuPomocLicencja
        '
        Me.CtxMnuPomocLicencja.ImageIndex = 4
        Me.CtxMnuPomocLicencja.Index = 4
        Me.CtxMnuPomocLicencja.OwnerDraw = True
        Me.CtxMnuPomocLicencja.Tag = "LICENSE"
        Me.CtxMnuPomocLicencja.Text = "Licencja"
        '
        'CtxMnuPomocOProgramie
        '
        Me.CtxMnuPomocOProgramie.ImageIndex = 8
        Me.CtxMnuPomocOProgramie.Index = 5
        Me.CtxMnuPomocOProgramie.OwnerDraw = True
        Me.CtxMnuPomocOProgramie.Tag = "ABOUT"
        Me.CtxMnuPomocOProgramie.Text = "O programie ..."
        '
        'CtxMnuUstawienia
        '
        Me.CtxMnuUstawienia.ImageList = Me.ImgListMnu
        Me.CtxMnuUstawienia.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuUstawieniaLicenseOwner, Me.CtxMnuUstawieniaEwidencje, Me.CtxMnuUstawieniaDokZewnCfg, Me.CtxMnuUstawieniaCfgBackup, Me.CtxMnuUstawieniaOkresy, Me.CtxMnuUstawieniaUsers, Me.CtxMnuUstawieniaFolderyPrzesylekEmail, Me.CtxMnuUstawieniaGlobalConfig, Me.CtxMnuUstawieniaRegister, Me.CtxMnuUstawieniaPVRegister})
        '
        'CtxMnuUstawieniaLicenseOwner
        '
        Me.CtxMnuUstawieniaLicenseOwner.ImageIndex = 4
        Me.CtxMnuUstawieniaLicenseOwner.Index = 0
        Me.CtxMnuUstawieniaLicenseOwner.OwnerDraw = True
        Me.CtxMnuUstawieniaLicenseOwner.Tag = "USTAWIENIALICENSEOWNER"
        Me.CtxMnuUstawieniaLicenseOwner.Text = "Właściciel licencji"
        '
        'CtxMnuUstawieniaEwidencje
        '
        Me.CtxMnuUstawieniaEwidencje.ImageIndex = 9
        Me.CtxMnuUstawieniaEwidencje.Index = 1
        Me.CtxMnuUstawieniaEwidencje.OwnerDraw = True
        Me.CtxMnuUstawieniaEwidencje.Tag = "USTAWIENIAEWIDENCJE"
        Me.CtxMnuUstawieniaEwidencje.Text = "Ewidencje"
        '
        'CtxMnuUstawieniaDokZewnCfg
        '
        Me.CtxMnuUstawieniaDokZewnCfg.ImageIndex = 38
        Me.CtxMnuUstawieniaDokZewnCfg.Index = 2
        Me.CtxMnuUstawieniaDokZewnCfg.OwnerDraw = True
        Me.CtxMnuUstawieniaDokZewnCfg.Tag = "DOKZEWNCFG"
        Me.CtxMnuUstawieniaDokZewnCfg.Text = "System dokumentów połączonych"
        '
        'CtxMnuUstawieniaCfgBackup
        '
        Me.CtxMnuUstawieniaCfgBackup.ImageIndex = 33
        Me.CtxMnuUstawieniaCfgBackup.Index = 3
        Me.CtxMnuUstawieniaCfgBackup.OwnerDraw = True
        Me.CtxMnuUstawieniaCfgBackup.Tag = "CFGBACKUP"
        Me.CtxMnuUstawieniaCfgBackup.Text = "Wykonaj kopię konfiguracji"
        '
        'CtxMnuUstawieniaOkresy
        '
        Me.CtxMnuUstawieniaOkresy.ImageIndex = 15
        Me.CtxMnuUstawieniaOkresy.Index = 4
        Me.CtxMnuUstawieniaOkresy.OwnerDraw = True
        Me.CtxMnuUstawieniaOkresy.Tag = "OKRESY"
        Me.CtxMnuUstawieniaOkresy.Text = "Otwórz / zamknij okres księgowy"
        '
        'CtxMnuUstawieniaUsers
        '
        Me.CtxMnuUstawieniaUsers.ImageIndex = 19
        Me.CtxMnuUstawieniaUsers.Index = 5
        Me.CtxMnuUstawieniaUsers.OwnerDraw = True
        Me.CtxMnuUstawieniaUsers.Tag = "USERS"
        Me.CtxMnuUstawieniaUsers.Text = "Użytkownicy i uprawnienia"
        '
        'CtxMnuUstawieniaFolderyPrzesylekEmail
        '
        Me.CtxMnuUstawieniaFolderyPrzesylekEmail.ImageIndex = 41
        Me.CtxMnuUstawieniaFolderyPrzesylekEmail.Index = 6
        Me.CtxMnuUstawieniaFolderyPrzesylekEmail.OwnerDraw = True
        Me.CtxMnuUstawieniaFolderyPrzesylekEmail.Tag = "FOLDERYPRZESYLEKEMAIL"
        Me.CtxMnuUstawieniaFolderyPrzesylekEmail.Text = "Foldery przesyłek e-mail"
        '
        'CtxMnuUstawieniaGlobalConfig
        '
        Me.CtxMnuUstawieniaGlobalConfig.ImageIndex = 22
        Me.CtxMnuUstawieniaGlobalConfig.Index = 7
        Me.CtxMnuUstawieniaGlobalConfig.OwnerDraw = True
        Me.CtxMnuUstawieniaGlobalConfig.Tag = "GLOBALCONFIG"
        Me.CtxMnuUstawieniaGlobalConfig.Text = "Konfiguracja programu"
        '
        'CtxMnuUstawieniaRegister
        '
        Me.CtxMnuUstawieniaRegister.ImageIndex = 36
        Me.CtxMnuUstawieniaRegister.Index = 8
        Me.CtxMnuUstawieniaRegister.OwnerDraw = True
        Me.CtxMnuUstawieniaRegister.Tag = "REGISTER"
        Me.CtxMnuUstawieniaRegister.Text = "Zarejestruj program"
        '
        'CtxMnuUstawieniaPVRegister
        '
        Me.CtxMnuUstawieniaPVRegister.Index = 9
        Me.CtxMnuUstawieniaPVRegister.Tag = "PVREGISTER"
        Me.CtxMnuUstawieniaPVRegister.Text = "Rejestracja AlreTra"
        '
        'CtxMnuProgram
        '
        Me.CtxMnuProgram.ImageList = Me.ImgListMnu
        Me.CtxMnuProgram.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuProgramLogin, Me.CtxMnuProgramLogout, Me.CtxMnuProgramSep01, Me.CtxMnuProgramBackup, Me.CtxMnuProgramBackupAll, Me.CtxMnuProgramBackupAllDB, Me.CtxMnuProgramChkDbVersion, Me.CtxMnuProgramRestore, Me.CtxMnuProgramRestoreAll, Me.CtxMnuProgramSep02, Me.CtxMnuProgramExit, Me.CtxMnuProgramPvRegister})
        '
        'CtxMnuProgramLogin
        '
        Me.CtxMnuProgramLogin.ImageIndex = 0
        Me.CtxMnuProgramLogin.Index = 0
        Me.CtxMnuProgramLogin.OwnerDraw = True
        Me.CtxMnuProgramLogin.Tag = "LOGIN"
        Me.CtxMnuProgramLogin.Text = "Otwórz ewidencję"
        '
        'CtxMnuProgramLogout
        '
        Me.CtxMnuProgramLogout.ImageIndex = 1
        Me.CtxMnuProgramLogout.Index = 1
        Me.CtxMnuProgramLogout.OwnerDraw = True
        Me.CtxMnuProgramLogout.Tag = "LOGOUT"
        Me.CtxMnuProgramLogout.Text = "Zamknij / Zmień ewidencję"
        '
        'CtxMnuProgramSep01
        '
        Me.CtxMnuProgramSep01.Index = 2
        Me.CtxMnuProgramSep01.Tag = ""
        Me.CtxMnuProgramSep01.Text = "-"
        '
        'CtxMnuProgramBackup
        '
        Me.CtxMnuProgramBackup.ImageIndex = 33
        Me.CtxMnuProgramBackup.Index = 3
        Me.CtxMnuProgramBackup.OwnerDraw = True
        Me.CtxMnuProgramBackup.Tag = "BACKUP"
        Me.CtxMnuProgramBackup.Text = "Kopia danych bieżącego roku"
        '
        'CtxMnuProgramBackupAll
        '
        Me.CtxMnuProgramBackupAll.ImageIndex = 33
        Me.CtxMnuProgramBackupAll.Index = 4
        Me.CtxMnuProgramBackupAll.OwnerDraw = True
        Me.CtxMnuProgramBackupAll.Tag = "FULLBACKUP"
        Me.CtxMnuProgramBackupAll.Text = "Kopia danych bieżącego roku wszystkich ewidencji"
        '
        'CtxMnuProgramBackupAllDB
        '
        Me.CtxMnuProgramBackupAllDB.ImageIndex = 33
        Me.CtxMnuProgramBackupAllDB.Index = 5
        Me.CtxMnuProgramBackupAllDB.OwnerDraw = True
        Me.CtxMnuProgramBackupAllDB.Tag = "BACKUPALLDB"
        Me.CtxMnuProgramBackupAllDB.Text = "Kopia danych wszystkich baz danych 'PV'"
        '
        'CtxMnuProgramChkDbVersion
        '
        Me.CtxMnuProgramChkDbVersion.ImageIndex = 40
        Me.CtxMnuProgramChkDbVersion.Index = 6
        Me.CtxMnuProgramChkDbVersion.OwnerDraw = True
        Me.CtxMnuProgramChkDbVersion.Tag = "CHKDBVERSION"
        Me.CtxMnuProgramChkDbVersion.Text = "Sprawdź struktury baz danych"
        '
        'CtxMnuProgramRestore
        '
        Me.CtxMnuProgramRestore.ImageIndex = 34
        Me.CtxMnuProgramRestore.Index = 7
        Me.CtxMnuProgramRestore.OwnerDraw = True
        Me.CtxMnuProgramRestore.Tag = "RESTORE"
        Me.CtxMnuProgramRestore.Text = "Odtwórz dane z kopii"
        '
        'CtxMnuProgramRestoreAll
        '
        Me.CtxMnuProgramRestoreAll.ImageIndex = 34
        Me.CtxMnuProgramRestoreAll.Index = 8
        Me.CtxMnuProgramRestoreAll.OwnerDraw = True
        Me.CtxMnuProgramRestoreAll.Tag = "RESTOREALL"
        Me.CtxMnuProgramRestoreAll.Text = "Odtwórz wszystkie kopie z katalogu na dysku !"
        '
        'CtxMnuProgramSep02
        '
        Me.CtxMnuProgramSep02.Index = 9
        Me.CtxMnuProgramSep02.Tag = ""
        Me.CtxMnuProgramSep02.Text = "-"
        '
        'CtxMnuProgramExit
        '
        Me.CtxMnuProgramExit.ImageIndex = 10
        Me.CtxMnuProgramExit.Index = 10
        Me.CtxMnuProgramExit.OwnerDraw = True
        Me.CtxMnuProgramExit.Tag = "EXIT"
        Me.CtxMnuProgramExit.Text = "Zamknij program"
        '
        'CtxMnuProgramPvRegister
        '
        Me.CtxMnuProgramPvRegister.Index = 11
        Me.CtxMnuProgramPvRegister.Tag = "PVREGISTER"
        Me.CtxMnuProgramPvRegister.Text = "AlreTra - rejestracja"
        '
        'CtxMnuKartoteki
        '
        Me.CtxMnuKartoteki.ImageList = Me.ImgListMnu
        Me.CtxMnuKartoteki.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuKartotekiPlanKont, Me.CtxMnuKartotekiSep01, Me.CtxMnuKartotekiRejestryDokumentow, Me.CtxMnuKartotekiRejestryVat, Me.CtxMnuKartotekiSep02, Me.CtxMnuKartotekiStawkiVat, Me.CtxMnuKartotekiTypyVat, Me.CtxMnuKartotekiSep03, Me.CtxMnuKartotekiRodzajeOdsetek, Me.CtxMnuKartotekiRachunkiBankowe, Me.CtxMnuKartotekiSlowniki, Me.CtxMnuKartotekiKraje, Me.CtxMnuKartotekiTeksty})
        '
        'CtxMnuKartotekiPlanKont
        '
        Me.CtxMnuKartotekiPlanKont.ImageIndex = 13
        Me.CtxMnuKartotekiPlanKont.Index = 0
        Me.CtxMnuKartotekiPlanKont.OwnerDraw = True
        Me.CtxMnuKartotekiPlanKont.Tag = "PLANKONT"
        Me.CtxMnuKartotekiPlanKont.Text = "Plan kont"
        '
        'CtxMnuKartotekiSep01
        '
        Me.CtxMnuKartotekiSep01.Index = 1
        Me.CtxMnuKartotekiSep01.Tag = ""
        Me.CtxMnuKartotekiSep01.Text = "-"
        '
        'CtxMnuKartotekiRejestryDokumentow
        '
        Me.CtxMnuKartotekiRejestryDokumentow.ImageIndex = 16
        Me.CtxMnuKartotekiRejestryDokumentow.Index = 2
        Me.CtxMnuKartotekiRejestryDokumentow.OwnerDraw = True
        Me.CtxMnuKartotekiRejestryDokumentow.Tag = "REJESTRYDOKUMENTOW"
        Me.CtxMnuKartotekiRejestryDokumentow.Text = "Rejestry dokumentów księgowych (dzienniki)"
        '
        'CtxMnuKartotekiRejestryVat
        '
        Me.CtxMnuKartotekiRejestryVat.ImageIndex = 17
        Me.CtxMnuKartotekiRejestryVat.Index = 3
        Me.CtxMnuKartotekiRejestryVat.OwnerDraw = True
        Me.CtxMnuKartotekiRejestryVat.Tag = "REJESTRYVAT"
        Me.CtxMnuKartotekiRejestryVat.Text = "Rejestry vat"
        '
        'CtxMnuKartotekiSep02
        '
        Me.CtxMnuKartotekiSep02.Index = 4
        Me.CtxMnuKartotekiSep02.Tag = ""
        Me.CtxMnuKartotekiSep02.Text = "-"
        '
        'CtxMnuKartotekiStawkiVat
        '
        Me.CtxMnuKartotekiStawkiVat.ImageIndex = 17
        Me.CtxMnuKartotekiStawkiVat.Index = 5
        Me.CtxMnuKartotekiStawkiVat.OwnerDraw = True
        Me.CtxMnuKartotekiStawkiVat.Tag = "STAWKIVAT"
        Me.CtxMnuKartotekiStawkiVat.Text = "Stawki podatku vat"
        '
        'CtxMnuKartotekiTypyVat
        '
        Me.CtxMnuKartotekiTypyVat.ImageIndex = 17
        Me.CtxMnuKartotekiTypyVat.Index = 6
        Me.CtxMnuKartotekiTypyVat.OwnerDraw = True
        Me.CtxMnuKartotekiTypyVat.Tag = "TYPYVAT"
        Me.CtxMnuKartotekiTypyVat.Text = "Typy podatku vat"
        '
        'CtxMnuKartotekiSep03
        '
        Me.CtxMnuKartotekiSep03.Index = 7
        Me.CtxMnuKartotekiSep03.Tag = ""
        Me.CtxMnuKartotekiSep03.Text = "-"
        '
        'CtxMnuKartotekiRodzajeOdsetek
        '
        Me.CtxMnuKartotekiRodzajeOdsetek.ImageIndex = 21
        Me.CtxMnuKartotekiRodzajeOdsetek.Index = 8
        Me.CtxMnuKartotekiRodzajeOdsetek.OwnerDraw = True
        Me.CtxMnuKartotekiRodzajeOdsetek.Tag = "RODZAJEODSETEK"
        Me.CtxMnuKartotekiRodzajeOdsetek.Text = "Rodzaje odsetek"
        '
        'CtxMnuKartotekiRachunkiBankowe
        '
        Me.CtxMnuKartotekiRachunkiBankowe.ImageIndex = 24
        Me.CtxMnuKartotekiRachunkiBankowe.Index = 9
        Me.CtxMnuKartotekiRachunkiBankowe.OwnerDraw = True
        Me.CtxMnuKartotekiRachunkiBankowe.Tag = "RACHUNKIBANKOWE"
        Me.CtxMnuKartotekiRachunkiBankowe.Text = "Rachunki bankowe"
        '
        'CtxMnuKartotekiSlowniki
        '
        Me.CtxMnuKartotekiSlowniki.ImageIndex = 12
        Me.CtxMnuKartotekiSlowniki.Index = 10
        Me.CtxMnuKartotekiSlowniki.OwnerDraw = True
        Me.CtxMnuKartotekiSlowniki.Tag = "SLOWNIKI"
        Me.CtxMnuKartotekiSlowniki.Text = "Słowniki"
        '
        'CtxMnuKartotekiKraje
        '
        Me.CtxMnuKartotekiKraje.ImageIndex = 14
        Me.CtxMnuKartotekiKraje.Index = 11
        Me.CtxMnuKartotekiKraje.OwnerDraw = True
        Me.CtxMnuKartotekiKraje.Tag = "KRAJE"
        Me.CtxMnuKartotekiKraje.Text = "Kraje"
        '
        'CtxMnuKartotekiTeksty
        '
        Me.CtxMnuKartotekiTeksty.ImageIndex = 30
        Me.CtxMnuKartotekiTeksty.Index = 12
        Me.CtxMnuKartotekiTeksty.OwnerDraw = True
        Me.CtxMnuKartotekiTeksty.Tag = "TEKSTY"
        Me.CtxMnuKartotekiTeksty.Text = "Treści pism"
        '
        'CtxMnuKsiegi
        '
        Me.CtxMnuKsiegi.ImageList = Me.ImgListMnu
        Me.CtxMnuKsiegi.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuKsiegiDokumenty, Me.CtxMnuKsiegiDokumentyVat, Me.CtxMnuKsiegiSep01, Me.CtxMnuKsiegiKartKonta, Me.CtxMnuKsiegiObrotySalda, Me.CtxMnuKsiegiRozrachunki, Me.CtxMnuKsiegiDziennik, Me.CtxMnuKsiegiMnuKsef, Me.CtxMnuKsiegiSep02, Me.CtxMnuKsiegiRaporty, Me.CtxMnuKsiegiObrotyCechZapisow, Me.CtxMnuKsiegiKalkulatorOdsetek, Me.CtxMnuKsiegiJpk1, Me.CtxMnuKsiegiSprKrs, Me.CtxMnuKsiegiSep03, Me.CtxMnuKsiegiGlobalImport, Me.CtxMnuKsiegiSep04, Me.CtxMnuKsiegiBo, Me.CtxMnuKsiegiSep05, Me.CtxMnuKsiegiDefiniowanie})
        '
        'CtxMnuKsiegiDokumenty
        '
        Me.CtxMnuKsiegiDokumenty.ImageIndex = 18
        Me.CtxMnuKsiegiDokumenty.Index = 0
        Me.CtxMnuKsiegiDokumenty.OwnerDraw = True
        Me.CtxMnuKsiegiDokumenty.Tag = "DOKUMENTY"
        Me.CtxMnuKsiegiDokumenty.Text = "Dokumenty księgowe"
        '
        'CtxMnuKsiegiDokumentyVat
        '
        Me.CtxMnuKsiegiDokumentyVat.ImageIndex = 26
        Me.CtxMnuKsiegiDokumentyVat.Index = 1
        Me.CtxMnuKsiegiDokumentyVat.OwnerDraw = True
        Me.CtxMnuKsiegiDokumentyVat.Tag = "DOKUMENTYVAT"
        Me.CtxMnuKsiegiDokumentyVat.Text = "Dokumenty vat"
        '
        'CtxMnuKsiegiSep01
        '
        Me.CtxMnuKsiegiSep01.Index = 2
        Me.CtxMnuKsiegiSep01.Tag = ""
        Me.CtxMnuKsiegiSep01.Text = "-"
        '
        'CtxMnuKsiegiKartKonta
        '
        Me.CtxMnuKsiegiKartKonta.ImageIndex = 23
        Me.CtxMnuKsiegiKartKonta.Index = 3
        Me.CtxMnuKsiegiKartKonta.OwnerDraw = True
        Me.CtxMnuKsiegiKartKonta.Tag = "KARTOTEKAKONTA"
        Me.CtxMnuKsiegiKartKonta.Text = "Kartoteka konta"
        '
        'CtxMnuKsiegiObrotySalda
        '
        Me.CtxMnuKsiegiObrotySalda.ImageIndex = 24
        Me.CtxMnuKsiegiObrotySalda.Index = 4
        Me.CtxMnuKsiegiObrotySalda.OwnerDraw = True
        Me.CtxMnuKsiegiObrotySalda.Tag = "OBROTYSALDA"
        Me.CtxMnuKsiegiObrotySalda.Text = "Obroty i salda kont"
        '
        'CtxMnuKsiegiRozrachunki
        '
        Me.CtxMnuKsiegiRozrachunki.ImageIndex = 32
        Me.CtxMnuKsiegiRozrachunki.Index = 5
        Me.CtxMnuKsiegiRozrachunki.OwnerDraw = True
        Me.CtxMnuKsiegiRozrachunki.Tag = "ROZRACHUNKIKS"
        Me.CtxMnuKsiegiRozrachunki.Text = "Rozrachunki"
        '
        'CtxMnuKsiegiDziennik
        '
        Me.CtxMnuKsiegiDziennik.ImageIndex = 25
        Me.CtxMnuKsiegiDziennik.Index = 6
        Me.CtxMnuKsiegiDziennik.OwnerDraw = True
        Me.CtxMnuKsiegiDziennik.Tag = "DZIENNIK"
        Me.CtxMnuKsiegiDziennik.Text = "Dzienniki ..."
        '
        'CtxMnuKsiegiMnuKsef
        '
        Me.CtxMnuKsiegiMnuKsef.ImageIndex = 9
        Me.CtxMnuKsiegiMnuKsef.Index = 7
        Me.CtxMnuKsiegiMnuKsef.OwnerDraw = True
        Me.CtxMnuKsiegiMnuKsef.Tag = ""
        Me.CtxMnuKsiegiMnuKsef.Text = "Dokumenty Ksef"
        '
        'CtxMnuKsiegiSep02
        '
        Me.CtxMnuKsiegiSep02.Index = 8
        Me.CtxMnuKsiegiSep02.Tag = ""
        Me.CtxMnuKsiegiSep02.Text = "-"
        '
        'CtxMnuKsiegiRaporty
        '
        Me.CtxMnuKsiegiRaporty.ImageIndex = 37
        Me.CtxMnuKsiegiRaporty.Index = 9
        Me.CtxMnuKsiegiRaporty.OwnerDraw = True
        Me.CtxMnuKsiegiRaporty.Tag = "RAPORTYKS"
        Me.CtxMnuKsiegiRaporty.Text = "Raporty księgowe / sprawozdania"
        '
        'CtxMnuKsiegiObrotyCechZapisow
        '
        Me.CtxMnuKsiegiObrotyCechZapisow.ImageIndex = 35
        Me.CtxMnuKsiegiObrotyCechZapisow.Index = 10
        Me.CtxMnuKsiegiObrotyCechZapisow.OwnerDraw = True
        Me.CtxMnuKsiegiObrotyCechZapisow.Tag = "OBROTYCECHZAPISOW"
        Me.CtxMnuKsiegiObrotyCechZapisow.Text = "Obroty i salda cech zapisów"
        '
        'CtxMnuKsiegiKalkulatorOdsetek
        '
        Me.CtxMnuKsiegiKalkulatorOdsetek.ImageIndex = 21
        Me.CtxMnuKsiegiKalkulatorOdsetek.Index = 11
        Me.CtxMnuKsiegiKalkulatorOdsetek.OwnerDraw = True
        Me.CtxMnuKsiegiKalkulatorOdsetek.Tag = "KALKULATORODSETEK"
        Me.CtxMnuKsiegiKalkulatorOdsetek.Text = "Kalkulator odsetek"
        '
        'CtxMnuKsiegiJpk1
        '
        Me.CtxMnuKsiegiJpk1.ImageIndex = 38
        Me.CtxMnuKsiegiJpk1.Index = 12
        Me.CtxMnuKsiegiJpk1.OwnerDraw = True
        Me.CtxMnuKsiegiJpk1.Tag = "JPK_1_0"
        Me.CtxMnuKsiegiJpk1.Text = "JPK"
        '
        'CtxMnuKsiegiSprKrs
        '
        Me.CtxMnuKsiegiSprKrs.ImageIndex = 30
        Me.CtxMnuKsiegiSprKrs.Index = 13
        Me.CtxMnuKsiegiSprKrs.OwnerDraw = True
        Me.CtxMnuKsiegiSprKrs.Tag = "SPRKRS"
        Me.CtxMnuKsiegiSprKrs.Text = "Sprawozdania KRS 2024"
        '
        'CtxMnuKsiegiSep03
        '
        Me.CtxMnuKsiegiSep03.Index = 14
        Me.CtxMnuKsiegiSep03.Tag = ""
        Me.CtxMnuKsiegiSep03.Text = "-"
        '
        'CtxMnuKsiegiGlobalImport
        '
        Me.CtxMnuKsiegiGlobalImport.ImageIndex = 34
        Me.CtxMnuKsiegiGlobalImport.Index = 15
        Me.CtxMnuKsiegiGlobalImport.OwnerDraw = True
        Me.CtxMnuKsiegiGlobalImport.Tag = "GLOBALIMPORT"
        Me.CtxMnuKsiegiGlobalImport.Text = "Import dokumentów księgowych"
        '
        'CtxMnuKsiegiSep04
        '
        Me.CtxMnuKsiegiSep04.Index = 16
        Me.CtxMnuKsiegiSep04.Tag = ""
        Me.CtxMnuKsiegiSep04.Text = "-"
        '
        'CtxMnuKsiegiBo
        '
        Me.CtxMnuKsiegiBo.ImageIndex = 20
        Me.CtxMnuKsiegiBo.Index = 17
        Me.CtxMnuKsiegiBo.OwnerDraw = True
        Me.CtxMnuKsiegiBo.Tag = "BO"
        Me.CtxMnuKsiegiBo.Text = "Bilans otwarcia"
        '
        'CtxMnuKsiegiSep05
        '
        Me.CtxMnuKsiegiSep05.Index = 18
        Me.CtxMnuKsiegiSep05.Tag = ""
        Me.CtxMnuKsiegiSep05.Text = "-"
        '
        'CtxMnuKsiegiDefiniowanie
        '
        Me.CtxMnuKsiegiDefiniowanie.ImageIndex = 28
        Me.CtxMnuKsiegiDefiniowanie.Index = 19
        Me.CtxMnuKsiegiDefiniowanie.OwnerDraw = True
        Me.CtxMnuKsiegiDefiniowanie.Tag = "KSIEGI_DEFINIOWANIE"
        Me.CtxMnuKsiegiDefiniowanie.Text = "Definiowanie"
        '
        'CtxMnuCzynsze
        '
        Me.CtxMnuCzynsze.ImageList = Me.ImgListMnu
        Me.CtxMnuCzynsze.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuCzynszeZasoby, Me.CtxMnuCzynszeDokumenty, Me.CtxMnuCzynszeRozrachunki, Me.CtxMnuCzynszeSep01, Me.CtxMnuCzynszeNaliczanie, Me.CtxMnuCzynszeSep02, Me.CtxMnuCzynszeRozliczenia, Me.CtxMnuCzynszeOdczyty, Me.CtxMnuCzynszesep03, Me.CtxMnuCzynszeGlosowania, Me.CtxMnuCzynszeSep04, Me.CtxMnuCzynszeDefiniowanie})
        '
        'CtxMnuCzynszeZasoby
        '
        Me.CtxMnuCzynszeZasoby.ImageIndex = 27
        Me.CtxMnuCzynszeZasoby.Index = 0
        Me.CtxMnuCzynszeZasoby.OwnerDraw = True
        Me.CtxMnuCzynszeZasoby.Tag = "ZASOBY"
        Me.CtxMnuCzynszeZasoby.Text = "Zasoby"
        '
        'CtxMnuCzynszeDokumenty
        '
        Me.CtxMnuCzynszeDokumenty.ImageIndex = 31
        Me.CtxMnuCzynszeDokumenty.Index = 1
        Me.CtxMnuCzynszeDokumenty.OwnerDraw = True
        Me.CtxMnuCzynszeDokumenty.Tag = "DOKUMENTYCZYNSZOWE"
        Me.CtxMnuCzynszeDokumenty.Text = "Dokumenty"
        '
        'CtxMnuCzynszeRozrachunki
        '
        Me.CtxMnuCzynszeRozrachunki.ImageIndex = 32
        Me.CtxMnuCzynszeRozrachunki.Index = 2
        Me.CtxMnuCzynszeRozrachunki.OwnerDraw = True
        Me.CtxMnuCzynszeRozrachunki.Tag = "CZYNSZE_ROZRACHUNKI"
        Me.CtxMnuCzynszeRozrachunki.Text = "Rozrachunki"
        '
        'CtxMnuCzynszeSep01
        '
        Me.CtxMnuCzynszeSep01.Index = 3
        Me.CtxMnuCzynszeSep01.Tag = ""
        Me.CtxMnuCzynszeSep01.Text = "-"
        '
        'CtxMnuCzynszeNaliczanie
        '
        Me.CtxMnuCzynszeNaliczanie.ImageIndex = 18
        Me.CtxMnuCzynszeNaliczanie.Index = 4
        Me.CtxMnuCzynszeNaliczanie.OwnerDraw = True
        Me.CtxMnuCzynszeNaliczanie.Tag = "NALICZANIE"
        Me.CtxMnuCzynszeNaliczanie.Text = "Generowanie dokumentów naliczeń"
        '
        'CtxMnuCzynszeSep02
        '
        Me.CtxMnuCzynszeSep02.Index = 5
        Me.CtxMnuCzynszeSep02.Tag = ""
        Me.CtxMnuCzynszeSep02.Text = "-"
        '
        'CtxMnuCzynszeRozliczenia
        '
        Me.CtxMnuCzynszeRozliczenia.ImageIndex = 35
        Me.CtxMnuCzynszeRozliczenia.Index = 6
        Me.CtxMnuCzynszeRozliczenia.OwnerDraw = True
        Me.CtxMnuCzynszeRozliczenia.Tag = "ROZLICZENIA"
        Me.CtxMnuCzynszeRozliczenia.Text = "Rozliczenia"
        '
        'CtxMnuCzynszeOdczyty
        '
        Me.CtxMnuCzynszeOdczyty.ImageIndex = 18
        Me.CtxMnuCzynszeOdczyty.Index = 7
        Me.CtxMnuCzynszeOdczyty.OwnerDraw = True
        Me.CtxMnuCzynszeOdczyty.Tag = "ODCZYTY"
        Me.CtxMnuCzynszeOdczyty.Text = "Notatnik odczytów"
        '
        'CtxMnuCzynszesep03
        '
        Me.CtxMnuCzynszesep03.Index = 8
        Me.CtxMnuCzynszesep03.Tag = ""
        Me.CtxMnuCzynszesep03.Text = "-"
        '
        'CtxMnuCzynszeGlosowania
        '
        Me.CtxMnuCzynszeGlosowania.ImageIndex = 24
        Me.CtxMnuCzynszeGlosowania.Index = 9
        Me.CtxMnuCzynszeGlosowania.OwnerDraw = True
        Me.CtxMnuCzynszeGlosowania.Tag = "GLOSOWANIA"
        Me.CtxMnuCzynszeGlosowania.Text = "Głosowania"
        '
        'CtxMnuCzynszeSep04
        '
        Me.CtxMnuCzynszeSep04.Index = 10
        Me.CtxMnuCzynszeSep04.Tag = ""
        Me.CtxMnuCzynszeSep04.Text = "-"
        '
        'CtxMnuCzynszeDefiniowanie
        '
        Me.CtxMnuCzynszeDefiniowanie.ImageIndex = 28
        Me.CtxMnuCzynszeDefiniowanie.Index = 11
        Me.CtxMnuCzynszeDefiniowanie.OwnerDraw = True
        Me.CtxMnuCzynszeDefiniowanie.Tag = "CZYNSZEDEF"
        Me.CtxMnuCzynszeDefiniowanie.Text = "Definiowanie"
        '
        'CtxMnuCzynszeDef
        '
        Me.CtxMnuCzynszeDef.ImageList = Me.ImgListMnu
        Me.CtxMnuCzynszeDef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuCzynszeDefOsiedla, Me.CtxMnuCzynszeDefNieruchomosci, Me.CtxMnuCzynszeDefBudynki, Me.CtxMnuCzynszeDefTypyLokali, Me.CtxMnuCzynszeDefTypyMiernikow, Me.CtxMnuCzynszeDefSep01, Me.CtxMnuCzynszeDefSposobyZaplaty, Me.CtxMnuCzynszeDefJm, Me.CtxMnuCzynszeDefZestawy, Me.CtxMnuCzynszeDefSkladniki, Me.CtxMnuCzynszeDefSep02, Me.CtxMnuCzynszeDefSlowniki, Me.CtxMnuCzynszeDefSep03, Me.CtxMnuCzynszeDefTypyNaliczen, Me.CtxMnuCzynszeDefTresciPism, Me.CtxMnuCzynszeDefSep04, Me.CtxMnuCzynszeDefTypyRozliczen, Me.CtxMnuCzynszeDefRaportyRozliczen})
        '
        'CtxMnuCzynszeDefOsiedla
        '
        Me.CtxMnuCzynszeDefOsiedla.Index = 0
        Me.CtxMnuCzynszeDefOsiedla.Tag = "OSIEDLA"
        Me.CtxMnuCzynszeDefOsiedla.Text = "Osiedla"
        '
        'CtxMnuCzynszeDefNieruchomosci
        '
        Me.CtxMnuCzynszeDefNieruchomosci.Index = 1
        Me.CtxMnuCzynszeDefNieruchomosci.Tag = "NIERUCHOMOSCI"
        Me.CtxMnuCzynszeDefNieruchomosci.Text = "Nieruchomości"
        '
        'CtxMnuCzynszeDefBudynki
        '
        Me.CtxMnuCzynszeDefBudynki.Index = 2
        Me.CtxMnuCzynszeDefBudynki.Tag = "BUDYNKI"
        Me.CtxMnuCzynszeDefBudynki.Text = "Budynki"
        '
        'CtxMnuCzynszeDefTypyLokali
        '
        Me.CtxMnuCzynszeDefTypyLokali.Index = 3
        Me.CtxMnuCzynszeDefTypyLokali.Tag = "TYPYLOKALI"
        Me.CtxMnuCzynszeDefTypyLokali.Text = "Rodzaje lokali"
        '
        'CtxMnuCzynszeDefTypyMiernikow
        '
        Me.CtxMnuCzynszeDefTypyMiernikow.Index = 4
        Me.CtxMnuCzynszeDefTypyMiernikow.Tag = "TYPYMIERNIKOW"
        Me.CtxMnuCzynszeDefTypyMiernikow.Text = "Rodzaje mierników"
        '
        'CtxMnuCzynszeDefSep01
        '
        Me.CtxMnuCzynszeDefSep01.Index = 5
        Me.CtxMnuCzynszeDefSep01.Tag = ""
        Me.CtxMnuCzynszeDefSep01.Text = "-"
        '
        'CtxMnuCzynszeDefSposobyZaplaty
        '
        Me.CtxMnuCzynszeDefSposobyZaplaty.ImageIndex = 32
        Me.CtxMnuCzynszeDefSposobyZaplaty.Index = 6
        Me.CtxMnuCzynszeDefSposobyZaplaty.OwnerDraw = True
        Me.CtxMnuCzynszeDefSposobyZaplaty.Tag = "SPOSOBYZAPLATY"
        Me.CtxMnuCzynszeDefSposobyZaplaty.Text = "Sposoby zapłaty"
        '
        'CtxMnuCzynszeDefJm
        '
        Me.CtxMnuCzynszeDefJm.ImageIndex = 17
        Me.CtxMnuCzynszeDefJm.Index = 7
        Me.CtxMnuCzynszeDefJm.OwnerDraw = True
        Me.CtxMnuCzynszeDefJm.Tag = "JEDNOSTKIMIAR"
        Me.CtxMnuCzynszeDefJm.Text = "Jednostki miar"
        '
        'CtxMnuCzynszeDefZestawy
        '
        Me.CtxMnuCzynszeDefZestawy.ImageIndex = 17
        Me.CtxMnuCzynszeDefZestawy.Index = 8
        Me.CtxMnuCzynszeDefZestawy.OwnerDraw = True
        Me.CtxMnuCzynszeDefZestawy.Tag = "ZESTAWYSKLADNIKOW"
        Me.CtxMnuCzynszeDefZestawy.Text = "Zestawy składników opłat"
        '
        'CtxMnuCzynszeDefSkladniki
        '
        Me.CtxMnuCzynszeDefSkladniki.ImageIndex = 17
        Me.CtxMnuCzynszeDefSkladniki.Index = 9
        Me.CtxMnuCzynszeDefSkladniki.OwnerDraw = True
        Me.CtxMnuCzynszeDefSkladniki.Tag = "SKLADNIKI"
        Me.CtxMnuCzynszeDefSkladniki.Text = "Składniki opłat"
        '
        'CtxMnuCzynszeDefSep02
        '
        Me.CtxMnuCzynszeDefSep02.Index = 10
        Me.CtxMnuCzynszeDefSep02.Tag = ""
        Me.CtxMnuCzynszeDefSep02.Text = "-"
        '
        'CtxMnuCzynszeDefSlowniki
        '
        Me.CtxMnuCzynszeDefSlowniki.ImageIndex = 19
        Me.CtxMnuCzynszeDefSlowniki.Index = 11
        Me.CtxMnuCzynszeDefSlowniki.OwnerDraw = True
        Me.CtxMnuCzynszeDefSlowniki.Tag = "SLOWNIKI_CZ"
        Me.CtxMnuCzynszeDefSlowniki.Text = "Słowniki (właściciele, najemcy, ...)"
        '
        'CtxMnuCzynszeDefSep03
        '
        Me.CtxMnuCzynszeDefSep03.Index = 12
        Me.CtxMnuCzynszeDefSep03.Tag = ""
        Me.CtxMnuCzynszeDefSep03.Text = "-"
        '
        'CtxMnuCzynszeDefTypyNaliczen
        '
        Me.CtxMnuCzynszeDefTypyNaliczen.ImageIndex = 18
        Me.CtxMnuCzynszeDefTypyNaliczen.Index = 13
        Me.CtxMnuCzynszeDefTypyNaliczen.OwnerDraw = True
        Me.CtxMnuCzynszeDefTypyNaliczen.Tag = "TYPYNALICZEN"
        Me.CtxMnuCzynszeDefTypyNaliczen.Text = "Rodzaje dokumentów czynszowych"
        '
        'CtxMnuCzynszeDefTresciPism
        '
        Me.CtxMnuCzynszeDefTresciPism.ImageIndex = 30
        Me.CtxMnuCzynszeDefTresciPism.Index = 14
        Me.CtxMnuCzynszeDefTresciPism.OwnerDraw = True
        Me.CtxMnuCzynszeDefTresciPism.Tag = "TEKSTY_CZ"
        Me.CtxMnuCzynszeDefTresciPism.Text = "Treści pism"
        '
        'CtxMnuCzynszeDefSep04
        '
        Me.CtxMnuCzynszeDefSep04.Index = 15
        Me.CtxMnuCzynszeDefSep04.Tag = ""
        Me.CtxMnuCzynszeDefSep04.Text = "-"
        '
        'CtxMnuCzynszeDefTypyRozliczen
        '
        Me.CtxMnuCzynszeDefTypyRozliczen.ImageIndex = 35
        Me.CtxMnuCzynszeDefTypyRozliczen.Index = 16
        Me.CtxMnuCzynszeDefTypyRozliczen.OwnerDraw = True
        Me.CtxMnuCzynszeDefTypyRozliczen.Tag = "TYPYROZLICZEN"
        Me.CtxMnuCzynszeDefTypyRozliczen.Text = "Rodzaje rozliczeń"
        '
        'CtxMnuCzynszeDefRaportyRozliczen
        '
        Me.CtxMnuCzynszeDefRaportyRozliczen.ImageIndex = 24
        Me.CtxMnuCzynszeDefRaportyRozliczen.Index = 17
        Me.CtxMnuCzynszeDefRaportyRozliczen.OwnerDraw = True
        Me.CtxMnuCzynszeDefRaportyRozliczen.Tag = "RAPORTYROZLICZEN"
        Me.CtxMnuCzynszeDefRaportyRozliczen.Text = "Raporty dla rozliczeń"
        '
        'CtxMnuEwPoza
        '
        Me.CtxMnuEwPoza.ImageList = Me.ImgListMnu
        Me.CtxMnuEwPoza.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuEwPozaDokumenty, Me.CtxMnuEwPozaRozrach, Me.CtxMnuEwPozaSep01, Me.CtxMnuEwPozaKartotekaKonta, Me.CtxMnuEwPozaSaldaKont, Me.CtxMnuEwPozaSep02, Me.CtxMnuEwPozaDefiniowanie})
        '
        'CtxMnuEwPozaDokumenty
        '
        Me.CtxMnuEwPozaDokumenty.ImageIndex = 31
        Me.CtxMnuEwPozaDokumenty.Index = 0
        Me.CtxMnuEwPozaDokumenty.OwnerDraw = True
        Me.CtxMnuEwPozaDokumenty.Tag = "EWPOZADOKUMENTY"
        Me.CtxMnuEwPozaDokumenty.Text = "Dokumenty"
        '
        'CtxMnuEwPozaRozrach
        '
        Me.CtxMnuEwPozaRozrach.ImageIndex = 32
        Me.CtxMnuEwPozaRozrach.Index = 1
        Me.CtxMnuEwPozaRozrach.OwnerDraw = True
        Me.CtxMnuEwPozaRozrach.Tag = "ROZRACHUNKIPOZA"
        Me.CtxMnuEwPozaRozrach.Text = "Rozrachunki"
        '
        'CtxMnuEwPozaSep01
        '
        Me.CtxMnuEwPozaSep01.Index = 2
        Me.CtxMnuEwPozaSep01.Tag = ""
        Me.CtxMnuEwPozaSep01.Text = "-"
        '
        'CtxMnuEwPozaKartotekaKonta
        '
        Me.CtxMnuEwPozaKartotekaKonta.ImageIndex = 23
        Me.CtxMnuEwPozaKartotekaKonta.Index = 3
        Me.CtxMnuEwPozaKartotekaKonta.OwnerDraw = True
        Me.CtxMnuEwPozaKartotekaKonta.Tag = "KARTOTEKAKONTAPOZA"
        Me.CtxMnuEwPozaKartotekaKonta.Text = "Kartoteka konta"
        '
        'CtxMnuEwPozaSaldaKont
        '
        Me.CtxMnuEwPozaSaldaKont.ImageIndex = 24
        Me.CtxMnuEwPozaSaldaKont.Index = 4
        Me.CtxMnuEwPozaSaldaKont.OwnerDraw = True
        Me.CtxMnuEwPozaSaldaKont.Tag = "SALDAKONTPOZA"
        Me.CtxMnuEwPozaSaldaKont.Text = "Salda kont"
        '
        'CtxMnuEwPozaSep02
        '
        Me.CtxMnuEwPozaSep02.Index = 5
        Me.CtxMnuEwPozaSep02.Tag = ""
        Me.CtxMnuEwPozaSep02.Text = "-"
        '
        'CtxMnuEwPozaDefiniowanie
        '
        Me.CtxMnuEwPozaDefiniowanie.ImageIndex = 28
        Me.CtxMnuEwPozaDefiniowanie.Index = 6
        Me.CtxMnuEwPozaDefiniowanie.OwnerDraw = True
        Me.CtxMnuEwPozaDefiniowanie.Tag = ""
        Me.CtxMnuEwPozaDefiniowanie.Text = "Definiowanie"
        '
        'CtxMnuEwPozaDef
        '
        Me.CtxMnuEwPozaDef.ImageList = Me.ImgListMnu
        Me.CtxMnuEwPozaDef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuEwPozaDefKonta, Me.CtxMnuEwPozaDefTypy, Me.CtxMnuEwPozaDefSekcjeSpr, Me.CtxMnuEwPozaDefSep01, Me.CtxMnuEwPozaDefRejestryVat, Me.CtxMnuEwPozaDefStawkiVat, Me.CtxMnuEwPozaDefTypyVat, Me.CtxMnuEwPozaDefSep02, Me.CtxMnuEwPozaDefRachunkiBankowe, Me.CtxMnuEwPozaDefRodzajeOdsetek, Me.CtxMnuEwPozaDefSep03, Me.CtxMnuEwPozaDefSlowniki, Me.CtxMnuEwPozaDefKraje, Me.CtxMnuEwPozaDefSep04, Me.CtxMnuEwPozaDefTresciPism})
        '
        'CtxMnuEwPozaDefKonta
        '
        Me.CtxMnuEwPozaDefKonta.ImageIndex = 13
        Me.CtxMnuEwPozaDefKonta.Index = 0
        Me.CtxMnuEwPozaDefKonta.OwnerDraw = True
        Me.CtxMnuEwPozaDefKonta.Tag = "KONTAPOZAKSIEGOWE"
        Me.CtxMnuEwPozaDefKonta.Text = "Konta"
        '
        'CtxMnuEwPozaDefTypy
        '
        Me.CtxMnuEwPozaDefTypy.ImageIndex = 17
        Me.CtxMnuEwPozaDefTypy.Index = 1
        Me.CtxMnuEwPozaDefTypy.OwnerDraw = True
        Me.CtxMnuEwPozaDefTypy.Tag = "EWPOZATYPYDOKUMENTOW"
        Me.CtxMnuEwPozaDefTypy.Text = "Typy dokumentów"
        '
        'CtxMnuEwPozaDefSekcjeSpr
        '
        Me.CtxMnuEwPozaDefSekcjeSpr.ImageIndex = 35
        Me.CtxMnuEwPozaDefSekcjeSpr.Index = 2
        Me.CtxMnuEwPozaDefSekcjeSpr.OwnerDraw = True
        Me.CtxMnuEwPozaDefSekcjeSpr.Tag = "SEKCJESPRFINPOZA"
        Me.CtxMnuEwPozaDefSekcjeSpr.Text = "Sekcje sprawozdania finansowego"
        '
        'CtxMnuEwPozaDefSep01
        '
        Me.CtxMnuEwPozaDefSep01.Index = 3
        Me.CtxMnuEwPozaDefSep01.Tag = ""
        Me.CtxMnuEwPozaDefSep01.Text = "-"
        '
        'CtxMnuEwPozaDefRejestryVat
        '
        Me.CtxMnuEwPozaDefRejestryVat.ImageIndex = 17
        Me.CtxMnuEwPozaDefRejestryVat.Index = 4
        Me.CtxMnuEwPozaDefRejestryVat.OwnerDraw = True
        Me.CtxMnuEwPozaDefRejestryVat.Tag = "REJESTRYVAT"
        Me.CtxMnuEwPozaDefRejestryVat.Text = "Rejestry vat"
        '
        'CtxMnuEwPozaDefStawkiVat
        '
        Me.CtxMnuEwPozaDefStawkiVat.ImageIndex = 17
        Me.CtxMnuEwPozaDefStawkiVat.Index = 5
        Me.CtxMnuEwPozaDefStawkiVat.OwnerDraw = True
        Me.CtxMnuEwPozaDefStawkiVat.Tag = "STAWKIVAT"
        Me.CtxMnuEwPozaDefStawkiVat.Text = "Stawki vat"
        '
        'CtxMnuEwPozaDefTypyVat
        '
        Me.CtxMnuEwPozaDefTypyVat.ImageIndex = 17
        Me.CtxMnuEwPozaDefTypyVat.Index = 6
        Me.CtxMnuEwPozaDefTypyVat.OwnerDraw = True
        Me.CtxMnuEwPozaDefTypyVat.Tag = "TYPYVAT"
        Me.CtxMnuEwPozaDefTypyVat.Text = "Typy podatku vat"
        '
        'CtxMnuEwPozaDefSep02
        '
        Me.CtxMnuEwPozaDefSep02.Index = 7
        Me.CtxMnuEwPozaDefSep02.Tag = ""
        Me.CtxMnuEwPozaDefSep02.Text = "-"
        '
        'CtxMnuEwPozaDefRachunkiBankowe
        '
        Me.CtxMnuEwPozaDefRachunkiBankowe.ImageIndex = 32
        Me.CtxMnuEwPozaDefRachunkiBankowe.Index = 8
        Me.CtxMnuEwPozaDefRachunkiBankowe.OwnerDraw = True
        Me.CtxMnuEwPozaDefRachunkiBankowe.Tag = "RACHUNKIBANKOWE"
        Me.CtxMnuEwPozaDefRachunkiBankowe.Text = "Rachunki bankowe"
        '
        'CtxMnuEwPozaDefRodzajeOdsetek
        '
        Me.CtxMnuEwPozaDefRodzajeOdsetek.ImageIndex = 21
        Me.CtxMnuEwPozaDefRodzajeOdsetek.Index = 9
        Me.CtxMnuEwPozaDefRodzajeOdsetek.OwnerDraw = True
        Me.CtxMnuEwPozaDefRodzajeOdsetek.Tag = "RODZAJEODSETEK"
        Me.CtxMnuEwPozaDefRodzajeOdsetek.Text = "Rodzaje odsetek"
        '
        'CtxMnuEwPozaDefSep03
        '
        Me.CtxMnuEwPozaDefSep03.Index = 10
        Me.CtxMnuEwPozaDefSep03.Tag = ""
        Me.CtxMnuEwPozaDefSep03.Text = "-"
        '
        'CtxMnuEwPozaDefSlowniki
        '
        Me.CtxMnuEwPozaDefSlowniki.ImageIndex = 19
        Me.CtxMnuEwPozaDefSlowniki.Index = 11
        Me.CtxMnuEwPozaDefSlowniki.OwnerDraw = True
        Me.CtxMnuEwPozaDefSlowniki.Tag = "SLOWNIKI"
        Me.CtxMnuEwPozaDefSlowniki.Text = "Słowniki (kontrahenci, właściciele, ...)"
        '
        'CtxMnuEwPozaDefKraje
        '
        Me.CtxMnuEwPozaDefKraje.ImageIndex = 14
        Me.CtxMnuEwPozaDefKraje.Index = 12
        Me.CtxMnuEwPozaDefKraje.OwnerDraw = True
        Me.CtxMnuEwPozaDefKraje.Tag = "KRAJE"
        Me.CtxMnuEwPozaDefKraje.Text = "Kraje"
        '
        'CtxMnuEwPozaDefSep04
        '
        Me.CtxMnuEwPozaDefSep04.Index = 13
        Me.CtxMnuEwPozaDefSep04.Tag = ""
        Me.CtxMnuEwPozaDefSep04.Text = "-"
        '
        'CtxMnuEwPozaDefTresciPism
        '
        Me.CtxMnuEwPozaDefTresciPism.ImageIndex = 30
        Me.CtxMnuEwPozaDefTresciPism.Index = 14
        Me.CtxMnuEwPozaDefTresciPism.OwnerDraw = True
        Me.CtxMnuEwPozaDefTresciPism.Tag = "TEKSTY"
        Me.CtxMnuEwPozaDefTresciPism.Text = "Treści pism"
        '
        'CtxMnuNarzedzia
        '
        Me.CtxMnuNarzedzia.ImageList = Me.ImgListMnu
        Me.CtxMnuNarzedzia.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuNarzedziaDefault, Me.CtxMnuNarzedziaImport55, Me.CtxMnuNarzedziaImportAltador, Me.CtxMnuNarzedziaImportData, Me.CtxMnuNarzedziaZadaniaKsef, Me.CtxMnuNarzedziaSprNip})
        '
        'CtxMnuNarzedziaDefault
        '
        Me.CtxMnuNarzedziaDefault.ImageIndex = 18
        Me.CtxMnuNarzedziaDefault.Index = 0
        Me.CtxMnuNarzedziaDefault.OwnerDraw = True
        Me.CtxMnuNarzedziaDefault.Tag = "DEFAULTVALUE"
        Me.CtxMnuNarzedziaDefault.Text = "Automatyczna konfiguracja ewidencji"
        '
        'CtxMnuNarzedziaImport55
        '
        Me.CtxMnuNarzedziaImport55.ImageIndex = 34
        Me.CtxMnuNarzedziaImport55.Index = 1
        Me.CtxMnuNarzedziaImport55.OwnerDraw = True
        Me.CtxMnuNarzedziaImport55.Tag = "IMPORT55"
        Me.CtxMnuNarzedziaImport55.Text = "Import danych z programu Księgowość SM/WM 5.5"
        Me.CtxMnuNarzedziaImport55.Visible = False
        '
        'CtxMnuNarzedziaImportAltador
        '
        Me.CtxMnuNarzedziaImportAltador.ImageIndex = 34
        Me.CtxMnuNarzedziaImportAltador.Index = 2
        Me.CtxMnuNarzedziaImportAltador.OwnerDraw = True
        Me.CtxMnuNarzedziaImportAltador.Tag = "IMPORTRYKI"
        Me.CtxMnuNarzedziaImportAltador.Text = "Importowanie danych RENSANIX"
        Me.CtxMnuNarzedziaImportAltador.Visible = False
        '
        'CtxMnuNarzedziaImportData
        '
        Me.CtxMnuNarzedziaImportData.ImageIndex = 34
        Me.CtxMnuNarzedziaImportData.Index = 3
        Me.CtxMnuNarzedziaImportData.OwnerDraw = True
        Me.CtxMnuNarzedziaImportData.Tag = "IMPORTDATA"
        Me.CtxMnuNarzedziaImportData.Text = "Importuj dane zewnętrzne"
        Me.CtxMnuNarzedziaImportData.Visible = False
        '
        'CtxMnuNarzedziaZadaniaKsef
        '
        Me.CtxMnuNarzedziaZadaniaKsef.ImageIndex = 30
        Me.CtxMnuNarzedziaZadaniaKsef.Index = 4
        Me.CtxMnuNarzedziaZadaniaKsef.OwnerDraw = True
        Me.CtxMnuNarzedziaZadaniaKsef.Tag = "ZADANIAKSEF"
        Me.CtxMnuNarzedziaZadaniaKsef.Text = "Dziennik komunikacji Ksef"
        '
        'CtxMnuNarzedziaSprNip
        '
        Me.CtxMnuNarzedziaSprNip.Index = 5
        Me.CtxMnuNarzedziaSprNip.Tag = "SPRNIP"
        Me.CtxMnuNarzedziaSprNip.Text = "Sprawdzenie numerów nip"
        '
        'CtxMnuKasa
        '
        Me.CtxMnuKasa.ImageList = Me.ImgListMnu
        Me.CtxMnuKasa.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuKasaRaporty, Me.CtxMnuKasaPrzelewy, Me.CtxMnuKasaSep02, Me.CtxMnuKasaPoleceniaZaplaty, Me.CtxMnuKasaSep01, Me.CtxMnuKasaDefiniowanie})
        '
        'CtxMnuKasaRaporty
        '
        Me.CtxMnuKasaRaporty.ImageIndex = 30
        Me.CtxMnuKasaRaporty.Index = 0
        Me.CtxMnuKasaRaporty.OwnerDraw = True
        Me.CtxMnuKasaRaporty.Tag = "RAPORTYKASOWE"
        Me.CtxMnuKasaRaporty.Text = "Raporty kasowe"
        '
        'CtxMnuKasaPrzelewy
        '
        Me.CtxMnuKasaPrzelewy.ImageIndex = 18
        Me.CtxMnuKasaPrzelewy.Index = 1
        Me.CtxMnuKasaPrzelewy.OwnerDraw = True
        Me.CtxMnuKasaPrzelewy.Tag = "PRZELEWY"
        Me.CtxMnuKasaPrzelewy.Text = "Przelewy"
        '
        'CtxMnuKasaSep02
        '
        Me.CtxMnuKasaSep02.Index = 2
        Me.CtxMnuKasaSep02.Tag = ""
        Me.CtxMnuKasaSep02.Text = "-"
        '
        'CtxMnuKasaPoleceniaZaplaty
        '
        Me.CtxMnuKasaPoleceniaZaplaty.ImageIndex = 32
        Me.CtxMnuKasaPoleceniaZaplaty.Index = 3
        Me.CtxMnuKasaPoleceniaZaplaty.OwnerDraw = True
        Me.CtxMnuKasaPoleceniaZaplaty.Tag = "POLECENIAZAPLATY"
        Me.CtxMnuKasaPoleceniaZaplaty.Text = "Polecenia zapłaty do banku"
        '
        'CtxMnuKasaSep01
        '
        Me.CtxMnuKasaSep01.Index = 4
        Me.CtxMnuKasaSep01.Tag = ""
        Me.CtxMnuKasaSep01.Text = "-"
        '
        'CtxMnuKasaDefiniowanie
        '
        Me.CtxMnuKasaDefiniowanie.ImageIndex = 28
        Me.CtxMnuKasaDefiniowanie.Index = 5
        Me.CtxMnuKasaDefiniowanie.OwnerDraw = True
        Me.CtxMnuKasaDefiniowanie.Tag = "KasaDefiniowanie"
        Me.CtxMnuKasaDefiniowanie.Text = "Definiowanie"
        '
        'CtxMnuKasaDef
        '
        Me.CtxMnuKasaDef.ImageList = Me.ImgListMnu
        Me.CtxMnuKasaDef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuKasaDefKasy, Me.CtxMnuKasaDefWzorce, Me.CtxMnuKasaDefSep01, Me.CtxMnuKasaDefFormatyEkspPP, Me.CtxMnuKasaDefBanki})
        '
        'CtxMnuKasaDefKasy
        '
        Me.CtxMnuKasaDefKasy.ImageIndex = 11
        Me.CtxMnuKasaDefKasy.Index = 0
        Me.CtxMnuKasaDefKasy.OwnerDraw = True
        Me.CtxMnuKasaDefKasy.Tag = "KASY"
        Me.CtxMnuKasaDefKasy.Text = "Kasy"
        '
        'CtxMnuKasaDefWzorce
        '
        Me.CtxMnuKasaDefWzorce.ImageIndex = 37
        Me.CtxMnuKasaDefWzorce.Index = 1
        Me.CtxMnuKasaDefWzorce.OwnerDraw = True
        Me.CtxMnuKasaDefWzorce.Tag = "TYPYDOKUMENTOWKASOWYCH"
        Me.CtxMnuKasaDefWzorce.Text = "Rodzaje dokumentów kasowych"
        '
        'CtxMnuKasaDefSep01
        '
        Me.CtxMnuKasaDefSep01.Index = 2
        Me.CtxMnuKasaDefSep01.Tag = ""
        Me.CtxMnuKasaDefSep01.Text = "-"
        '
        'CtxMnuKasaDefFormatyEkspPP
        '
        Me.CtxMnuKasaDefFormatyEkspPP.ImageIndex = 23
        Me.CtxMnuKasaDefFormatyEkspPP.Index = 3
        Me.CtxMnuKasaDefFormatyEkspPP.OwnerDraw = True
        Me.CtxMnuKasaDefFormatyEkspPP.Tag = "FORMATYEKSPPP"
        Me.CtxMnuKasaDefFormatyEkspPP.Text = "Formaty eksportu przelewów"
        '
        'CtxMnuKasaDefBanki
        '
        Me.CtxMnuKasaDefBanki.ImageIndex = 13
        Me.CtxMnuKasaDefBanki.Index = 4
        Me.CtxMnuKasaDefBanki.OwnerDraw = True
        Me.CtxMnuKasaDefBanki.Tag = "BANKI"
        Me.CtxMnuKasaDefBanki.Text = "Banki"
        '
        'CtxMnuDzialTech
        '
        Me.CtxMnuDzialTech.ImageList = Me.ImgListMnu
        Me.CtxMnuDzialTech.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuDzialTechNewUsterka, Me.CtxMnuDzialTechZasoby, Me.CtxMnuDzialTechUsterki, Me.CtxMnuDzialTechRemonty, Me.CtxMnuDzialTechInstalacje, Me.CtxMnuDzialTechSep01, Me.CtxMnuDzialTechUsterkiAllEw, Me.CtxMnuDzialTechSep02, Me.CtxMnuDzialTechRejUmow, Me.CtxMnuDzialTechSwiadectwaEnergetyczne, Me.CtxMnuDzialTechSep03, Me.CtxMnuDzialTechDefiniowanie})
        '
        'CtxMnuDzialTechNewUsterka
        '
        Me.CtxMnuDzialTechNewUsterka.ImageIndex = 18
        Me.CtxMnuDzialTechNewUsterka.Index = 0
        Me.CtxMnuDzialTechNewUsterka.OwnerDraw = True
        Me.CtxMnuDzialTechNewUsterka.Tag = "NEWUSTERKA"
        Me.CtxMnuDzialTechNewUsterka.Text = "Zgłoszenie usterki"
        '
        'CtxMnuDzialTechZasoby
        '
        Me.CtxMnuDzialTechZasoby.ImageIndex = 27
        Me.CtxMnuDzialTechZasoby.Index = 1
        Me.CtxMnuDzialTechZasoby.OwnerDraw = True
        Me.CtxMnuDzialTechZasoby.Tag = "ZASOBYTECH"
        Me.CtxMnuDzialTechZasoby.Text = "Zasoby"
        '
        'CtxMnuDzialTechUsterki
        '
        Me.CtxMnuDzialTechUsterki.ImageIndex = 22
        Me.CtxMnuDzialTechUsterki.Index = 2
        Me.CtxMnuDzialTechUsterki.OwnerDraw = True
        Me.CtxMnuDzialTechUsterki.Tag = "USTERKI"
        Me.CtxMnuDzialTechUsterki.Text = "Usterki / naprawy"
        '
        'CtxMnuDzialTechRemonty
        '
        Me.CtxMnuDzialTechRemonty.ImageIndex = 28
        Me.CtxMnuDzialTechRemonty.Index = 3
        Me.CtxMnuDzialTechRemonty.OwnerDraw = True
        Me.CtxMnuDzialTechRemonty.Tag = "REMONTY"
        Me.CtxMnuDzialTechRemonty.Text = "Remonty"
        '
        'CtxMnuDzialTechInstalacje
        '
        Me.CtxMnuDzialTechInstalacje.ImageIndex = 13
        Me.CtxMnuDzialTechInstalacje.Index = 4
        Me.CtxMnuDzialTechInstalacje.OwnerDraw = True
        Me.CtxMnuDzialTechInstalacje.Tag = "INSTALACJE"
        Me.CtxMnuDzialTechInstalacje.Text = "Instalacje techniczne"
        '
        'CtxMnuDzialTechSep01
        '
        Me.CtxMnuDzialTechSep01.Index = 5
        Me.CtxMnuDzialTechSep01.Tag = ""
        Me.CtxMnuDzialTechSep01.Text = "-"
        '
        'CtxMnuDzialTechUsterkiAllEw
        '
        Me.CtxMnuDzialTechUsterkiAllEw.ImageIndex = 37
        Me.CtxMnuDzialTechUsterkiAllEw.Index = 6
        Me.CtxMnuDzialTechUsterkiAllEw.OwnerDraw = True
        Me.CtxMnuDzialTechUsterkiAllEw.Tag = "USTERKIALLEW"
        Me.CtxMnuDzialTechUsterkiAllEw.Text = "Usterki / naprawy (wszystkie ewidencje)"
        '
        'CtxMnuDzialTechSep02
        '
        Me.CtxMnuDzialTechSep02.Index = 7
        Me.CtxMnuDzialTechSep02.Tag = ""
        Me.CtxMnuDzialTechSep02.Text = "-"
        '
        'CtxMnuDzialTechRejUmow
        '
        Me.CtxMnuDzialTechRejUmow.ImageIndex = 38
        Me.CtxMnuDzialTechRejUmow.Index = 8
        Me.CtxMnuDzialTechRejUmow.OwnerDraw = True
        Me.CtxMnuDzialTechRejUmow.Tag = "UMOWYTECH"
        Me.CtxMnuDzialTechRejUmow.Text = "Rejestry umów"
        '
        'CtxMnuDzialTechSwiadectwaEnergetyczne
        '
        Me.CtxMnuDzialTechSwiadectwaEnergetyczne.ImageIndex = 35
        Me.CtxMnuDzialTechSwiadectwaEnergetyczne.Index = 9
        Me.CtxMnuDzialTechSwiadectwaEnergetyczne.OwnerDraw = True
        Me.CtxMnuDzialTechSwiadectwaEnergetyczne.Tag = "SWIADECTWA_ENERGETYCZNE"
        Me.CtxMnuDzialTechSwiadectwaEnergetyczne.Text = "Świadectwa energetyczne"
        '
        'CtxMnuDzialTechSep03
        '
        Me.CtxMnuDzialTechSep03.Index = 10
        Me.CtxMnuDzialTechSep03.Tag = ""
        Me.CtxMnuDzialTechSep03.Text = "-"
        '
        'CtxMnuDzialTechDefiniowanie
        '
        Me.CtxMnuDzialTechDefiniowanie.ImageIndex = 28
        Me.CtxMnuDzialTechDefiniowanie.Index = 11
        Me.CtxMnuDzialTechDefiniowanie.OwnerDraw = True
        Me.CtxMnuDzialTechDefiniowanie.Tag = ""
        Me.CtxMnuDzialTechDefiniowanie.Text = "Definiowanie"
        '
        'CtxMnuDzialTechDef
        '
        Me.CtxMnuDzialTechDef.ImageList = Me.ImgListMnu
        Me.CtxMnuDzialTechDef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuDzialTechDefInstalacje, Me.CtxMnuDzialTechDefTypyRemontow, Me.CtxMnuDzialTechDefTypyUsterek, Me.CtxMnuDzialTechDefSep01, Me.CtxMnuDzialTechDefSlowniki})
        '
        'CtxMnuDzialTechDefInstalacje
        '
        Me.CtxMnuDzialTechDefInstalacje.ImageIndex = 13
        Me.CtxMnuDzialTechDefInstalacje.Index = 0
        Me.CtxMnuDzialTechDefInstalacje.OwnerDraw = True
        Me.CtxMnuDzialTechDefInstalacje.Tag = "TYPYINSTALACJI"
        Me.CtxMnuDzialTechDefInstalacje.Text = "Instalacje"
        '
        'CtxMnuDzialTechDefTypyRemontow
        '
        Me.CtxMnuDzialTechDefTypyRemontow.ImageIndex = 28
        Me.CtxMnuDzialTechDefTypyRemontow.Index = 1
        Me.CtxMnuDzialTechDefTypyRemontow.OwnerDraw = True
        Me.CtxMnuDzialTechDefTypyRemontow.Tag = "TYPYREMONTOW"
        Me.CtxMnuDzialTechDefTypyRemontow.Text = "Rodzaje remontów"
        '
        'CtxMnuDzialTechDefTypyUsterek
        '
        Me.CtxMnuDzialTechDefTypyUsterek.ImageIndex = 22
        Me.CtxMnuDzialTechDefTypyUsterek.Index = 2
        Me.CtxMnuDzialTechDefTypyUsterek.OwnerDraw = True
        Me.CtxMnuDzialTechDefTypyUsterek.Tag = "TYPYUSTEREK"
        Me.CtxMnuDzialTechDefTypyUsterek.Text = "Rodzaje usterek"
        '
        'CtxMnuDzialTechDefSep01
        '
        Me.CtxMnuDzialTechDefSep01.Index = 3
        Me.CtxMnuDzialTechDefSep01.Tag = ""
        Me.CtxMnuDzialTechDefSep01.Text = "-"
        '
        'CtxMnuDzialTechDefSlowniki
        '
        Me.CtxMnuDzialTechDefSlowniki.ImageIndex = 19
        Me.CtxMnuDzialTechDefSlowniki.Index = 4
        Me.CtxMnuDzialTechDefSlowniki.OwnerDraw = True
        Me.CtxMnuDzialTechDefSlowniki.Tag = "SLOWNIKI_TECH"
        Me.CtxMnuDzialTechDefSlowniki.Text = "Słowniki (pracownicy, wykonawcy, ...)"
        '
        'CtxMnuINet
        '
        Me.CtxMnuINet.ImageList = Me.ImgListMnu
        Me.CtxMnuINet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuINetAkt, Me.CtxMnuINetSep01, Me.CtxMnuINetCfg, Me.CtxMnuINetSep02, Me.CtxMnuINetDokumentyElvonix, Me.CtxMnuINetSep03, Me.CtxMnuINetChangePwd})
        '
        'CtxMnuINetAkt
        '
        Me.CtxMnuINetAkt.ImageIndex = 36
        Me.CtxMnuINetAkt.Index = 0
        Me.CtxMnuINetAkt.OwnerDraw = True
        Me.CtxMnuINetAkt.Tag = "INETAKT"
        Me.CtxMnuINetAkt.Text = "Aktualizuj informacje w internetowej kartotece lokatorów"
        '
        'CtxMnuINetSep01
        '
        Me.CtxMnuINetSep01.Index = 1
        Me.CtxMnuINetSep01.Tag = ""
        Me.CtxMnuINetSep01.Text = "-"
        '
        'CtxMnuINetCfg
        '
        Me.CtxMnuINetCfg.ImageIndex = 28
        Me.CtxMnuINetCfg.Index = 2
        Me.CtxMnuINetCfg.OwnerDraw = True
        Me.CtxMnuINetCfg.Tag = "INETCFG"
        Me.CtxMnuINetCfg.Text = "Internetowa kartoteka lokatorów - konfiguracja"
        '
        'CtxMnuINetSep02
        '
        Me.CtxMnuINetSep02.Index = 3
        Me.CtxMnuINetSep02.Tag = ""
        Me.CtxMnuINetSep02.Text = "-"
        '
        'CtxMnuINetDokumentyElvonix
        '
        Me.CtxMnuINetDokumentyElvonix.ImageIndex = 38
        Me.CtxMnuINetDokumentyElvonix.Index = 4
        Me.CtxMnuINetDokumentyElvonix.OwnerDraw = True
        Me.CtxMnuINetDokumentyElvonix.Tag = "DOKUMENTYIKM"
        Me.CtxMnuINetDokumentyElvonix.Text = "Dokumenty ELVONIX"
        '
        'CtxMnuINetSep03
        '
        Me.CtxMnuINetSep03.Index = 5
        Me.CtxMnuINetSep03.Tag = ""
        Me.CtxMnuINetSep03.Text = "-"
        '
        'CtxMnuINetChangePwd
        '
        Me.CtxMnuINetChangePwd.Index = 6
        Me.CtxMnuINetChangePwd.Tag = "CHANGEINETPWD"
        Me.CtxMnuINetChangePwd.Text = "Zmień hasło do aktualizacji ELVONIX"
        '
        'CtxMnuKsiegiDef
        '
        Me.CtxMnuKsiegiDef.ImageList = Me.ImgListMnu
        Me.CtxMnuKsiegiDef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuKsiegiDefPlanKont, Me.CtxMnuKsiegiDefKontaKsZnaczmiki, Me.CtxMnuKsiegiDefSep01, Me.CtxMnuKsiegiDefRejestryDokumentow, Me.CtxMnuKsiegiDefRachunkiBankowe, Me.CtxMnuKsiegiDefFormatyWbCsv, Me.CtxMnuKsiegiDefRodzajeOdsetek, Me.CtxMnuKsiegiDefSep02, Me.CtxMnuKsiegiDefRejestryVat, Me.CtxMnuKsiegiDefTypyPodatkuVat, Me.CtxMnuKsiegiDefStawkiPodatkuVat, Me.CtxMnuKsiegiDefSep03, Me.CtxMnuKsiegiDefSlowniki, Me.CtxMnuKsiegiDefKraje, Me.CtxMnuKsiegiDefTresciPism, Me.CtxMnuKsiegiDefWzorceDokKs, Me.CtxMnuKsiegiDefWzorceDokKsef, Me.CtxMnuKsiegiDefKluczePodzKosztow, Me.CtxMnuKsiegiDefGrupuCechZapisow, Me.CtxMnuKsiegiDefOpisyPozycjiDokumentow})
        '
        'CtxMnuKsiegiDefPlanKont
        '
        Me.CtxMnuKsiegiDefPlanKont.ImageIndex = 13
        Me.CtxMnuKsiegiDefPlanKont.Index = 0
        Me.CtxMnuKsiegiDefPlanKont.OwnerDraw = True
        Me.CtxMnuKsiegiDefPlanKont.Tag = "PLANKONT"
        Me.CtxMnuKsiegiDefPlanKont.Text = "Plan kont"
        '
        'CtxMnuKsiegiDefKontaKsZnaczmiki
        '
        Me.CtxMnuKsiegiDefKontaKsZnaczmiki.ImageIndex = 13
        Me.CtxMnuKsiegiDefKontaKsZnaczmiki.Index = 1
        Me.CtxMnuKsiegiDefKontaKsZnaczmiki.OwnerDraw = True
        Me.CtxMnuKsiegiDefKontaKsZnaczmiki.Tag = "KONTAZNACZNIKIJPK"
        Me.CtxMnuKsiegiDefKontaKsZnaczmiki.Text = "Konta księgowe - znaczniki JPK"
        '
        'CtxMnuKsiegiDefSep01
        '
        Me.CtxMnuKsiegiDefSep01.Index = 2
        Me.CtxMnuKsiegiDefSep01.Tag = ""
        Me.CtxMnuKsiegiDefSep01.Text = "-"
        '
        'CtxMnuKsiegiDefRejestryDokumentow
        '
        Me.CtxMnuKsiegiDefRejestryDokumentow.ImageIndex = 11
        Me.CtxMnuKsiegiDefRejestryDokumentow.Index = 3
        Me.CtxMnuKsiegiDefRejestryDokumentow.OwnerDraw = True
        Me.CtxMnuKsiegiDefRejestryDokumentow.Tag = "REJESTRYDOKUMENTOW"
        Me.CtxMnuKsiegiDefRejestryDokumentow.Text = "Rejestry dokumentów księgowych (dzienniki)"
        '
        'CtxMnuKsiegiDefRachunkiBankowe
        '
        Me.CtxMnuKsiegiDefRachunkiBankowe.ImageIndex = 32
        Me.CtxMnuKsiegiDefRachunkiBankowe.Index = 4
        Me.CtxMnuKsiegiDefRachunkiBankowe.OwnerDraw = True
        Me.CtxMnuKsiegiDefRachunkiBankowe.Tag = "RACHUNKIBANKOWE"
        Me.CtxMnuKsiegiDefRachunkiBankowe.Text = "Rachunki bankowe"
        '
        'CtxMnuKsiegiDefFormatyWbCsv
        '
        Me.CtxMnuKsiegiDefFormatyWbCsv.ImageIndex = 34
        Me.CtxMnuKsiegiDefFormatyWbCsv.Index = 5
        Me.CtxMnuKsiegiDefFormatyWbCsv.OwnerDraw = True
        Me.CtxMnuKsiegiDefFormatyWbCsv.Tag = "FORMATYWBCSV"
        Me.CtxMnuKsiegiDefFormatyWbCsv.Text = "Formaty wyciągów bankowych CSV"
        '
        'CtxMnuKsiegiDefRodzajeOdsetek
        '
        Me.CtxMnuKsiegiDefRodzajeOdsetek.ImageIndex = 21
        Me.CtxMnuKsiegiDefRodzajeOdsetek.Index = 6
        Me.CtxMnuKsiegiDefRodzajeOdsetek.OwnerDraw = True
        Me.CtxMnuKsiegiDefRodzajeOdsetek.Tag = "RODZAJEODSETEK"
        Me.CtxMnuKsiegiDefRodzajeOdsetek.Text = "Rodzaje odsetek"
        '
        'CtxMnuKsiegiDefSep02
        '
        Me.CtxMnuKsiegiDefSep02.Index = 7
        Me.CtxMnuKsiegiDefSep02.Tag = ""
        Me.CtxMnuKsiegiDefSep02.Text = "-"
        '
        'CtxMnuKsiegiDefRejestryVat
        '
        Me.CtxMnuKsiegiDefRejestryVat.ImageIndex = 16
        Me.CtxMnuKsiegiDefRejestryVat.Index = 8
        Me.CtxMnuKsiegiDefRejestryVat.OwnerDraw = True
        Me.CtxMnuKsiegiDefRejestryVat.Tag = "REJESTRYVAT"
        Me.CtxMnuKsiegiDefRejestryVat.Text = "Rejestry vat"
        '
        'CtxMnuKsiegiDefTypyPodatkuVat
        '
        Me.CtxMnuKsiegiDefTypyPodatkuVat.ImageIndex = 17
        Me.CtxMnuKsiegiDefTypyPodatkuVat.Index = 9
        Me.CtxMnuKsiegiDefTypyPodatkuVat.OwnerDraw = True
        Me.CtxMnuKsiegiDefTypyPodatkuVat.Tag = "TYPYVAT"
        Me.CtxMnuKsiegiDefTypyPodatkuVat.Text = "Typy podatku vat"
        '
        'CtxMnuKsiegiDefStawkiPodatkuVat
        '
        Me.CtxMnuKsiegiDefStawkiPodatkuVat.ImageIndex = 17
        Me.CtxMnuKsiegiDefStawkiPodatkuVat.Index = 10
        Me.CtxMnuKsiegiDefStawkiPodatkuVat.OwnerDraw = True
        Me.CtxMnuKsiegiDefStawkiPodatkuVat.Tag = "STAWKIVAT"
        Me.CtxMnuKsiegiDefStawkiPodatkuVat.Text = "Stawki podatku vat"
        '
        'CtxMnuKsiegiDefSep03
        '
        Me.CtxMnuKsiegiDefSep03.Index = 11
        Me.CtxMnuKsiegiDefSep03.Tag = ""
        Me.CtxMnuKsiegiDefSep03.Text = "-"
        '
        'CtxMnuKsiegiDefSlowniki
        '
        Me.CtxMnuKsiegiDefSlowniki.ImageIndex = 19
        Me.CtxMnuKsiegiDefSlowniki.Index = 12
        Me.CtxMnuKsiegiDefSlowniki.OwnerDraw = True
        Me.CtxMnuKsiegiDefSlowniki.Tag = "SLOWNIKI"
        Me.CtxMnuKsiegiDefSlowniki.Text = "Słowniki (kontrahenci, właściciele, ...)"
        '
        'CtxMnuKsiegiDefKraje
        '
        Me.CtxMnuKsiegiDefKraje.ImageIndex = 14
        Me.CtxMnuKsiegiDefKraje.Index = 13
        Me.CtxMnuKsiegiDefKraje.OwnerDraw = True
        Me.CtxMnuKsiegiDefKraje.Tag = "KRAJE"
        Me.CtxMnuKsiegiDefKraje.Text = "Kraje"
        '
        'CtxMnuKsiegiDefTresciPism
        '
        Me.CtxMnuKsiegiDefTresciPism.ImageIndex = 30
        Me.CtxMnuKsiegiDefTresciPism.Index = 14
        Me.CtxMnuKsiegiDefTresciPism.OwnerDraw = True
        Me.CtxMnuKsiegiDefTresciPism.Tag = "TEKSTY"
        Me.CtxMnuKsiegiDefTresciPism.Text = "Treści pism"
        '
        'CtxMnuKsiegiDefWzorceDokKs
        '
        Me.CtxMnuKsiegiDefWzorceDokKs.ImageIndex = 23
        Me.CtxMnuKsiegiDefWzorceDokKs.Index = 15
        Me.CtxMnuKsiegiDefWzorceDokKs.OwnerDraw = True
        Me.CtxMnuKsiegiDefWzorceDokKs.Tag = "WZORCEDOKKS"
        Me.CtxMnuKsiegiDefWzorceDokKs.Text = "Wzorce dokumentów księgowych"
        '
        'CtxMnuKsiegiDefWzorceDokKsef
        '
        Me.CtxMnuKsiegiDefWzorceDokKsef.ImageIndex = 35
        Me.CtxMnuKsiegiDefWzorceDokKsef.Index = 16
        Me.CtxMnuKsiegiDefWzorceDokKsef.OwnerDraw = True
        Me.CtxMnuKsiegiDefWzorceDokKsef.Tag = "WZORCEDOKKSEF"
        Me.CtxMnuKsiegiDefWzorceDokKsef.Text = "Wzorce dokumentów Ksef"
        '
        'CtxMnuKsiegiDefKluczePodzKosztow
        '
        Me.CtxMnuKsiegiDefKluczePodzKosztow.ImageIndex = 24
        Me.CtxMnuKsiegiDefKluczePodzKosztow.Index = 17
        Me.CtxMnuKsiegiDefKluczePodzKosztow.OwnerDraw = True
        Me.CtxMnuKsiegiDefKluczePodzKosztow.Tag = "KLUCZEPODZIALOWEKOSZTOW"
        Me.CtxMnuKsiegiDefKluczePodzKosztow.Text = "Klucze podziałowe kosztów"
        '
        'CtxMnuKsiegiDefGrupuCechZapisow
        '
        Me.CtxMnuKsiegiDefGrupuCechZapisow.ImageIndex = 13
        Me.CtxMnuKsiegiDefGrupuCechZapisow.Index = 18
        Me.CtxMnuKsiegiDefGrupuCechZapisow.OwnerDraw = True
        Me.CtxMnuKsiegiDefGrupuCechZapisow.Tag = "GRUPYCECHZAPISOW"
        Me.CtxMnuKsiegiDefGrupuCechZapisow.Text = "Cechy zapisów księgowych"
        '
        'CtxMnuKsiegiDefOpisyPozycjiDokumentow
        '
        Me.CtxMnuKsiegiDefOpisyPozycjiDokumentow.ImageIndex = 18
        Me.CtxMnuKsiegiDefOpisyPozycjiDokumentow.Index = 19
        Me.CtxMnuKsiegiDefOpisyPozycjiDokumentow.OwnerDraw = True
        Me.CtxMnuKsiegiDefOpisyPozycjiDokumentow.Tag = "OPISYPOZYCJIDOKUMENTU"
        Me.CtxMnuKsiegiDefOpisyPozycjiDokumentow.Text = "Opisy pozycji dokumentów"
        '
        'CtxMnuEwidencja
        '
        Me.CtxMnuEwidencja.ImageList = Me.ImgListMnu
        Me.CtxMnuEwidencja.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuEwidencjaSearch, Me.CtxMnuEwidencjaSearchAllEw, Me.CtxMnuEwidencjaSep01, Me.CtxMnuEwidencjaZmienRok})
        '
        'CtxMnuEwidencjaSearch
        '
        Me.CtxMnuEwidencjaSearch.ImageIndex = 39
        Me.CtxMnuEwidencjaSearch.Index = 0
        Me.CtxMnuEwidencjaSearch.OwnerDraw = True
        Me.CtxMnuEwidencjaSearch.Tag = "SEARCH"
        Me.CtxMnuEwidencjaSearch.Text = "Znajdź ..."
        '
        'CtxMnuEwidencjaSearchAllEw
        '
        Me.CtxMnuEwidencjaSearchAllEw.Index = 1
        Me.CtxMnuEwidencjaSearchAllEw.Tag = "SEARCHALLEW"
        Me.CtxMnuEwidencjaSearchAllEw.Text = "Znajdź we wszystkich ewidencjach"
        '
        'CtxMnuEwidencjaSep01
        '
        Me.CtxMnuEwidencjaSep01.Index = 2
        Me.CtxMnuEwidencjaSep01.Tag = ""
        Me.CtxMnuEwidencjaSep01.Text = "-"
        '
        'CtxMnuEwidencjaZmienRok
        '
        Me.CtxMnuEwidencjaZmienRok.ImageIndex = 15
        Me.CtxMnuEwidencjaZmienRok.Index = 3
        Me.CtxMnuEwidencjaZmienRok.OwnerDraw = True
        Me.CtxMnuEwidencjaZmienRok.Tag = "ZMIENROK"
        Me.CtxMnuEwidencjaZmienRok.Text = "Zmień rok"
        '
        'CtxMnuSprzedazMagazyn
        '
        Me.CtxMnuSprzedazMagazyn.ImageList = Me.ImgListMnu
        Me.CtxMnuSprzedazMagazyn.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSprzedazMagazynDokumentyMagazynowe, Me.CtxMnuSprzedazMagazynDokumentySprzedazy, Me.CtxMnuSprzedazMagazynSep01, Me.CtxMnuSprzedazMagazynDefiniowanie})
        '
        'CtxMnuSprzedazMagazynDokumentyMagazynowe
        '
        Me.CtxMnuSprzedazMagazynDokumentyMagazynowe.ImageIndex = 38
        Me.CtxMnuSprzedazMagazynDokumentyMagazynowe.Index = 0
        Me.CtxMnuSprzedazMagazynDokumentyMagazynowe.OwnerDraw = True
        Me.CtxMnuSprzedazMagazynDokumentyMagazynowe.Tag = "DOKUMENTYMAGAZYNOWE"
        Me.CtxMnuSprzedazMagazynDokumentyMagazynowe.Text = "Dokumenty magazynowe"
        '
        'CtxMnuSprzedazMagazynDokumentySprzedazy
        '
        Me.CtxMnuSprzedazMagazynDokumentySprzedazy.ImageIndex = 32
        Me.CtxMnuSprzedazMagazynDokumentySprzedazy.Index = 1
        Me.CtxMnuSprzedazMagazynDokumentySprzedazy.OwnerDraw = True
        Me.CtxMnuSprzedazMagazynDokumentySprzedazy.Tag = "DOKUMENTYSPRZEDAZY"
        Me.CtxMnuSprzedazMagazynDokumentySprzedazy.Text = "Dokumenty sprzedaży"
        '
        'CtxMnuSprzedazMagazynSep01
        '
        Me.CtxMnuSprzedazMagazynSep01.Index = 2
        Me.CtxMnuSprzedazMagazynSep01.Tag = ""
        Me.CtxMnuSprzedazMagazynSep01.Text = "-"
        '
        'CtxMnuSprzedazMagazynDefiniowanie
        '
        Me.CtxMnuSprzedazMagazynDefiniowanie.ImageIndex = 28
        Me.CtxMnuSprzedazMagazynDefiniowanie.Index = 3
        Me.CtxMnuSprzedazMagazynDefiniowanie.OwnerDraw = True
        Me.CtxMnuSprzedazMagazynDefiniowanie.Tag = ""
        Me.CtxMnuSprzedazMagazynDefiniowanie.Text = "Definiowanie"
        '
        'CtxMnuSprzedazMagazynDef
        '
        Me.CtxMnuSprzedazMagazynDef.ImageList = Me.ImgListMnu
        Me.CtxMnuSprzedazMagazynDef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSprzedazMagazynDefGrupyTowarow, Me.CtxMnuSprzedazMagazynDefTowary, Me.CtxMnuSprzedazMagazynDefSep01, Me.CtxMnuSprzedazMagazynDefMagazyny, Me.CtxMnuSprzedazMagazynDefSep02, Me.CtxMnuSprzedazMagazynDefSposobyZaplaty, Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowSprzedazy, Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowMagazynowych})
        '
        'CtxMnuSprzedazMagazynDefGrupyTowarow
        '
        Me.CtxMnuSprzedazMagazynDefGrupyTowarow.ImageIndex = 13
        Me.CtxMnuSprzedazMagazynDefGrupyTowarow.Index = 0
        Me.CtxMnuSprzedazMagazynDefGrupyTowarow.OwnerDraw = True
        Me.CtxMnuSprzedazMagazynDefGrupyTowarow.Tag = "GRUPYTOWAROW"
        Me.CtxMnuSprzedazMagazynDefGrupyTowarow.Text = "Grupy towarów"
        '
        'CtxMnuSprzedazMagazynDefTowary
        '
        Me.CtxMnuSprzedazMagazynDefTowary.ImageIndex = 31
        Me.CtxMnuSprzedazMagazynDefTowary.Index = 1
        Me.CtxMnuSprzedazMagazynDefTowary.OwnerDraw = True
        Me.CtxMnuSprzedazMagazynDefTowary.Tag = "TOWARY"
        Me.CtxMnuSprzedazMagazynDefTowary.Text = "Towary / usługi"
        '
        'CtxMnuSprzedazMagazynDefSep01
        '
        Me.CtxMnuSprzedazMagazynDefSep01.Index = 2
        Me.CtxMnuSprzedazMagazynDefSep01.Tag = ""
        Me.CtxMnuSprzedazMagazynDefSep01.Text = "-"
        '
        'CtxMnuSprzedazMagazynDefMagazyny
        '
        Me.CtxMnuSprzedazMagazynDefMagazyny.ImageIndex = 24
        Me.CtxMnuSprzedazMagazynDefMagazyny.Index = 3
        Me.CtxMnuSprzedazMagazynDefMagazyny.OwnerDraw = True
        Me.CtxMnuSprzedazMagazynDefMagazyny.Tag = "MAGAZYNY"
        Me.CtxMnuSprzedazMagazynDefMagazyny.Text = "Magazyny"
        '
        'CtxMnuSprzedazMagazynDefSep02
        '
        Me.CtxMnuSprzedazMagazynDefSep02.Index = 4
        Me.CtxMnuSprzedazMagazynDefSep02.Tag = ""
        Me.CtxMnuSprzedazMagazynDefSep02.Text = "-"
        '
        'CtxMnuSprzedazMagazynDefSposobyZaplaty
        '
        Me.CtxMnuSprzedazMagazynDefSposobyZaplaty.ImageIndex = 32
        Me.CtxMnuSprzedazMagazynDefSposobyZaplaty.Index = 5
        Me.CtxMnuSprzedazMagazynDefSposobyZaplaty.OwnerDraw = True
        Me.CtxMnuSprzedazMagazynDefSposobyZaplaty.Tag = "SPOSOBYZAPLATY"
        Me.CtxMnuSprzedazMagazynDefSposobyZaplaty.Text = "Sposoby zapłaty"
        '
        'CtxMnuSprzedazMagazynDefRodzajeDokumentowSprzedazy
        '
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowSprzedazy.ImageIndex = 26
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowSprzedazy.Index = 6
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowSprzedazy.OwnerDraw = True
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowSprzedazy.Tag = "RODZAJEDOKUMENTOWSPRZEDAZY"
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowSprzedazy.Text = "Rodzaje dokumentów sprzedaży"
        '
        'CtxMnuSprzedazMagazynDefRodzajeDokumentowMagazynowych
        '
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowMagazynowych.ImageIndex = 26
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowMagazynowych.Index = 7
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowMagazynowych.OwnerDraw = True
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowMagazynowych.Tag = "RODZAJEDOKUMENTOWMAGAZYNOWYCH"
        Me.CtxMnuSprzedazMagazynDefRodzajeDokumentowMagazynowych.Text = "Rodzaje dokumentów magazynowych"
        '
        'CtxMnuSekretariat
        '
        Me.CtxMnuSekretariat.ImageList = Me.ImgListMnu
        Me.CtxMnuSekretariat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSekretariatSprawy, Me.CtxMnuSekretariatUmowy, Me.CtxMnuSekretariatSep02, Me.CtxMnuSekretariatDefiniowanie})
        '
        'CtxMnuSekretariatSprawy
        '
        Me.CtxMnuSekretariatSprawy.ImageIndex = 38
        Me.CtxMnuSekretariatSprawy.Index = 0
        Me.CtxMnuSekretariatSprawy.OwnerDraw = True
        Me.CtxMnuSekretariatSprawy.Tag = "SPRAWY"
        Me.CtxMnuSekretariatSprawy.Text = "Dzienniki korespondencji"
        '
        'CtxMnuSekretariatUmowy
        '
        Me.CtxMnuSekretariatUmowy.ImageIndex = 37
        Me.CtxMnuSekretariatUmowy.Index = 1
        Me.CtxMnuSekretariatUmowy.OwnerDraw = True
        Me.CtxMnuSekretariatUmowy.Tag = "UMOWY"
        Me.CtxMnuSekretariatUmowy.Text = "Rejestry umów"
        '
        'CtxMnuSekretariatSep02
        '
        Me.CtxMnuSekretariatSep02.Index = 2
        Me.CtxMnuSekretariatSep02.Tag = ""
        Me.CtxMnuSekretariatSep02.Text = "-"
        '
        'CtxMnuSekretariatDefiniowanie
        '
        Me.CtxMnuSekretariatDefiniowanie.ImageIndex = 28
        Me.CtxMnuSekretariatDefiniowanie.Index = 3
        Me.CtxMnuSekretariatDefiniowanie.OwnerDraw = True
        Me.CtxMnuSekretariatDefiniowanie.Tag = ""
        Me.CtxMnuSekretariatDefiniowanie.Text = "Definiowanie"
        '
        'CtxMnuSekretariatDef
        '
        Me.CtxMnuSekretariatDef.ImageList = Me.ImgListMnu
        Me.CtxMnuSekretariatDef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSekretariatDefRejestrySpraw, Me.CtxMnuSekretariatDefRejestryUmow})
        '
        'CtxMnuSekretariatDefRejestrySpraw
        '
        Me.CtxMnuSekretariatDefRejestrySpraw.ImageIndex = 38
        Me.CtxMnuSekretariatDefRejestrySpraw.Index = 0
        Me.CtxMnuSekretariatDefRejestrySpraw.OwnerDraw = True
        Me.CtxMnuSekretariatDefRejestrySpraw.Tag = "REJESTRYSPRAW"
        Me.CtxMnuSekretariatDefRejestrySpraw.Text = "Rejestry spraw"
        '
        'CtxMnuSekretariatDefRejestryUmow
        '
        Me.CtxMnuSekretariatDefRejestryUmow.ImageIndex = 17
        Me.CtxMnuSekretariatDefRejestryUmow.Index = 1
        Me.CtxMnuSekretariatDefRejestryUmow.OwnerDraw = True
        Me.CtxMnuSekretariatDefRejestryUmow.Tag = "REJESTRYUMOW"
        Me.CtxMnuSekretariatDefRejestryUmow.Text = "Rejestry umów"
        '
        'CtxMnuDzialCzlonkowski
        '
        Me.CtxMnuDzialCzlonkowski.ImageList = Me.ImgListMnu
        Me.CtxMnuDzialCzlonkowski.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuDzialCzlonkowskiCzlonkowie, Me.CtxMnuDzialCzlonkowskiSep01, Me.CtxMnuDzialCzlonkowskiDefiniowanie})
        '
        'CtxMnuDzialCzlonkowskiCzlonkowie
        '
        Me.CtxMnuDzialCzlonkowskiCzlonkowie.ImageIndex = 5
        Me.CtxMnuDzialCzlonkowskiCzlonkowie.Index = 0
        Me.CtxMnuDzialCzlonkowskiCzlonkowie.OwnerDraw = True
        Me.CtxMnuDzialCzlonkowskiCzlonkowie.Tag = "CZLONKOWIE"
        Me.CtxMnuDzialCzlonkowskiCzlonkowie.Text = "Członkowie"
        '
        'CtxMnuDzialCzlonkowskiSep01
        '
        Me.CtxMnuDzialCzlonkowskiSep01.Index = 1
        Me.CtxMnuDzialCzlonkowskiSep01.Tag = ""
        Me.CtxMnuDzialCzlonkowskiSep01.Text = "-"
        '
        'CtxMnuDzialCzlonkowskiDefiniowanie
        '
        Me.CtxMnuDzialCzlonkowskiDefiniowanie.ImageIndex = 22
        Me.CtxMnuDzialCzlonkowskiDefiniowanie.Index = 2
        Me.CtxMnuDzialCzlonkowskiDefiniowanie.OwnerDraw = True
        Me.CtxMnuDzialCzlonkowskiDefiniowanie.Tag = ""
        Me.CtxMnuDzialCzlonkowskiDefiniowanie.Text = "Definiowanie"
        '
        'CtxMnuDzialCzlonkowskiDef
        '
        Me.CtxMnuDzialCzlonkowskiDef.ImageList = Me.ImgListMnu
        Me.CtxMnuDzialCzlonkowskiDef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuDzialCzlonkowskiDefRodzajeCzlonkow, Me.CtxMnuDzialCzlonkowskiDefStatusyLokali, Me.CtxMnuDzialCzlonkowskiDefRodzajeOsobLokali})
        '
        'CtxMnuDzialCzlonkowskiDefRodzajeCzlonkow
        '
        Me.CtxMnuDzialCzlonkowskiDefRodzajeCzlonkow.ImageIndex = 5
        Me.CtxMnuDzialCzlonkowskiDefRodzajeCzlonkow.Index = 0
        Me.CtxMnuDzialCzlonkowskiDefRodzajeCzlonkow.OwnerDraw = True
        Me.CtxMnuDzialCzlonkowskiDefRodzajeCzlonkow.Tag = "RODZAJECZLONKOW"
        Me.CtxMnuDzialCzlonkowskiDefRodzajeCzlonkow.Text = "Rodzaje członków"
        '
        'CtxMnuDzialCzlonkowskiDefStatusyLokali
        '
        Me.CtxMnuDzialCzlonkowskiDefStatusyLokali.ImageIndex = 17
        Me.CtxMnuDzialCzlonkowskiDefStatusyLokali.Index = 1
        Me.CtxMnuDzialCzlonkowskiDefStatusyLokali.OwnerDraw = True
        Me.CtxMnuDzialCzlonkowskiDefStatusyLokali.Tag = "STATUSYLOKALI"
        Me.CtxMnuDzialCzlonkowskiDefStatusyLokali.Text = "Statusy lokali"
        '
        'CtxMnuDzialCzlonkowskiDefRodzajeOsobLokali
        '
        Me.CtxMnuDzialCzlonkowskiDefRodzajeOsobLokali.ImageIndex = 5
        Me.CtxMnuDzialCzlonkowskiDefRodzajeOsobLokali.Index = 2
        Me.CtxMnuDzialCzlonkowskiDefRodzajeOsobLokali.OwnerDraw = True
        Me.CtxMnuDzialCzlonkowskiDefRodzajeOsobLokali.Tag = "RODZAJEOSOBLOKALI"
        Me.CtxMnuDzialCzlonkowskiDefRodzajeOsobLokali.Text = "Rodzaje osób w lokalach"
        '
        'CtxMnuMoje
        '
        Me.CtxMnuMoje.ImageList = Me.ImgListMnu
        Me.CtxMnuMoje.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuMojeMojeSprawy, Me.CtxMnuMojePrzesylkiEmail})
        '
        'CtxMnuMojeMojeSprawy
        '
        Me.CtxMnuMojeMojeSprawy.ImageIndex = 31
        Me.CtxMnuMojeMojeSprawy.Index = 0
        Me.CtxMnuMojeMojeSprawy.OwnerDraw = True
        Me.CtxMnuMojeMojeSprawy.Tag = "SPRAWYUSER"
        Me.CtxMnuMojeMojeSprawy.Text = "Sprawy"
        '
        'CtxMnuMojePrzesylkiEmail
        '
        Me.CtxMnuMojePrzesylkiEmail.ImageIndex = 41
        Me.CtxMnuMojePrzesylkiEmail.Index = 1
        Me.CtxMnuMojePrzesylkiEmail.OwnerDraw = True
        Me.CtxMnuMojePrzesylkiEmail.Tag = "PRZESYLKIEMAIL"
        Me.CtxMnuMojePrzesylkiEmail.Text = "Przesyłki e-mail"
        '
        'CtxMnuST
        '
        Me.CtxMnuST.ImageList = Me.ImgListMnu
        Me.CtxMnuST.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSTSrodkiTrwale, Me.CtxMnuSTDokumenty, Me.CtxMnuSTSep01, Me.CtxMnuSTDefiniowanie})
        '
        'CtxMnuSTSrodkiTrwale
        '
        Me.CtxMnuSTSrodkiTrwale.ImageIndex = 37
        Me.CtxMnuSTSrodkiTrwale.Index = 0
        Me.CtxMnuSTSrodkiTrwale.OwnerDraw = True
        Me.CtxMnuSTSrodkiTrwale.Tag = "SRODKITRWALE"
        Me.CtxMnuSTSrodkiTrwale.Text = "Środki trwałe"
        '
        'CtxMnuSTDokumenty
        '
        Me.CtxMnuSTDokumenty.ImageIndex = 18
        Me.CtxMnuSTDokumenty.Index = 1
        Me.CtxMnuSTDokumenty.OwnerDraw = True
        Me.CtxMnuSTDokumenty.Tag = "DOKUMENTYST"
        Me.CtxMnuSTDokumenty.Text = "Dokumenty"
        '
        'CtxMnuSTSep01
        '
        Me.CtxMnuSTSep01.Index = 2
        Me.CtxMnuSTSep01.Tag = ""
        Me.CtxMnuSTSep01.Text = "-"
        '
        'CtxMnuSTDefiniowanie
        '
        Me.CtxMnuSTDefiniowanie.ImageIndex = 28
        Me.CtxMnuSTDefiniowanie.Index = 3
        Me.CtxMnuSTDefiniowanie.OwnerDraw = True
        Me.CtxMnuSTDefiniowanie.Tag = ""
        Me.CtxMnuSTDefiniowanie.Text = "Definiowanie"
        '
        'CtxMnuSTDef
        '
        Me.CtxMnuSTDef.ImageList = Me.ImgListMnu
        Me.CtxMnuSTDef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSTDefGupyST, Me.CtxMnuSTDefPodGrupyST, Me.CtxMnuSTDefSposobyNabyciaST, Me.CtxMnuSTDefMiejscaUzytkowaniaST, Me.CtxMnuSTDefMetodyAmortyzacjiST, Me.CtxMnuSTDefPrzyczynyLikwidascjiST, Me.CtxMnuSTDefSep01, Me.CtxMnuSTDefRodzajeDokumentowST, Me.CtxMnuSTDefSep02, Me.CtxMnuSTDefSchematyKsST})
        '
        'CtxMnuSTDefGupyST
        '
        Me.CtxMnuSTDefGupyST.Index = 0
        Me.CtxMnuSTDefGupyST.Tag = "GRUPYST"
        Me.CtxMnuSTDefGupyST.Text = "Grupy"
        '
        'CtxMnuSTDefPodGrupyST
        '
        Me.CtxMnuSTDefPodGrupyST.Index = 1
        Me.CtxMnuSTDefPodGrupyST.Tag = "PODGRUPYST"
        Me.CtxMnuSTDefPodGrupyST.Text = "Podgrupy"
        '
        'CtxMnuSTDefSposobyNabyciaST
        '
        Me.CtxMnuSTDefSposobyNabyciaST.Index = 2
        Me.CtxMnuSTDefSposobyNabyciaST.Tag = "SPOSOBYNABYCIAST"
        Me.CtxMnuSTDefSposobyNabyciaST.Text = "Sposoby nabycia"
        '
        'CtxMnuSTDefMiejscaUzytkowaniaST
        '
        Me.CtxMnuSTDefMiejscaUzytkowaniaST.Index = 3
        Me.CtxMnuSTDefMiejscaUzytkowaniaST.Tag = "MIEJSCAUZYTKOWANIAST"
        Me.CtxMnuSTDefMiejscaUzytkowaniaST.Text = "Miejsca użytkowania"
        '
        'CtxMnuSTDefMetodyAmortyzacjiST
        '
        Me.CtxMnuSTDefMetodyAmortyzacjiST.Index = 4
        Me.CtxMnuSTDefMetodyAmortyzacjiST.Tag = "METODYAMORTYZACJIST"
        Me.CtxMnuSTDefMetodyAmortyzacjiST.Text = "Metody amortyzacji"
        '
        'CtxMnuSTDefPrzyczynyLikwidascjiST
        '
        Me.CtxMnuSTDefPrzyczynyLikwidascjiST.Index = 5
        Me.CtxMnuSTDefPrzyczynyLikwidascjiST.Tag = "PRZYCZYNYLIKWIDACJIST"
        Me.CtxMnuSTDefPrzyczynyLikwidascjiST.Text = "Przyczyny likwidacji"
        '
        'CtxMnuSTDefSep01
        '
        Me.CtxMnuSTDefSep01.Index = 6
        Me.CtxMnuSTDefSep01.Tag = ""
        Me.CtxMnuSTDefSep01.Text = "-"
        '
        'CtxMnuSTDefRodzajeDokumentowST
        '
        Me.CtxMnuSTDefRodzajeDokumentowST.Index = 7
        Me.CtxMnuSTDefRodzajeDokumentowST.Tag = "RODZAJEDOKUMENTOWST"
        Me.CtxMnuSTDefRodzajeDokumentowST.Text = "Rodzaje dokumentów"
        '
        'CtxMnuSTDefSep02
        '
        Me.CtxMnuSTDefSep02.Index = 8
        Me.CtxMnuSTDefSep02.Tag = ""
        Me.CtxMnuSTDefSep02.Text = "-"
        '
        'CtxMnuSTDefSchematyKsST
        '
        Me.CtxMnuSTDefSchematyKsST.Index = 9
        Me.CtxMnuSTDefSchematyKsST.Tag = "SCHEMATYKSST"
        Me.CtxMnuSTDefSchematyKsST.Text = "Schematy księgowania"
        '
        'CtxMnuKsiegiSubMnuKsef
        '
        Me.CtxMnuKsiegiSubMnuKsef.ImageList = Me.ImgListMnu
        Me.CtxMnuKsiegiSubMnuKsef.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuKsiegiKsefDokumenty, Me.CtxMnuKsiegiKsefSep01, Me.CtxMnuKsiegiKsefKsiegiNieAllEw, Me.CtxMnuKsiegiKsefNieZatwAllEw, Me.CtxMnuKsiegiKsefSep02, Me.CtxMnuKsiegiKsefReadAllEw})
        '
        'CtxMnuKsiegiKsefDokumenty
        '
        Me.CtxMnuKsiegiKsefDokumenty.Index = 0
        Me.CtxMnuKsiegiKsefDokumenty.Tag = "DOKUMENTYKSEF"
        Me.CtxMnuKsiegiKsefDokumenty.Text = "Dokumenty Ksef - bieżąca ewidencja"
        '
        'CtxMnuKsiegiKsefSep01
        '
        Me.CtxMnuKsiegiKsefSep01.Index = 1
        Me.CtxMnuKsiegiKsefSep01.Tag = ""
        Me.CtxMnuKsiegiKsefSep01.Text = "-"
        '
        'CtxMnuKsiegiKsefKsiegiNieAllEw
        '
        Me.CtxMnuKsiegiKsefKsiegiNieAllEw.Index = 2
        Me.CtxMnuKsiegiKsefKsiegiNieAllEw.Tag = "DOKUMENYKSEFKSIEGINIEALLEW"
        Me.CtxMnuKsiegiKsefKsiegiNieAllEw.Text = "Niezaksięgowane - wszystkie ewidencje"
        '
        'CtxMnuKsiegiKsefNieZatwAllEw
        '
        Me.CtxMnuKsiegiKsefNieZatwAllEw.Index = 3
        Me.CtxMnuKsiegiKsefNieZatwAllEw.Tag = "DOKUMENYKSEFNIEZATWALLEW"
        Me.CtxMnuKsiegiKsefNieZatwAllEw.Text = "Niezatwierdzone - wszystkie ewidencje"
        '
        'CtxMnuKsiegiKsefSep02
        '
        Me.CtxMnuKsiegiKsefSep02.Index = 4
        Me.CtxMnuKsiegiKsefSep02.Tag = ""
        Me.CtxMnuKsiegiKsefSep02.Text = "-"
        '
        'CtxMnuKsiegiKsefReadAllEw
        '
        Me.CtxMnuKsiegiKsefReadAllEw.Index = 5
        Me.CtxMnuKsiegiKsefReadAllEw.Tag = "KSEFREADALLEW"
        Me.CtxMnuKsiegiKsefReadAllEw.Text = "Pobieranie - wszystkie ewidencje"
        '
        'FrmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1585, 416)
        Me.Controls.Add(Me.BtTest)
        Me.Controls.Add(Me.StBar)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Menu = Me.MnuMain
        Me.Name = "FrmMain"
        Me.Text = "Księgowość SM/WM"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StBarData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarEmailTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
