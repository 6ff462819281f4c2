Partial Public Class CApp

    ''' <summary>
    ''' Neither ResetValues nor ResetCollections clears this field.
    ''' </summary>
    Dim mvarMainConfig As CMainConfig
    ''' <summary>
    ''' Cleared only by ResetValues, together with Okresy, OkresyOtwarte, SecurityRoles and Users,
    ''' so a call to ResetCollections on its own leaves all five in place and the session keeps its
    ''' settings, periods, roles and user list.
    ''' </summary>
    Dim mvarConfig As CGlobalConfig
    ''' <summary>
    ''' Both the period list and the FrmOkresy window that shows periods are dropped by ResetValues
    ''' alone, so they are rebuilt together after an ewidencja switch.
    ''' </summary>
    Dim mvarOkresy As COkresy
    Dim mvarOkresyOtwarte As COkresyOtwarte
    Dim mvarSecurityRoles As CSecurityRoles
    ''' <summary>
    ''' Cleared by both resets; on an ewidencja switch the handler runs them one after the other,
    ''' and the second assignment of Nothing has no further effect.
    ''' </summary>
    Dim mvarRodzajeOdsetek As CRodzajeOdsetek
    Dim mvarTypyVat As CTypyVat
    Dim mvarRachunkiBankowe As CRachunkiBankowe
    Dim mvarStawkiVat As CStawkiVat
    Dim mvarJednostkiMiar As CJednostkiMiar
    Dim mvarTypyKontPoza As CTypyKontPoza
    Dim mvarTypyDokumentowCzynszowych As CTypyDokumentowCzynszowych
    Dim mvarZestawySkladnikow As CZestawySkladnikow
    ''' <summary>
    ''' Dropped only by ResetCollections, although ResetValues clears ZestawySkladnikow next to it,
    ''' so ResetValues on its own keeps this list.
    ''' </summary>
    Dim mvarSkladniki As CSkladniki

    Dim mvarTypyDokumentowPozaksiegowych As CTypyDokumentowPozaksiegowych
    Dim mvarRejestryDokumentow As CRejestryDokumentow
    Dim mvarRejestryVat As CRejestryVat
    Dim mvarSlowniki As CSlowniki
    Dim mvarKraje As CKraje
    Dim mvarSposobyZaplaty As CSposobyZaplaty
    ''' <summary>
    ''' The user list and its window, mvarFrmUsers, are both cleared by ResetValues only.
    ''' </summary>
    Dim mvarUsers As CUsers
    ''' <summary>
    ''' Cleared only by ResetCollections; its window, mvarfRaportyRozliczen, is cleared only by
    ''' ResetValues, so a full switch needs both methods to drop the pair.
    ''' </summary>
    Dim mvarRaportyRozliczen As CRaportyRozliczen
    Dim mvarRodzajeDokumentowST As CRodzajeDokumentowST

    ''' <summary>
    ''' No reset clears mvarHelp.
    ''' </summary>
    Dim mvarHelp As CHelp
    ''' <summary>
    ''' These three property collections are cleared by both resets, as are the matching windows
    ''' fOsiedla, fBudynki and fNieruchomosci by ResetValues.
    ''' </summary>
    Dim mvarOsiedlaAll As COsiedlaMain
    Dim mvarBudynkiAll As CBudynkiAll
    Dim mvarNieruchomosciAll As CNieruchomosciMain
    Dim mvarTypyLokali As CTypyLokali

    ''' <summary>
    ''' These four warehouse and sales lists are cleared only by ResetCollections, while the windows
    ''' that show them are cleared only by ResetValues.
    ''' </summary>
    Dim mvarGrupyTowarow As CGrupyTowarow
    Dim mvarMagazyny As CMagazyny
    Dim mvarRodzajeDokumentowMagazynowych As CRodzajeDokumentowMagazynowych
    Dim mvarRodzajeDokumentowSprzedazy As CRodzajeDokumentowSprzedazy

    ''' <summary>
    ''' Written only through the FrmMdi setter and cleared by neither reset, so the main window
    ''' reference outlives an ewidencja switch.
    ''' </summary>
    Dim mvarFrmMdi As FrmMain
    ''' <summary>
    ''' Each window field from here on backs one property that hands out the cached form while it
    ''' exists and builds a new one once the field is Nothing or the form is disposed; setting the
    ''' field to Nothing is how a reset forces that rebuild.
    ''' </summary>
    Dim mvarFrmAbout As frmAbout
    Dim mvarFrmLicense As frmLicense
    Dim mvarFrmLicenseOwner As frmLicenseOwner
    Dim mvarfEwidencje As frmEwidencje
    Dim mvarFrmOkresy As frmOkresy
    Dim mvarfINetCfg As frmINetCfg
    ''' <summary>
    ''' Left out of ResetValues, like mvarFrmMdi, mvarfHelpArticles and mvarfHelpItems, so this
    ''' dialog object stays cached across a switch.
    ''' </summary>
    Dim mvarfElvonixSendDialog As frmElvonixSendDialog
    Dim mvarfDokZewnCfg As frmDokZewnCfg
    ''' <summary>
    ''' A window field without the f prefix the others use; ResetValues clears it in its first
    ''' block, among the collections, not with the other windows.
    ''' </summary>
    Dim mvarDokumentyElvonix As frmDokumentyElvonix
    Dim mvarFrmPlanKont As frmPlanKont
    Dim mvarfKontaKsZnacznikiJpk As FrmKontaKsZnacznikiJpk
    Dim mvarfPlanKontPoza As frmPlanKontPoza
    Dim mvarfPlanKontKsOdDo As frmPlanKontKsOdDo
    Dim mvarFrmKraje As frmKraje
    Dim mvarFrmOpisyPozycjiDokumentu As frmOpisyPozycjiDokumentow
    Dim mvarFrmSposobyZaplaty As frmSposobyZaplaty
    Dim mvarFrmRodzajeOdsetek As frmRodzajeOdsetek
    Dim mvarfGrupyCechZapisow As frmGrupyCechZapisow
    Dim mvarFrmFormatyWbCsv As FrmFormatyWbCsv
    Dim mvarFrmRejestryDokumentow As frmRejestryDokumentow
    Dim mvarFrmRejestryVat As frmRejestryVat
    Dim mvarfStawkiVat As frmStawkiVat
    Dim mvarfTypyVat As frmTypyVat
    Dim mvarFrmUsers As frmUsers
    Dim mvarFrmDokumentyKsiegowe As frmDokumentyKsiegowe
    Dim mvarFrmBo As frmBo

    Dim mvarfKartotekaKonta As frmKartotekaKonta
    Dim mvarfKartotekaCechZapisow As frmKartotekaCechZapisow
    Dim mvarfKartotekaKontaPoza As frmKartotekaKontaPoza
    Dim mvarfObrotyCechZapisow As frmObrotyCechZapisow
    Dim mvarfObrotySalda As frmObrotySalda
    Dim mvarfSaldaKontPoza As frmSaldaKontPoza
    Dim mvarfDziennik As frmDziennik
    Dim mvarfRaportyKs As frmRaportyKs
    Dim mvarfDokumentyVat As frmDokumentyVat
    Dim mvarfJednostkiMiar As frmJednostkiMiar
    Dim mvarfTypyLokali As frmTypyLokali
    Dim mvarfNieruchomosci As frmNieruchomosci
    Dim mvarfZestawySkladnikow As frmZestawySkladnikow
    Dim mvarfSkladniki As frmSkladniki
    Dim mvarfOsiedla As frmOsiedla
    Dim mvarfBudynki As frmBudynki
    Dim mvarfTypyDokumentowCzynszowych As frmTypyDokumentowCzynszowych
    Dim mvarfTypyMiernikow As frmTypyMiernikow
    Dim mvarfTypyRozliczen As frmTypyRozliczen
    Dim mvarfRaportyRozliczen As frmRaportyRozliczen
    Dim mvarfDokumentyCzynszowe As frmDokumentyCzynszowe
    Dim mvarfRachunkiBankowe As frmRachunkiBankowe
    Dim mvarfTeksty As frmTeksty
    Dim mvarfTypyDokumentowPozaksiegowych As FrmTypyDokumentowPozaksiegowych
    Dim mvarfKontaPozaksiegowe As frmKontaPozaksiegowe
    Dim mvarfSekcjeSprFinPoza As frmSekcjeSprFinPoza
    Dim mvarfDokumentyPozaksiegowe As frmDokumentyPozaksiegowe
    Dim mvarfRozrachunkiKs As frmRozrachunkiKs
    Dim mvarfRozrachunkiKsPozSlAll As frmRozrachunkiKsPozSlAll
    Dim mvarfRozrachunkiPoza As frmRozrachunkiPoza
    Dim mvarfRozliczenia As frmRozliczenia
    Dim mvarfOdczyty As frmOdczyty
    Dim mvarfGlosowania As frmGlosowania
    Dim mvarfWzorceKs As frmWzorceKs
    Dim mvarfWzorcePoza As frmWzorcePoza
    Dim mvarfPlanKontKsFiltr As frmPlanKontFiltr
    Dim mvarfKasy As frmKasy
    Dim mvarfTypyDokumentowKasowych As frmTypyDokumentowKasowych
    Dim mvarfRaportyKasowe As frmRaportyKasowe
    Dim mvarfBanki As frmBanki
    Dim mvarfPaczkiPolecenPrzelewu As frmPaczkiPolecenPrzelewu
    Dim mvarfFormatyEkspPP As frmFormatyEkspPP
    Dim mvarfZasobyTech As frmZasobyTech
    Dim mvarfTypyInstalacji As frmTypyInstalacji
    Dim mvarfTypyRemontow As frmTypyRemontow
    Dim mvarfTypyUsterek As frmTypyUsterek
    Dim mvarfZasoby As frmZasoby
    Dim mvarfPozycjeSlownikow As frmPozycjeSlownikow
    ''' <summary>
    ''' A single form instance serves every dictionary; the Id held in its filter decides which
    ''' dictionary it lists at any moment.
    ''' </summary>
    Dim mvarfPozycjeSlownika As frmPozycjeSlownika
    Dim mvarfPozycjeSlownikaEmail As frmPozycjeSlownikowEmail
    Dim mvarfGrupyTowarow As frmGrupyTowarow
    Dim mvarfMagazyny As frmMagazyny
    Dim mvarfTowaryList As frmTowaryList
    Dim mvarfRodzajeDokumentowSprzedazy As frmRodzajeDokumentowSprzedazy
    Dim mvarfRodzajeDokumentowMagazynowych As frmRodzajeDokumentowMagazynowych
    Dim mvarfDokumentyMagazynowe As frmDokumentyMagazynowe
    Dim mvarfDokumentySprzedazy As frmDokumentySprzedazy

    Dim mvarfGrupyST As FrmGrupyST
    Dim mvarfPodGrupyST As FrmPodgrupyST
    Dim mvarfSposobyNabyciaST As FrmSposobyNabyciaST
    Dim mvarfMetodyAmortyzacjiST As FrmMetodyAmortyzacjiST
    Dim mvarfMiejscaUzytkowaniaST As FrmMiejscaUzytkowaniaST
    Dim mvarfPrzyczynyLikwidacjiST As FrmPrzyczynyLikwidacjiST
    Dim mvarfRodzajeDokumentowST As FrmRodzajeDokumentowST
    Dim mvarfSchematyKsST As FrmSchematyKsST
    Dim mvarfFiltrSrodkiTrwale As FrmFiltrSrodkiTrwale
    Dim mvarfFiltrDokumentyST As FrmFiltrDokumentyST
    Dim mvarfSrodkiTrwale As FrmSrodkiTrwale
    Dim mvarfDokumentyST As FrmDokumentyST
    Dim mvarfSprawy As frmSprawy
    Dim mvarfRejestrySpraw As frmRejestrySpraw
    Dim mvarfSprawyUser As frmSprawyUser
    Dim mvarfRejestryUmow As frmRejestryUmow

    Dim mvarfUmowy As frmUmowy
    Dim mvarfUmowyTech As frmUmowyTech
    Dim mvarfSwiadectwaEnergetyczne As FrmSwiadectwaEnergetyczne
    Dim mvarfRodzajeCzlonkow As frmRodzajeCzlonkow
    Dim mvarfCzlonkowie As frmCzlonkowie
    Dim mvarfStatusyLokali As frmStatusyLokali
    Dim mvarfRodzajeOsobLokali As frmRodzajeOsobLokali
    Dim mvarfFolderyPrzesylekEmail As frmFolderyPrzesylekEmail
    Dim mvarfPrzesylkiEmail As frmPrzesylkiEmail
    Dim mvarfKluczePodzialoweKosztow As frmKluczePodzialoweKosztow
    Dim mvarfSprawozdaniaKrs As frmSprawozdaniaKrs
    Dim mvarfDokumentyKsef As FrmDokumentyKsef
    Dim mvarfZadaniaKsef As FrmZadaniaKsef
    Dim mvarfWzorceDokKsef As FrmWzorceDokKsef
    ''' <summary>
    ''' Both help windows are skipped by ResetValues, and the help data behind them, mvarHelp, is
    ''' never reset either, so help stays as it was across a switch.
    ''' </summary>
    Dim mvarfHelpArticles As frmHelpArticles
    Dim mvarfHelpItems As frmHelpItems

    ''' <summary>
    ''' Public fields; neither reset clears them.
    ''' </summary>
    Public CurrentUserName As String = ""
    Public CurrentUserPwd As String = ""

    ''' <summary>
    ''' Only initialised here; neither reset clears it, so it keeps whatever ewidencja was last
    ''' stored in it after a switch.
    ''' </summary>
    Public LastEwidencja As CEwidencja = Nothing

