' Builds a JPK_VAT XML document for a range of periods. Fill first copies company data from
' ObjApp.Config into the header and subject parts. It then loads sales and purchase VAT documents
' from ObjApp.Db and turns each one into a numbered row of amount fields, keeping a running tax
' total for each control element. XMLAttributes and XMLValue concatenate the namespace attributes
' and the children's XML strings in a fixed order under the "JPK" element. Fill must run before
' output or row sums mean anything, because the rows and control values are set only there.
Imports torlerel.JPK

Namespace JPK_VAT_1
''' <summary>
''' Root element: the constructor passes "JPK" to the base as the element name, and the public
''' fields below are the attributes and children that the two overrides serialise.
''' </summary>
Public Class CJpk_Vat_1
    Inherits CBaseJpkElement

    ''' <summary>
    ''' Namespace declaration emitted first by XMLAttributes; its value is fixed when the object is
    ''' built and Fill never changes it.
    ''' </summary>
    Public xmlns_etd As New CJpkElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/")
    Public xmlns As New CJpkElementAttrib("xmlns", "http://jpk.mf.gov.pl/wzor/2016/03/09/03094/")

    ''' <summary>
    ''' Header part, created once with the object; each call to Fill overwrites its values in place
    ''' instead of replacing it.
    ''' </summary>
    Public Naglowek As New JPK_VAT.TNaglowek

    Public Podmiot1 As New JPK_VAT.CJpk_Vat_Podmiot1

    ''' <summary>
    ''' Sales rows; Fill replaces this with a new empty collection before loading, so rows from an
    ''' earlier call never carry over.
    ''' </summary>
    Public SprzedazWiersze As New CJpk_ElementsCollection
    ''' <summary>
    ''' Control element for the sales rows, set after the sales loop with the row count and the
    ''' summed VAT columns.
    ''' </summary>
    Public SprzedazCtrl As New JPK_VAT.CJpk_Vat_SprzedazCtrl

    ''' <summary>
    ''' Purchase rows, replaced at the start of Fill in the same way as the sales rows.
    ''' </summary>
    Public ZakupWiersze As New CJpk_ElementsCollection
    Public ZakupCtrl As New JPK_VAT.CJpk_Vat_ZakupCtrl
    Public Sub New()
        MyBase.New("JPK")
    End Sub
    ''' <summary>
    ''' Returns both namespace attributes concatenated, xmlns:etd before xmlns, with no separator
    ''' added here, so any spacing must come from each attribute's own XMLString.
    ''' </summary>
    Public Overrides Function XMLAttributes() As String
        Dim lStrRet As String = ""
        lStrRet += xmlns_etd.XMLString
        lStrRet += xmlns.XMLString
        Return lStrRet
    End Function
    ''' <summary>
    ''' Builds the element content by concatenating the children's XML strings. Output order is
    ''' exactly the order of these lines: header, subject, sales rows, sales control, purchase rows,
    ''' purchase control. Reordering these lines reorders the XML.
    ''' </summary>
    Public Overrides Function XMLValue() As String
        Dim lStrRet As String = ""
        lStrRet += Naglowek.XMLString
        lStrRet += Podmiot1.XMLString
        lStrRet += SprzedazWiersze.XMLString
        lStrRet += SprzedazCtrl.XMLString
        lStrRet += ZakupWiersze.XMLString
        lStrRet += ZakupCtrl.XMLString
        Return lStrRet
    End Function
    ''' <summary>
    ''' Fills the whole document for the range lObjOkresOd to lObjOkresDo and returns the status of
    ''' the document queries; lCelZlozenia goes into the header unchanged and defaults to 1. There
    ''' is no early exit. When a query fails, the header, subject and both control elements are
    ''' still set, and the failed part gets no rows, a count of 0 and a total of 0.
    ''' </summary>
    Public Function Fill(ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres, Optional ByVal lCelZlozenia As Integer = 1) As CRet
        Dim lObjRet As New CRet
        Dim lDtRes As New DataTable
        Dim lDrRes As DataRow = Nothing
        Dim lObjDokVat As CDokumentVat = Nothing

        ' Row counter shared by both loops. It numbers sales rows from 1 and, after a reset,
        ' purchase rows from 1; its final value becomes each control element's row count.
        Dim lLngLpSprzedaz As Integer = 0
        ' Scratch sum for columns that combine two calls; Nothing for a Decimal is 0 in VB, and it
        ' is set to 0 again before each use.
        Dim lDecForSum As Decimal = Nothing
        ' Running tax total, used first for the sales control and then, after a reset, for the
        ' purchase control.
        Dim lDecPodatekNalezny As Decimal = Nothing

        Dim lObjSprzedazWiersz As CJpk_Vat_1_SprzedazWiersz = Nothing
        Dim lObjZakupWiersz As CJpk_Vat_1_ZakupWiersz = Nothing

        ' New collections rather than cleared ones, so a second call starts from zero rows; any
        ' reference to the old collections still sees the old rows.
        SprzedazWiersze = New CJpk_ElementsCollection
        ZakupWiersze = New CJpk_ElementsCollection


        ' Fixed form identification values; only CelZlozenia and the creation time differ between
        ' calls.
        Naglowek.KodFormularza.Value = "JPK_VAT"
        Naglowek.KodFormularza.wersjaSchemy.Value = "1-0"
        Naglowek.KodFormularza.kodSystemowy.Value = "JPK_VAT (1)"
        Naglowek.WariantFormularza.Value = "1"
        Naglowek.CelZlozenia.Value = lCelZlozenia
        ' Creation time is the local clock at the moment Fill runs.
        Naglowek.DataWytworzeniaJPK.Value = Now


        ' The header range runs from the start period's MinDate to the end period's MaxDate. The
        ' two period objects themselves, not these dates, are what the queries and every amount
        ' call below receive.
        Naglowek.DataOd.Value = lObjOkresOd.MinDate
        Naglowek.DataDo.Value = lObjOkresDo.MaxDate

        Naglowek.DomyslnyKodWaluty.Value = "PLN"
        ' Company data is read from ObjApp.Config on each call, so config changes appear the next
        ' time Fill runs.
        Naglowek.KodUrzedu.Value = ObjApp.Config.FirmaUrzadSkarbowyKod

        Podmiot1.IdentyfikatorPodmiotu.Nip.Value = ObjApp.Config.FirmaNip
        Podmiot1.IdentyfikatorPodmiotu.PelnaNazwa.Value = ObjApp.Config.FirmaNazwa
        Podmiot1.IdentyfikatorPodmiotu.Regon.Value = ObjApp.Config.FirmaRegon

        ' The country code is fixed, and every other address field is copied one by one from the
        ' config.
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


        '------- podatek należny
        lLngLpSprzedaz = 0
        lDecPodatekNalezny = 0
        ' Sales query: both kind arguments are Sprzedaz, so only the sales kind is requested; the
        ' result lands in lDtRes, and BResult decides whether any rows are built.
        lObjRet = CRejestrVat.FillDTDokumentyVat(ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Sprzedaz, CRejestrVat.eRodzajVat.Sprzedaz, lDtRes)
        If lObjRet.BResult Then
            For Each lDrRes In lDtRes.Rows
                ' Each document is loaded by the id in the first column of its row; CInt throws if
                ' that column holds DBNull or a value that cannot be converted.
                lObjDokVat = New CDokumentVat(CInt(lDrRes.Item(0)))
                ' A document that loads with Id 0 or below is skipped without using a number, so
                ' numbering stays gapless. If the second of three documents fails this check, the
                ' rows are numbered 1 and 2.
                If lObjDokVat.Id > 0 Then
                    lLngLpSprzedaz += 1
                    lObjSprzedazWiersz = New CJpk_Vat_1_SprzedazWiersz
                    lObjSprzedazWiersz.LpSprzedazy.Value = lLngLpSprzedaz
                    ' DataSprzedazy takes the event date, while DataWystawienia takes the document
                    ' date.
                    lObjSprzedazWiersz.DataSprzedazy.Value = lObjDokVat.DataZdarzenia
                    lObjSprzedazWiersz.DataWystawienia.Value = lObjDokVat.DataDokumentu
                    lObjSprzedazWiersz.NrDokumentu.Value = lObjDokVat.NrDokumentu
                    lObjSprzedazWiersz.NazwaNabywcy.Value = lObjDokVat.PozycjaSlownika.Nazwa
                    ' Street and post are joined with a comma and space, so "A" and "B" give "A,
                    ' B"; empty parts still leave the ", " in place.
                    lObjSprzedazWiersz.AdresNabywcy.Value = lObjDokVat.PozycjaSlownika.Ulica & ", " & lObjDokVat.PozycjaSlownika.Poczta

                    ' Net of domestic sales filtered by both the VAT type and the exempt PTU type,
                    ' unlike the rate columns below, which use the taxed PTU type.
                    lObjSprzedazWiersz.K_10.Value = lObjDokVat.WrNettoTypVatTypPtu(CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                        , CStawkaVat.eTypPtu.Zwolnione _
                                                                        , lObjOkresOd _
                                                                        , lObjOkresDo)
                    lObjSprzedazWiersz.K_11.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazTowUslZagranica _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)


                    ' K_12 and K_14 are always written as 0 rather than read from the document.
                    lObjSprzedazWiersz.K_12.Value = 0

                    ' Rate columns pass the rate first, then the taxed PTU type and the domestic
                    ' sales type; K_13 asks for rate 0.
                    lObjSprzedazWiersz.K_13.Value = lObjDokVat.WrNettoStawkaTypPtuTypVat(0, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    lObjSprzedazWiersz.K_14.Value = 0

                    lObjSprzedazWiersz.K_15.Value = lObjDokVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    ' K_15 and K_16 are the net and VAT at rate 5. As with every net/VAT pair,
                    ' only the VAT is added to the running total.
                    lObjSprzedazWiersz.K_16.Value = lObjDokVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane _
                                                                            , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                            , lObjOkresOd _
                                                                            , lObjOkresDo)
                    ' The sales total collects only these VAT columns: K_16, K_18, K_20, K_24,
                    ' K_26, K_28, K_30, K_33, K_35, K_36 and K_37.
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_16.Value

                    lDecForSum = 0
                    ' Two rates share one column: net at rate 7 plus net at rate 8, so 100 at 7
                    ' and 50 at 8 give K_17 = 150.
                    lDecForSum = lObjDokVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecForSum += lObjDokVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lObjSprzedazWiersz.K_17.Value = lDecForSum

                    lDecForSum = 0
                    ' K_18 merges the VAT of rates 7 and 8 the same way; 7 and 4 give 11, which
                    ' then goes into the running total.
                    lDecForSum = lObjDokVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecForSum += lObjDokVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lObjSprzedazWiersz.K_18.Value = lDecForSum
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_18.Value

                    lDecForSum = 0
                    ' K_19 and K_20 merge rates 22 and 23 in the same net-then-VAT pattern, and
                    ' only K_20 is totalled.
                    lDecForSum = lObjDokVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecForSum += lObjDokVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lObjSprzedazWiersz.K_19.Value = lDecForSum


                    lDecForSum = 0
                    lDecForSum = lObjDokVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecForSum += lObjDokVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane _
                                                                           , CTypVat.eTypPod.SprzedazTowUslKraj _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lObjSprzedazWiersz.K_20.Value = lDecForSum
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_20.Value

                    ' From here on, columns are selected by VAT type alone, with no rate or PTU
                    ' filter. K_21 and K_22 are net only and stay out of the total.
                    lObjSprzedazWiersz.K_21.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTow _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    lObjSprzedazWiersz.K_22.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazEksport _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    lObjSprzedazWiersz.K_23.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    ' One VAT type feeds a pair of columns: net in K_23, VAT in K_24, and only the
                    ' VAT is totalled. K_25/K_26, K_27/K_28, K_29/K_30, K_32/K_33 and K_34/K_35
                    ' pair up the same way.
                    lObjSprzedazWiersz.K_24.Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_24.Value

                    lObjSprzedazWiersz.K_25.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    lObjSprzedazWiersz.K_26.Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_26.Value

                    lObjSprzedazWiersz.K_27.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    lObjSprzedazWiersz.K_28.Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_28.Value

                    lObjSprzedazWiersz.K_29.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    lObjSprzedazWiersz.K_30.Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_30.Value

                    ' K_31 is a net-only column with no VAT column beside it.
                    lObjSprzedazWiersz.K_31.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    lObjSprzedazWiersz.K_32.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    lObjSprzedazWiersz.K_33.Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_33.Value

                    lObjSprzedazWiersz.K_34.Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    lObjSprzedazWiersz.K_35.Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_35.Value

                    ' K_36 and K_37 are VAT-only columns, and each is added to the total.
                    lObjSprzedazWiersz.K_36.Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5 _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_36.Value

                    lObjSprzedazWiersz.K_37.Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6 _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)
                    lDecPodatekNalezny += lObjSprzedazWiersz.K_37.Value

                    lObjSprzedazWiersz.K_38.Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4 _
                                                                           , lObjOkresOd _
                                                                           , lObjOkresDo)

                    ' A row is added only after all its columns are set, and only for documents
                    ' that passed the Id check.
                    SprzedazWiersze.Add(lObjSprzedazWiersz)

                End If
            Next

        End If
        ' Set even when the sales query failed, giving 0 rows and 0 tax. Across two documents,
        ' K_16 = 5 on one and K_20 = 23 plus K_36 = 2 on the other give PodatekNalezny = 30.
        SprzedazCtrl.LiczbaWierszySprzedazy.Value = lLngLpSprzedaz
        SprzedazCtrl.PodatekNalezny.Value = lDecPodatekNalezny


        '------- podatek naliczony
        lLngLpSprzedaz = 0
        ' The counter and total restart at 0 for the purchase pass; without this reset the
        ' purchase control would include the sales values.
        lDecPodatekNalezny = 0
        ' The purchase query gets a fresh table rather than the one still holding the sales rows.
        lDtRes = New DataTable
        ' Purchases also take the Inne kind, which is what K_46 to K_48 read. The sales result is
        ' kept, so a failed sales query is returned even when this one succeeds.
        Dim lObjRetSprzedaz As CRet = lObjRet
        lObjRet = CRejestrVat.FillDTDokumentyVat(ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Zakup, CRejestrVat.eRodzajVat.Inne, lDtRes)
        If lObjRet.BResult Then
            For Each lDrRes In lDtRes.Rows
                ' Same id loading and Id check as the sales loop, with its own numbering starting
                ' at 1.
                lObjDokVat = New CDokumentVat(CInt(lDrRes.Item(0)))
                If lObjDokVat.Id > 0 Then
                    lLngLpSprzedaz += 1
                    lObjZakupWiersz = New CJpk_Vat_1_ZakupWiersz
                    lObjZakupWiersz.LpZakupu.Value = lLngLpSprzedaz
                    ' Issuer fields come from the document's dictionary entry: the address is
                    ' joined as for sales, and NrIdWystawcy takes the entry's Nip.
                    lObjZakupWiersz.NazwaWystawcy.Value = lObjDokVat.PozycjaSlownika.Nazwa
                    lObjZakupWiersz.AdresWystawcy.Value = lObjDokVat.PozycjaSlownika.Ulica & ", " & lObjDokVat.PozycjaSlownika.Poczta
                    lObjZakupWiersz.NrIdWystawcy.Value = lObjDokVat.PozycjaSlownika.Nip
                    lObjZakupWiersz.NrFaktury.Value = lObjDokVat.NrDokumentu
                    lObjZakupWiersz.DataWplywuFaktury.Value = lObjDokVat.DataZdarzenia

                    ' Purchase columns use the deductible-amount calls (DoOdl) instead of the
                    ' plain net and VAT calls used for sales.
                    lDecForSum = 0
                    lDecForSum += lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp _
                                                  , lObjOkresOd _
                                                  , lObjOkresDo)
                    lDecForSum += lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp _
                                                  , lObjOkresOd _
                                                  , lObjOkresDo)
                    ' K_42 adds the deductible net of two VAT types, so 300 and 200 give 500.
                    lObjZakupWiersz.K_42.Value = lDecForSum

                    lDecForSum = 0
                    ' K_43 sums the deductible VAT of the same two types and is added to the
                    ' purchase total; the net columns K_42 and K_44 are not.
                    lDecForSum += lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp _
                                                  , lObjOkresOd _
                                                  , lObjOkresDo)
                    lDecForSum += lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp _
                                                  , lObjOkresOd _
                                                  , lObjOkresDo)
                    lObjZakupWiersz.K_43.Value = lDecForSum
                    lDecPodatekNalezny += lObjZakupWiersz.K_43.Value


                    lDecForSum = 0
                    ' K_44 and K_45 repeat the same net-then-VAT pattern with a second pair of VAT
                    ' types.
                    lDecForSum += lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp _
                                                    , lObjOkresOd _
                                                    , lObjOkresDo)
                    lDecForSum += lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp _
                                                    , lObjOkresOd _
                                                    , lObjOkresDo)

                    lObjZakupWiersz.K_44.Value = lDecForSum

                    lDecForSum = 0
                    lDecForSum += lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp _
                                                                        , lObjOkresOd _
                                                                        , lObjOkresDo)
                    lDecForSum += lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp _
                                                                        , lObjOkresOd _
                                                                        , lObjOkresDo)

                    lObjZakupWiersz.K_45.Value = lDecForSum
                    lDecPodatekNalezny += lObjZakupWiersz.K_45.Value

                    ' K_46 to K_48 are VAT-only columns. Each reads one of the Inne types, and
                    ' each is added to the total.
                    lObjZakupWiersz.K_46.Value = lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_NabSrTrw _
                                                                        , lObjOkresOd _
                                                                        , lObjOkresDo)
                    lDecPodatekNalezny += lObjZakupWiersz.K_46.Value


                    lObjZakupWiersz.K_47.Value = lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_PozNab _
                                                                       , lObjOkresOd _
                                                                       , lObjOkresDo)
                    lDecPodatekNalezny += lObjZakupWiersz.K_47.Value

                    lObjZakupWiersz.K_48.Value = lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1 _
                                                                       , lObjOkresOd _
                                                                       , lObjOkresDo)
                    lDecPodatekNalezny += lObjZakupWiersz.K_48.Value

                    ZakupWiersze.Add(lObjZakupWiersz)
                End If
            Next
        End If
        ' The purchase control gets the purchase row count and the sum of K_43, K_45, K_46, K_47
        ' and K_48; 50 in K_43 plus 10 in K_47 give PodatekNaliczony = 60.
        ZakupCtrl.LiczbaWierszyZakupow.Value = lLngLpSprzedaz
        ZakupCtrl.PodatekNaliczony.Value = lDecPodatekNalezny
        ' If both queries fail, the sales result is the one returned; when sales succeeded, the
        ' caller sees the purchase query's result, success or failure.
        If Not lObjRetSprzedaz.BResult Then Return lObjRetSprzedaz
        Return lObjRet
    End Function
    ''' <summary>
    ''' Sums one named decimal field over the current sales rows through GetDecFieldValue; with no
    ''' rows, or before Fill runs, the result is 0. For Each converts each element to
    ''' CJpk_Vat_1_SprzedazWiersz, so an element of any other type would throw.
    ''' </summary>
    Friend Function SumWierszeSprzedaz(ByVal lStrFieldName As String) As Decimal
        SumWierszeSprzedaz = 0
        Dim lObjWiersz As CJpk_Vat_1_SprzedazWiersz = Nothing
        For Each lObjWiersz In SprzedazWiersze
            SumWierszeSprzedaz += lObjWiersz.GetDecFieldValue(lStrFieldName)
        Next
    End Function
    ''' <summary>
    ''' Same summation over the purchase rows, with each element taken as CJpk_Vat_1_ZakupWiersz.
    ''' </summary>
    Friend Function SumWierszeZakup(ByVal lStrFieldName As String) As Decimal
        SumWierszeZakup = 0
        Dim lObjWiersz As CJpk_Vat_1_ZakupWiersz = Nothing
        For Each lObjWiersz In ZakupWiersze
            SumWierszeZakup += lObjWiersz.GetDecFieldValue(lStrFieldName)
        Next
    End Function
End Class
End Namespace
