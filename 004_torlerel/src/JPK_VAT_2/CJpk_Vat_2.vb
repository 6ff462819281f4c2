' Builds a JPK_VAT variant 2 document for a period and turns it into XML text. Fill is the entry
' point: it loads the header and the company data from ObjApp.Config. It then loads the sales and
' the purchase VAT documents from ObjApp.Db. Each document becomes one numbered row, and Fill sets
' each section's row count and tax total in its control object. XMLAttributes and XMLValue then
' put the namespace declarations, header, subject and non-empty sections together into markup. The
' sum helpers and GetCollInfoListItems read the same rows and control objects to build a summary,
' so Fill must run before any of them gives meaningful output.
Namespace JPK_VAT_2
''' <summary>
''' Root element of the document; its child elements are public fields so callers can read or adjust
''' them after Fill and before serialising.
''' </summary>
Public Class CJpk_Vat_2
    Inherits JPK.CBaseJpkElement

    ''' <summary>
    ''' The four namespace declarations are emitted by XMLAttributes in the order etd, kck, tns,
    ''' xsi.
    ''' </summary>
    Public xmlns_etd As New JPK.CJpkElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/")
    Public xmlns_kck As New JPK.CJpkElementAttrib("xmlns:kck", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2013/05/23/eD/KodyCECHKRAJOW/")
    Public xmlns_tns As New JPK.CJpkElementAttrib("xmlns:tns", "http://jpk.mf.gov.pl/wzor/2016/10/26/10261/")
    Public xmlns_xsi As New JPK.CJpkElementAttrib("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
    ''' <summary>
    ''' The header is filled with fixed form codes and period dates in Fill; Podmiot1 holds the
    ''' company identity and address copied from configuration.
    ''' </summary>
    Public Naglowek As New JPK_VAT.TNaglowek
    Public Podmiot1 As New JPK_VAT.CJpk_Vat_Podmiot1
    ''' <summary>
    ''' Fill replaces this collection on every call, and XMLValue leaves out the whole sales
    ''' section, including SprzedazCtrl, while it is empty.
    ''' </summary>
    Public SprzedazWiersze As New JPK.CJpk_ElementsCollection
    Public SprzedazCtrl As New JPK_VAT.CJpk_Vat_SprzedazCtrl
    ''' <summary>
    ''' Fill also replaces this collection on every call; it stays empty when the sales load fails,
    ''' because Fill returns before the purchase part runs.
    ''' </summary>
    Public ZakupWiersze As New JPK.CJpk_ElementsCollection
    Public ZakupCtrl As New JPK_VAT.CJpk_Vat_ZakupCtrl

    ''' <summary>
    ''' Holds Uwaga-type items for a blank tax office code and for contractors without a NIP; Fill
    ''' only appends to it, so items from earlier calls stay until the constructor runs again.
    ''' </summary>
    Public CollWarningMessages As New Collection

    ''' <summary>
    ''' "JPK" and "tns" are handed to the base element; "tns" matches the prefix declared by
    ''' xmlns_tns.
    ''' </summary>
    Sub New()
        MyBase.New("JPK", "tns")
        CollWarningMessages = New Collection
    End Sub
    ''' <summary>
    ''' Joins the namespace attributes into one string; each part's XMLString decides its own
    ''' spacing and quoting.
    ''' </summary>
    Public Overrides Function XMLAttributes() As String
        Dim ret_val As String = ""

        ret_val &= xmlns_etd.XMLString
        ret_val &= xmlns_kck.XMLString
        ret_val &= xmlns_tns.XMLString
        ret_val &= xmlns_xsi.XMLString

        Return ret_val
    End Function
    ''' <summary>
    ''' The header and subject are always written. Each section's rows and its control element are
    ''' written together or not at all. For example, a period with sales but no purchases produces
    ''' no ZakupCtrl element.
    ''' </summary>
    Public Overrides Function XMLValue() As String
        Dim ret_val As String = ""

        ret_val &= Naglowek.XMLString()
        ret_val &= Podmiot1.XMLString()

        If SprzedazWiersze.Count > 0 Then
            ret_val &= SprzedazWiersze.XMLString()
            ret_val &= SprzedazCtrl.XMLString()
        End If

        If ZakupWiersze.Count > 0 Then
            ret_val &= ZakupWiersze.XMLString()
            ret_val &= ZakupCtrl.XMLString()
        End If

        Return ret_val
    End Function
    ''' <summary>
    ''' Fills the header, subject, sales rows and purchase rows for the period that starts at
    ''' lObjOkresOd.MinDate and ends at lObjOkresDo.MaxDate. lCelZlozenia goes straight into
    ''' CelZlozenia. The returned CRet is the result of the last document load that ran.
    ''' </summary>
    Public Function Fill(ByVal lObjOkresOd As COkres,
                         ByVal lObjOkresDo As COkres,
                         Optional ByVal lCelZlozenia As Integer = 1) As CRet
        Dim ret_val As New CRet

        Dim DtDok As New DataTable
        Dim DrDok As DataRow = Nothing

        Dim objDokument As CDokumentVat = Nothing

        Dim l_lp_ As Integer = 0
        Dim lTmpDec As Decimal = 0
        ' Nothing assigned to a Decimal is zero, so both totals start at 0.
        Dim lTotalPodatekNaliczony As Decimal = Nothing
        Dim lTotalPodatekNalezny As Decimal = Nothing

        Dim objSprzedazWiersz As CJpk_Vat_2_SprzedazWiersz = Nothing
        Dim objZakupWiersz As CJpk_Vat_2_ZakupWiersz = Nothing

        ' Fresh collections keep rows from a previous Fill out of the XML and out of the summary
        ' sums.
        SprzedazWiersze = New JPK.CJpk_ElementsCollection
        ZakupWiersze = New JPK.CJpk_ElementsCollection

        ' Fixed form identification; DataWytworzeniaJPK takes the local clock time at the moment
        ' of filling.
        Naglowek.KodFormularza.Value = "JPK_VAT"
        Naglowek.KodFormularza.kodSystemowy.Value = "JPK_VAT (2)"
        Naglowek.KodFormularza.wersjaSchemy.Value = "1-0"

        Naglowek.WariantFormularza.Value = "2"
        Naglowek.CelZlozenia.Value = lCelZlozenia
        Naglowek.DataWytworzeniaJPK.Value = Now
        Naglowek.DataOd.Value = lObjOkresOd.MinDate
        Naglowek.DataDo.Value = lObjOkresDo.MaxDate
        Naglowek.DomyslnyKodWaluty.Value = "PLN"
        Naglowek.KodUrzedu.Value = ObjApp.Config.FirmaUrzadSkarbowyKod

        ' A blank or whitespace-only office code only adds a warning; the empty value still goes
        ' into the header.
        If Trim(ObjApp.Config.FirmaUrzadSkarbowyKod) = "" Then CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak kodu US (Ustawienia->Konfiguracja programu)"))

        Podmiot1.IdentyfikatorPodmiotu.Nip.Value = ObjApp.Config.FirmaNip
        Podmiot1.IdentyfikatorPodmiotu.PelnaNazwa.Value = ObjApp.Config.FirmaNazwa
        Podmiot1.IdentyfikatorPodmiotu.Regon.Value = ObjApp.Config.FirmaRegon
        Podmiot1.AdresPodmiotu.KodKraju.Value = "PL"
        Podmiot1.AdresPodmiotu.Wojewodztwo.Value = ObjApp.Config.FirmaWojewodztwo
        Podmiot1.AdresPodmiotu.Powiat.Value = ObjApp.Config.FirmaPowiat
        Podmiot1.AdresPodmiotu.Gmina.Value = ObjApp.Config.FirmaGmina
        Podmiot1.AdresPodmiotu.Ulica.Value = ObjApp.Config.FirmaUlica
        Podmiot1.AdresPodmiotu.NrDomu.Value = ObjApp.Config.FirmaNrDomu
        Podmiot1.AdresPodmiotu.NrLokalu.Value = ObjApp.Config.FirmaNrLokalu
        Podmiot1.AdresPodmiotu.Miejscowosc.Value = ObjApp.Config.FirmaMiejscowosc
        Podmiot1.AdresPodmiotu.KodPocztowy.Value = ObjApp.Config.FirmaKodPocztowy
        Podmiot1.AdresPodmiotu.Poczta.Value = ObjApp.Config.FirmaPoczta

        ' The counter and the total are reset before each section, because the purchase part
        ' reuses the same variables.
        l_lp_ = 0
        lTotalPodatekNalezny = Nothing
        ' Both kind arguments are Sprzedaz for the sales register. DtDok receives the document
        ' rows, and success is reported through ret_val.BResult.
        ret_val = CRejestrVat.FillDTDokumentyVat(ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Sprzedaz, CRejestrVat.eRodzajVat.Sprzedaz, DtDok)
        If ret_val.BResult Then
            For Each DrDok In DtDok.Rows
                ' Column 0 of each row is read as the document id. Documents that load with Id 0
                ' or less are skipped without using a number, so LpSprzedazy stays consecutive
                ' from 1.
                objDokument = New CDokumentVat(CInt(DrDok.Item(0)))
                If objDokument.Id > 0 Then
                    l_lp_ += 1
                    objSprzedazWiersz = New CJpk_Vat_2_SprzedazWiersz
                    objSprzedazWiersz.LpSprzedazy.Value = l_lp_
                    objSprzedazWiersz.NrKontrahenta.Value = objDokument.PozycjaSlownika.Nip
                    ' A missing NIP warns with the contractor's name, but the row is still added
                    ' with an empty NrKontrahenta.
                    If Trim(objDokument.PozycjaSlownika.Nip) = "" Then CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak numeru NIP: " & objDokument.PozycjaSlownika.Nazwa))
                    objSprzedazWiersz.NazwaKontrahenta.Value = objDokument.PozycjaSlownika.Nazwa
                    ' The street and the post office are always joined with ", ", so the separator
                    ' appears even when one part is blank.
                    objSprzedazWiersz.AdresKontrahenta.Value = objDokument.PozycjaSlownika.Ulica & ", " & objDokument.PozycjaSlownika.Poczta
                    objSprzedazWiersz.DowodSprzedazy.Value = objDokument.NrDokumentu
                    objSprzedazWiersz.DataWystawienia.Value = objDokument.DataDokumentu
                    objSprzedazWiersz.DataSprzedazy.Value = objDokument.DataZdarzenia
                    ' Each amount below asks the document for its net or VAT value, limited to one
                    ' tax type, and often to one rate and PTU kind, within the same period bounds.
                    objSprzedazWiersz.K_10.Value = objDokument.WrNettoTypVatTypPtu(CTypVat.eTypPod.SprzedazTowUslKraj, CStawkaVat.eTypPtu.Zwolnione, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_11.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazTowUslZagranica, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_12.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, lObjOkresOd, lObjOkresDo)
                    ' K_11 is reported with K_12 included. For example, a K_11 base of 100 and a
                    ' K_12 of 40 give K_11 = 140 while K_12 stays 40.
                    objSprzedazWiersz.K_11.Value += objSprzedazWiersz.K_12.Value 'suma K_11 i K_12 wg instrukcji wypełnienia JPK
                    ' K_14 is always 0 here, so adding it leaves K_13 as the 0% taxed domestic
                    ' net.
                    objSprzedazWiersz.K_13.Value = objDokument.WrNettoStawkaTypPtuTypVat(0, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_14.Value = 0
                    objSprzedazWiersz.K_13.Value += objSprzedazWiersz.K_14.Value 'suma K_13 i K_14 wg instrukcji wypełnienia JPK
                    objSprzedazWiersz.K_15.Value = objDokument.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_16.Value = objDokument.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    ' Only VAT amounts feed PodatekNalezny; net-only fields such as K_10 to K_15,
                    ' K_17, K_19 and K_21 to K_23 do not.
                    lTotalPodatekNalezny += objSprzedazWiersz.K_16.Value
                    lTmpDec = Nothing
                    ' The 7% and 8% rates share one field pair. For example, net amounts of 100 at
                    ' 7% and 200 at 8% give K_17 = 300, and K_18 likewise sums both VAT amounts.
                    lTmpDec = objDokument.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    lTmpDec += objDokument.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_17.Value = lTmpDec
                    lTmpDec = Nothing
                    lTmpDec = objDokument.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    lTmpDec += objDokument.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_18.Value = lTmpDec
                    lTotalPodatekNalezny += objSprzedazWiersz.K_18.Value

                    lTmpDec = Nothing
                    ' The 22% and 23% rates are merged the same way into K_19 for net and K_20 for
                    ' VAT.
                    lTmpDec = objDokument.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    lTmpDec += objDokument.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_19.Value = lTmpDec
                    lTmpDec = Nothing
                    lTmpDec = objDokument.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    lTmpDec += objDokument.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_20.Value = lTmpDec
                    lTotalPodatekNalezny += objSprzedazWiersz.K_20.Value
                    ' These three tax types contribute net amounts only, so nothing is added to
                    ' the total.
                    objSprzedazWiersz.K_21.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTow, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_22.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazEksport, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_23.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)
                    ' For the acquisition and import types, the net and VAT are read separately
                    ' from the same tax type, and the VAT side is added to the total.
                    objSprzedazWiersz.K_24.Value = objDokument.WrVatTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNalezny += objSprzedazWiersz.K_24.Value
                    objSprzedazWiersz.K_25.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_26.Value = objDokument.WrVatTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNalezny += objSprzedazWiersz.K_26.Value
                    objSprzedazWiersz.K_27.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_28.Value = objDokument.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNalezny += objSprzedazWiersz.K_28.Value
                    objSprzedazWiersz.K_29.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_30.Value = objDokument.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNalezny += objSprzedazWiersz.K_30.Value
                    objSprzedazWiersz.K_31.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_32.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_33.Value = objDokument.WrVatTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNalezny += objSprzedazWiersz.K_33.Value
                    objSprzedazWiersz.K_34.Value = objDokument.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, lObjOkresOd, lObjOkresDo)
                    objSprzedazWiersz.K_35.Value = objDokument.WrVatTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNalezny += objSprzedazWiersz.K_35.Value
                    ' K_36 and K_37 carry VAT only, and both are added to the total.
                    objSprzedazWiersz.K_36.Value = objDokument.WrVatTypVat(CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNalezny += objSprzedazWiersz.K_36.Value
                    objSprzedazWiersz.K_37.Value = objDokument.WrVatTypVat(CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNalezny += objSprzedazWiersz.K_37.Value
                    objSprzedazWiersz.K_38.Value = objDokument.WrVatTypVat(CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, lObjOkresOd, lObjOkresDo)
                    ' K_38 lowers the output tax. For example, K_16 = 5, K_20 = 23 and K_38 = 10
                    ' add 18 to PodatekNalezny.
                    lTotalPodatekNalezny -= objSprzedazWiersz.K_38.Value
                    ' K_39 is fixed at 0, so subtracting it leaves the total unchanged.
                    objSprzedazWiersz.K_39.Value = 0
                    lTotalPodatekNalezny -= objSprzedazWiersz.K_39.Value


                    SprzedazWiersze.Add(objSprzedazWiersz)
                End If
            Next
        End If

        ' The control values are set even when the load failed; they then show zero rows and a
        ' zero total, because nothing was added.
        SprzedazCtrl.LiczbaWierszySprzedazy.Value = l_lp_
        SprzedazCtrl.PodatekNalezny.Value = lTotalPodatekNalezny
        ' A failed sales load stops here, so the purchase rows, ZakupCtrl and the purchase
        ' warnings are not produced.
        If Not ret_val.BResult Then Return ret_val

        l_lp_ = 0
        lTotalPodatekNaliczony = Nothing
        ' A new table keeps the sales rows out of the purchase load.
        DtDok = New DataTable
        ' The purchase section covers document kinds from Zakup through Inne, so correction-type
        ' documents also land in ZakupWiersze.
        ret_val = CRejestrVat.FillDTDokumentyVat(ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Zakup, CRejestrVat.eRodzajVat.Inne, DtDok)
        If ret_val.BResult Then
            ' The same skip rule as the sales loop applies: rows with Id 0 or less get no LpZakupu
            ' number.
            For Each DrDok In DtDok.Rows
                objDokument = New CDokumentVat(CInt(DrDok.Item(0)))
                If objDokument.Id > 0 Then
                    l_lp_ += 1
                    objZakupWiersz = New CJpk_Vat_2_ZakupWiersz
                    objZakupWiersz.LpZakupu.Value = l_lp_
                    objZakupWiersz.NrDostawcy.Value = objDokument.PozycjaSlownika.Nip
                    If Trim(objDokument.PozycjaSlownika.Nip) = "" Then CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak numeru NIP: " & objDokument.PozycjaSlownika.Nazwa))
                    objZakupWiersz.NazwaDostawcy.Value = objDokument.PozycjaSlownika.Nazwa
                    objZakupWiersz.AdresDostawcy.Value = objDokument.PozycjaSlownika.Ulica & ", " & objDokument.PozycjaSlownika.Poczta
                    objZakupWiersz.DowodZakupu.Value = objDokument.NrDokumentu
                    objZakupWiersz.DataZakupu.Value = objDokument.DataDokumentu
                    objZakupWiersz.DataWplywu.Value = objDokument.DataZdarzenia
                    ' Each field pair adds the deductible amounts of two tax types; K_43 and K_44
                    ' take both fixed-asset purchase types.
                    lTmpDec = Nothing
                    lTmpDec += objDokument.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    lTmpDec += objDokument.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    objZakupWiersz.K_43.Value = lTmpDec
                    lTmpDec = Nothing
                    lTmpDec += objDokument.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    lTmpDec += objDokument.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    objZakupWiersz.K_44.Value = lTmpDec
                    ' Only the deductible VAT fields K_44, K_46 and K_47 to K_50 feed
                    ' PodatekNaliczony; the net fields K_43 and K_45 do not.
                    lTotalPodatekNaliczony += objZakupWiersz.K_44.Value
                    lTmpDec = Nothing
                    ' K_45 and K_46 combine the two other-purchase types in the same way as the
                    ' fixed-asset pair above.
                    lTmpDec += objDokument.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    lTmpDec += objDokument.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    objZakupWiersz.K_45.Value = lTmpDec
                    lTmpDec = Nothing
                    lTmpDec += objDokument.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    lTmpDec += objDokument.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    objZakupWiersz.K_46.Value = lTmpDec
                    lTotalPodatekNaliczony += objZakupWiersz.K_46.Value

                    ' K_47 to K_50 are VAT-only correction amounts, each added to the total as
                    ' returned, so a negative correction lowers it.
                    objZakupWiersz.K_47.Value = objDokument.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_NabSrTrw, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNaliczony += objZakupWiersz.K_47.Value
                    objZakupWiersz.K_48.Value = objDokument.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_PozNab, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNaliczony += objZakupWiersz.K_48.Value
                    objZakupWiersz.K_49.Value = objDokument.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNaliczony += objZakupWiersz.K_49.Value
                    objZakupWiersz.K_50.Value = objDokument.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, lObjOkresOd, lObjOkresDo)
                    lTotalPodatekNaliczony += objZakupWiersz.K_50.Value

                    ZakupWiersze.Add(objZakupWiersz)
                End If
            Next
        End If

        ' LiczbaWierszyZakupow equals the number of rows added, because l_lp_ grows only when a
        ' row is built.
        ZakupCtrl.LiczbaWierszyZakupow.Value = l_lp_
        ZakupCtrl.PodatekNaliczony.Value = lTotalPodatekNaliczony

        ' On success this returns the purchase load's CRet; a failure of that load still leaves
        ' the purchase control values set.
        Return ret_val
    End Function
    ''' <summary>
    ''' Adds up one named decimal field over all sales rows through GetDecFieldValue, and returns 0
    ''' when there are no rows. Every element is read as a CJpk_Vat_2_SprzedazWiersz.
    ''' </summary>
    Friend Function SumWierszeSprzedaz(lStrFieldName As String) As Decimal
        Dim ret_val As Decimal = 0

        Dim objWiersz As CJpk_Vat_2_SprzedazWiersz = Nothing

        For Each objWiersz In SprzedazWiersze
            ret_val += objWiersz.GetDecFieldValue(lStrFieldName)
        Next

        Return ret_val
    End Function
    ''' <summary>
    ''' Works like SumWierszeSprzedaz, but over the purchase rows.
    ''' </summary>
    Friend Function SumWierszeZakup(lStrFieldName As String) As Decimal
        Dim ret_val As Decimal = 0

        Dim objWiersz As CJpk_Vat_2_ZakupWiersz = Nothing

        For Each objWiersz In ZakupWiersze
            ret_val += objWiersz.GetDecFieldValue(lStrFieldName)
        Next

        Return ret_val
    End Function
    ''' <summary>
    ''' Builds read-only summary lines from the current rows. Amounts are shown grouped in threes
    ''' with spaces and two decimals, so 1234567.5 appears as 1 234 567.50.
    ''' </summary>
    Friend Function GetCollInfoListItems() As Collection
        Dim ret_val As New Collection

        ' The column sums are recomputed from the rows on each call. Because K_11 and K_13 already
        ' include K_12 and K_14, those sums include them too.
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_10: " & Format(SumWierszeSprzedaz("K_10"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_11: " & Format(SumWierszeSprzedaz("K_11"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_12: " & Format(SumWierszeSprzedaz("K_12"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_13: " & Format(SumWierszeSprzedaz("K_13"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_14: " & Format(SumWierszeSprzedaz("K_14"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_15: " & Format(SumWierszeSprzedaz("K_15"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_16: " & Format(SumWierszeSprzedaz("K_16"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_17: " & Format(SumWierszeSprzedaz("K_17"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_18: " & Format(SumWierszeSprzedaz("K_18"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_19: " & Format(SumWierszeSprzedaz("K_19"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_20: " & Format(SumWierszeSprzedaz("K_20"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_21: " & Format(SumWierszeSprzedaz("K_21"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_22: " & Format(SumWierszeSprzedaz("K_22"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_23: " & Format(SumWierszeSprzedaz("K_23"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_24: " & Format(SumWierszeSprzedaz("K_24"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_25: " & Format(SumWierszeSprzedaz("K_25"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_26: " & Format(SumWierszeSprzedaz("K_26"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_27: " & Format(SumWierszeSprzedaz("K_27"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_28: " & Format(SumWierszeSprzedaz("K_28"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_29: " & Format(SumWierszeSprzedaz("K_29"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_30: " & Format(SumWierszeSprzedaz("K_30"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_31: " & Format(SumWierszeSprzedaz("K_31"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_32: " & Format(SumWierszeSprzedaz("K_32"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_33: " & Format(SumWierszeSprzedaz("K_33"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_34: " & Format(SumWierszeSprzedaz("K_34"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_35: " & Format(SumWierszeSprzedaz("K_35"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_36: " & Format(SumWierszeSprzedaz("K_36"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_37: " & Format(SumWierszeSprzedaz("K_37"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_38: " & Format(SumWierszeSprzedaz("K_38"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_39: " & Format(SumWierszeSprzedaz("K_39"), "### ### ##0.00")))

        ' The count and the tax total come from SprzedazCtrl as Fill left them. PodatekNalezny
        ' should match the summed VAT columns, with K_38 and K_39 subtracted.
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy sprzedaży: " & SprzedazCtrl.LiczbaWierszySprzedazy.Value))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek należny: " & Format(SprzedazCtrl.PodatekNalezny.Value, "### ### ##0.00")))
        ' The empty Info item separates the sales block from the purchase block in the displayed
        ' list.
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))

        ' The purchase sums cover only K_43 to K_50, the fields that Fill assigns for purchase
        ' rows.
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_43: " & Format(SumWierszeZakup("K_43"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_44: " & Format(SumWierszeZakup("K_44"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_45: " & Format(SumWierszeZakup("K_45"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_46: " & Format(SumWierszeZakup("K_46"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_47: " & Format(SumWierszeZakup("K_47"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_48: " & Format(SumWierszeZakup("K_48"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_49: " & Format(SumWierszeZakup("K_49"), "### ### ##0.00")))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_50: " & Format(SumWierszeZakup("K_50"), "### ### ##0.00")))

        ' The count and PodatekNaliczony are read from ZakupCtrl; the latter should equal the sum
        ' of the K_44, K_46 and K_47 to K_50 lines above.
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy zakupu: " & ZakupCtrl.LiczbaWierszyZakupow.Value))
        ret_val.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek naliczony: " & Format(ZakupCtrl.PodatekNaliczony.Value, "### ### ##0.00")))

        Return ret_val
    End Function
End Class
End Namespace