#Region "Reset"

    ''' <summary>
    ''' Only drops references. A window that is still open stays open and is not disposed, so after
    ''' a switch the next property read creates a second instance beside it. This also clears
    ''' Okresy, OkresyOtwarte, Config, SecurityRoles and Users, which ResetCollections leaves alone.
    ''' </summary>
    Private Sub ResetValues()
        ' Every step only sets a field to Nothing, so the order of the assignments has no effect;
        ' any caller that still holds one of these objects keeps using the old instance.
        mvarOkresy = Nothing
        mvarOkresyOtwarte = Nothing
        mvarConfig = Nothing
        mvarSecurityRoles = Nothing
        ' This list and the ones down to mvarSposobyZaplaty are also cleared by ResetCollections;
        ' when both run from the ZmianaEwidencji handler, the repeat assignment changes nothing.
        mvarRodzajeOdsetek = Nothing
        mvarTypyVat = Nothing
        mvarStawkiVat = Nothing
        mvarOsiedlaAll = Nothing
        mvarBudynkiAll = Nothing
        mvarNieruchomosciAll = Nothing
        mvarTypyLokali = Nothing
        mvarJednostkiMiar = Nothing
        mvarRachunkiBankowe = Nothing
        mvarTypyKontPoza = Nothing
        mvarTypyDokumentowCzynszowych = Nothing
        mvarZestawySkladnikow = Nothing
        mvarTypyDokumentowPozaksiegowych = Nothing
        mvarRejestryDokumentow = Nothing
        mvarSlowniki = Nothing
        mvarSposobyZaplaty = Nothing
        mvarUsers = Nothing
        ' Dropping this field makes FrmDokumentyElvonix build a new form and reload its list on
        ' the next read.
        mvarDokumentyElvonix = Nothing

        ' Not listed here: FrmMdi, fElvonixSendDialog, fHelpArticles and fHelpItems, so those windows
        ' survive a switch.
        mvarFrmAbout = Nothing
        mvarFrmLicense = Nothing
        mvarFrmLicenseOwner = Nothing
        mvarfEwidencje = Nothing
        mvarfINetCfg = Nothing
        mvarfDokZewnCfg = Nothing
        ' After this, the next FrmPlanKont read creates a new form and runs PVFillForm on it
        ' again.
        mvarFrmPlanKont = Nothing
        mvarfKontaKsZnacznikiJpk = Nothing
        mvarfPlanKontPoza = Nothing
        mvarfPlanKontKsOdDo = Nothing
        mvarFrmKraje = Nothing
        mvarFrmOpisyPozycjiDokumentu = Nothing
        mvarFrmSposobyZaplaty = Nothing
        mvarFrmRodzajeOdsetek = Nothing
        mvarfGrupyCechZapisow = Nothing
        mvarFrmFormatyWbCsv = Nothing
        mvarFrmOkresy = Nothing
        mvarFrmRejestryDokumentow = Nothing
        mvarFrmRejestryVat = Nothing
        mvarfStawkiVat = Nothing
        mvarfTypyVat = Nothing
        mvarFrmUsers = Nothing
        ' Forms whose filters captured DataSystemowa or the current period at creation, such as
        ' this one, get a filter built from the values current at their next read.
        mvarFrmDokumentyKsiegowe = Nothing
        mvarFrmBo = Nothing

        mvarfKartotekaKonta = Nothing
        mvarfKartotekaCechZapisow = Nothing
        mvarfKartotekaKontaPoza = Nothing
        mvarfObrotySalda = Nothing
        mvarfObrotyCechZapisow = Nothing
        mvarfSaldaKontPoza = Nothing
        mvarfDziennik = Nothing
        mvarfRaportyKs = Nothing
        mvarfDokumentyVat = Nothing
        mvarfJednostkiMiar = Nothing
        mvarfTypyLokali = Nothing
        mvarfNieruchomosci = Nothing
        mvarfZestawySkladnikow = Nothing
        mvarfSkladniki = Nothing
        mvarfOsiedla = Nothing
        mvarfBudynki = Nothing
        mvarfTypyDokumentowCzynszowych = Nothing
        mvarfTypyMiernikow = Nothing
        mvarfTypyRozliczen = Nothing
        mvarfRaportyRozliczen = Nothing
        mvarfDokumentyCzynszowe = Nothing
        mvarfRachunkiBankowe = Nothing
        mvarfTeksty = Nothing
        mvarfTypyDokumentowPozaksiegowych = Nothing
        mvarfKontaPozaksiegowe = Nothing
        mvarfSekcjeSprFinPoza = Nothing
        mvarfDokumentyPozaksiegowe = Nothing
        mvarfRozrachunkiKs = Nothing
        mvarfRozrachunkiKsPozSlAll = Nothing
        mvarfRozrachunkiPoza = Nothing
        mvarfRozliczenia = Nothing
        mvarfOdczyty = Nothing
        mvarfGlosowania = Nothing
        mvarfWzorceKs = Nothing
        mvarfWzorcePoza = Nothing
        mvarfPlanKontKsFiltr = Nothing
        mvarfKasy = Nothing
        mvarfTypyDokumentowKasowych = Nothing
        mvarfRaportyKasowe = Nothing
        mvarfBanki = Nothing
        mvarfPaczkiPolecenPrzelewu = Nothing
        mvarfFormatyEkspPP = Nothing
        mvarfZasobyTech = Nothing
        mvarfTypyInstalacji = Nothing
        mvarfTypyRemontow = Nothing
        mvarfTypyUsterek = Nothing
        mvarfGrupyTowarow = Nothing
        mvarfMagazyny = Nothing
        mvarfTowaryList = Nothing
        mvarfRodzajeDokumentowSprzedazy = Nothing
        mvarfRodzajeDokumentowMagazynowych = Nothing
        mvarfDokumentyMagazynowe = Nothing
        mvarfDokumentySprzedazy = Nothing
        mvarfSprawy = Nothing
        mvarfRejestrySpraw = Nothing
        mvarfSprawyUser = Nothing
        mvarfRejestryUmow = Nothing

        mvarfUmowy = Nothing
        mvarfUmowyTech = Nothing
        mvarfSwiadectwaEnergetyczne = Nothing
        mvarfRodzajeCzlonkow = Nothing
        mvarfCzlonkowie = Nothing
        mvarfStatusyLokali = Nothing
        mvarfRodzajeOsobLokali = Nothing
        mvarfFolderyPrzesylekEmail = Nothing
        mvarfPrzesylkiEmail = Nothing
        mvarfKluczePodzialoweKosztow = Nothing
        mvarfSprawozdaniaKrs = Nothing

        ' With the field at Nothing, the next fZasoby read binds a new CZasoby to whatever Me.Db
        ' holds at that moment.
        mvarfZasoby = Nothing

        ' The next fPozycjeSlownikow read then works on a fresh form: it sets the requested types
        ' and runs PVFillForm once.
        mvarfPozycjeSlownikow = Nothing
        ' The next fPozycjeSlownika read builds a new filter from the requested dictionary Id
        ' instead of comparing it with the Id of the old form.
        mvarfPozycjeSlownika = Nothing
        mvarfPozycjeSlownikaEmail = Nothing
        mvarfGrupyST = Nothing
        mvarfPodGrupyST = Nothing
        mvarfSposobyNabyciaST = Nothing
        mvarfMetodyAmortyzacjiST = Nothing
        mvarfMiejscaUzytkowaniaST = Nothing
        mvarfPrzyczynyLikwidacjiST = Nothing
        mvarfRodzajeDokumentowST = Nothing
        mvarfSchematyKsST = Nothing
        ' The fixed-asset windows pass Me.Db into their filters at creation, so dropping them lets
        ' the next read hand the current Db to a new filter.
        mvarfFiltrSrodkiTrwale = Nothing
        mvarfFiltrDokumentyST = Nothing
        mvarfSrodkiTrwale = Nothing
        mvarfDokumentyST = Nothing
        mvarfDokumentyKsef = Nothing
        mvarfZadaniaKsef = Nothing
        mvarfWzorceDokKsef = Nothing
    End Sub

    ''' <summary>
    ''' Drops lookup lists only; window references, Config, Okresy, OkresyOtwarte, SecurityRoles and
    ''' Users are kept. RejestryVat, Kraje, Skladniki, RaportyRozliczen, the warehouse and sales
    ''' lists and RodzajeDokumentowST are cleared only here.
    ''' </summary>
    Friend Sub ResetCollections()
        ' Like ResetValues, this only sets fields to Nothing; no list is reloaded here and no
        ' window field is touched, so open windows keep the data they already hold.
        mvarBudynkiAll = Nothing
        mvarJednostkiMiar = Nothing
        mvarNieruchomosciAll = Nothing
        mvarOsiedlaAll = Nothing
        mvarRejestryDokumentow = Nothing
        ' Cleared here only; its window, FrmRejestryVat, is cleared only by ResetValues.
        mvarRejestryVat = Nothing
        mvarRodzajeOdsetek = Nothing
        mvarSlowniki = Nothing
        mvarKraje = Nothing
        mvarSposobyZaplaty = Nothing
        mvarStawkiVat = Nothing
        mvarTypyDokumentowCzynszowych = Nothing
        mvarTypyDokumentowPozaksiegowych = Nothing
        mvarTypyKontPoza = Nothing
        mvarTypyLokali = Nothing
        mvarTypyVat = Nothing
        mvarZestawySkladnikow = Nothing
        mvarSkladniki = Nothing
        mvarRachunkiBankowe = Nothing
        mvarRaportyRozliczen = Nothing

        ' These five lists are cleared only by this method, so ResetValues on its own keeps the
        ' warehouse, sales and fixed-asset document lists.
        mvarGrupyTowarow = Nothing
        mvarMagazyny = Nothing
        mvarRodzajeDokumentowMagazynowych = Nothing
        mvarRodzajeDokumentowSprzedazy = Nothing
        mvarRodzajeDokumentowST = Nothing
    End Sub

#End Region

End Class
