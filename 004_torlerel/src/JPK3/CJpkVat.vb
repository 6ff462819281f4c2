' Builds a JPK VAT XML document from the VAT documents of a range of periods. The constructor
' creates the root element with its namespace declarations and the Naglowek and Podmiot1 children.
' Fill writes the header and runs two queries, sales and then purchases. For each loaded document
' it appends a SprzedazWiersz or ZakupWiersz row whose K_ fields come from that document's amount
' methods, then adds a SprzedazCtrl or ZakupCtrl element holding the row count and the tax total
' built up in the loop. GetCollInfoListItems reads back per-field sums over those rows and the
' control values, so it only reports the sections that Fill created. Fill only adds elements and
' warnings and never removes them.
Imports torlerel.PVXML
Imports torlerel.JPK3
Imports System.Xml

Namespace JPK3

    ''' <summary>
    ''' The root element is built through the base constructor with the name JPK and the prefix tns.
    ''' Child elements live in the inherited Elements list and are found again by name through the
    ''' default indexer, as in Me("Naglowek")("DataOd").
    ''' </summary>
    Public Class CJpkVat
        Inherits CBaseXmlElement

        ''' <summary>
        ''' Naglowek and Podmiot1 are added here, so they come before every row and control element
        ''' that Fill appends later in Elements.
        ''' </summary>
        Sub New()
            MyBase.New("JPK", "tns")

            ' The namespace bindings are added as ordinary attributes named xmlns:etd, xmlns:tns
            ' and xmlns:xsi. The tns binding covers the prefix passed to the base constructor.
            Attribs.Add(New CXmlElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/"))
            Attribs.Add(New CXmlElementAttrib("xmlns:tns", "http://jpk.mf.gov.pl/wzor/2017/11/13/1113/"))
            Attribs.Add(New CXmlElementAttrib("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance"))

            Elements.Add(New TNaglowek())
            Elements.Add(New Podmiot1())

            ' Gives each new instance an empty warnings collection. Fill only adds to it, so
            ' warnings build up across calls on the same instance.
            CollWarningMessages = New Collection
        End Sub

        ''' <summary>
        ''' Holds Uwaga-type CInfoListItem entries, one for each sales or purchase row whose
        ''' contractor NIP is empty after spaces and hyphens are removed. The row is still written
        ''' in that case.
        ''' </summary>
        Public CollWarningMessages As Collection = New Collection

        ''' <summary>
        ''' lCelZlozenia defaults to 1 and goes straight into the header. If a query fails or
        ''' returns no rows, that section gets neither rows nor a control element. The returned CRet
        ''' is the sales result when that query failed, and otherwise the purchase result.
        ''' </summary>
        Public Function Fill(ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres, Optional ByVal lCelZlozenia As Integer = 1) As CRet
            Dim lObjRet As CRet = New CRet
            Dim lDtVat As DataTable = New DataTable
            Dim lDrVat As DataRow = Nothing
            Dim lObjDokVat As CDokumentVat = Nothing
            Dim lLngCounter As Integer = 0
            Dim lDecWrNetto61 As Decimal = 0
            Dim lDecWrVat As Decimal = 0
            Dim lStrTemp As String = ""
            Dim lObjSprzedazWiersz As SprzedazWiersz = Nothing
            Dim lObjZakupWiersz As ZakupWiersz = Nothing


            ' The reported range runs from lObjOkresOd.MinDate() to lObjOkresDo.MaxDate(). The
            ' same two periods bound both queries and every amount call below.
            Me("Naglowek")("CelZlozenia").Value = lCelZlozenia
            Me("Naglowek")("DataOd").Value = lObjOkresOd.MinDate()
            Me("Naglowek")("DataDo").Value = lObjOkresDo.MaxDate()

            '--- Wypełnienie sprzedazy
            lLngCounter = 0
            ' The row counter numbers only documents whose Id is above 0. For example, returned
            ' ids 5, 0 and 9 give LpSprzedazy values 1 and 2 and a LiczbaWierszySprzedazy of 2.
            lDecWrVat = 0
            ' Sales pass Sprzedaz as both kind arguments. The resulting rows land in lDtVat, and
            ' the first column of each row is read as a document id.
            lObjRet = CRejestrVat.FillDTDokumentyVat(MdlMain.ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Sprzedaz, CRejestrVat.eRodzajVat.Sprzedaz, lDtVat)
            ' AndAlso keeps Rows from being read when the query failed. An empty result skips
            ' SprzedazCtrl as well, which also hides the sales block in GetCollInfoListItems.
            If lObjRet.BResult = True AndAlso lDtVat.Rows.Count > 0 Then
                For Each lDrVat In lDtVat.Rows
                    ' Each id goes through CInt and loads a CDokumentVat. Documents whose Id comes
                    ' back as 0 or less produce no row and leave the counter unchanged.
                    lObjDokVat = New CDokumentVat(CInt(lDrVat(0)))
                    If lObjDokVat.Id > 0 Then
                        lLngCounter = lLngCounter + 1

                        lObjSprzedazWiersz = New SprzedazWiersz()
                        lObjSprzedazWiersz("LpSprzedazy").Value = lLngCounter

                        ' The NIP is normalized by removing spaces and then hyphens, so "123-456
                        ' 78 90" becomes "1234567890".
                        lStrTemp = lObjDokVat.PozycjaSlownika.Nip.Replace(" ", "")
                        lStrTemp = lStrTemp.Replace("-", "")

                        lObjSprzedazWiersz("NrKontrahenta").Value = lStrTemp
                        If Trim(lStrTemp) = "" Then
                            CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Niewłaściwy numer NIP: " & lObjDokVat.PozycjaSlownika.Nazwa))
                        End If
                        lObjSprzedazWiersz("NazwaKontrahenta").Value = lObjDokVat.PozycjaSlownika.Nazwa
                        ' The address is the street and post office joined by ", ". When both are
                        ' empty, the value is just ", ".
                        lObjSprzedazWiersz("AdresKontrahenta").Value = lObjDokVat.PozycjaSlownika.Ulica & ", " & lObjDokVat.PozycjaSlownika.Poczta
                        lObjSprzedazWiersz("DowodSprzedazy").Value = lObjDokVat.NrDokumentu
                        lObjSprzedazWiersz("DataWystawienia").Value = lObjDokVat.DataDokumentu
                        lObjSprzedazWiersz("DataSprzedazy").Value = lObjDokVat.DataZdarzenia

                        '--- Uzupełnienie podsumowań K_10 - K_39
                        lObjSprzedazWiersz("K_10").Value = lObjDokVat.WrNettoTypVatTypPtu(CTypVat.eTypPod.SprzedazTowUslKraj, CStawkaVat.eTypPtu.Zwolnione, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_11").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazTowUslZagranica, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_12").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, lObjOkresOd, lObjOkresDo)
                        ' K_11 ends up as K_11 plus K_12, so the K_12 amount appears in both
                        ' fields. For example, 100 abroad and 40 under the K_12 type give K_11 =
                        ' 140 and K_12 = 40.
                        lObjSprzedazWiersz("K_11").Value += lObjSprzedazWiersz("K_12").Value
                        lObjSprzedazWiersz("K_13").Value = lObjDokVat.WrNettoStawkaTypPtuTypVat(0, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_14").Value = 0
                        lObjSprzedazWiersz("K_13").Value = lObjSprzedazWiersz("K_14").Value

                        ' K_15 and K_16 are the net and VAT amounts for rate argument 5,
                        ' restricted to taxed domestic sales.
                        lObjSprzedazWiersz("K_15").Value = lObjDokVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_16").Value = lObjDokVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                        ' lDecWrVat collects only the tax fields of each row. K_16, K_18, K_20,
                        ' K_24, K_26, K_28, K_30, K_33, K_35, K_36 and K_37 are added, and K_38
                        ' and K_39 are subtracted. For example, K_16 = 10, K_18 = 20 and K_38 = 5
                        ' add 25 to PodatekNalezny.
                        lDecWrVat += lObjSprzedazWiersz("K_16").Value

                        ' lDecWrNetto61 is a scratch total reset before each pair. Here it merges
                        ' the net amounts for rate arguments 7 and 8 into one field, so 100 at 7
                        ' plus 50 at 8 gives K_17 = 150.
                        lDecWrNetto61 = 0
                        lDecWrNetto61 = lObjDokVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lDecWrNetto61 += lObjDokVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                        lObjSprzedazWiersz("K_17").Value = lDecWrNetto61

                        ' The same merge is applied to the VAT amounts for rate arguments 7 and 8,
                        ' and the result goes into K_18.
                        lDecWrNetto61 = 0
                        lDecWrNetto61 = lObjDokVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lDecWrNetto61 += lObjDokVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                        lObjSprzedazWiersz("K_18").Value = lDecWrNetto61

                        lDecWrVat += lObjSprzedazWiersz("K_18").Value

                        ' Rate arguments 22 and 23 are merged the same way, with net amounts into
                        ' K_19 and VAT amounts into K_20.
                        lDecWrNetto61 = 0
                        lDecWrNetto61 = lObjDokVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lDecWrNetto61 += lObjDokVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                        lObjSprzedazWiersz("K_19").Value = lDecWrNetto61

                        lDecWrNetto61 = 0
                        lDecWrNetto61 = lObjDokVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lDecWrNetto61 += lObjDokVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                        lObjSprzedazWiersz("K_20").Value = lDecWrNetto61

                        lDecWrVat += lObjSprzedazWiersz("K_20").Value

                        ' K_21 and K_22 are net-only fields and never reach the tax total. K_23 is
                        ' paired with its VAT amount in K_24.
                        lObjSprzedazWiersz("K_21").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTow, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_22").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazEksport, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_23").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_24").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjSprzedazWiersz("K_24").Value
                        lObjSprzedazWiersz("K_25").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_26").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjSprzedazWiersz("K_26").Value

                        ' Each import-of-services type fills a net field and a VAT field, and only
                        ' the VAT half is added to the total.
                        lObjSprzedazWiersz("K_27").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_28").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjSprzedazWiersz("K_28").Value

                        lObjSprzedazWiersz("K_29").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_30").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjSprzedazWiersz("K_30").Value

                        ' K_31 is net only. K_32 and K_33 form a net and VAT pair for the
                        ' acquisition type.
                        lObjSprzedazWiersz("K_31").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_32").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_33").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjSprzedazWiersz("K_33").Value

                        lObjSprzedazWiersz("K_34").Value = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, lObjOkresOd, lObjOkresDo)
                        lObjSprzedazWiersz("K_35").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, lObjOkresOd, lObjOkresDo)

                        lDecWrVat += lObjSprzedazWiersz("K_35").Value

                        ' K_36 and K_37 are VAT-only fields with no net counterpart, and both
                        ' raise the total.
                        lObjSprzedazWiersz("K_36").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjSprzedazWiersz("K_36").Value

                        lObjSprzedazWiersz("K_37").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjSprzedazWiersz("K_37").Value

                        lObjSprzedazWiersz("K_38").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, lObjOkresOd, lObjOkresDo)
                        ' K_38 is the one computed amount that lowers PodatekNalezny instead of
                        ' raising it.
                        lDecWrVat -= lObjSprzedazWiersz("K_38").Value

                        ' K_39 is always 0 here, so subtracting it on the next step leaves the
                        ' total unchanged.
                        lObjSprzedazWiersz("K_39").Value = 0

                        lDecWrVat -= lObjSprzedazWiersz("K_39").Value

                        ' The row is appended only after all of its fields are set. Rows follow
                        ' the order of lDtVat.
                        Me.Elements.Add(lObjSprzedazWiersz)

                    End If
                Next

                ' The control element is added once, after the loop. Its count and tax come from
                ' the loop's running values and are not recomputed from the rows.
                Me.Elements.Add(New SprzedazCtrl())

                Me("SprzedazCtrl")("LiczbaWierszySprzedazy").Value = lLngCounter
                Me("SprzedazCtrl")("PodatekNalezny").Value = lDecWrVat
            End If

            '--- Wypełnienie zakupu

            lLngCounter = 0
            ' The counter and total are reset so that purchase numbering starts again at 1 and
            ' PodatekNaliczony holds only purchase amounts.
            lDecWrVat = 0
            lDtVat = New DataTable
            ' Purchases pass Zakup and Inne. The Inne correction types that feed K_47..K_50 are
            ' read from the documents returned here. The sales result is kept, so a failed sales
            ' query is returned even when this one succeeds.
            Dim lObjRetSprzedaz As CRet = lObjRet
            lObjRet = CRejestrVat.FillDTDokumentyVat(MdlMain.ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Zakup, CRejestrVat.eRodzajVat.Inne, lDtVat)
            If lObjRet.BResult = True AndAlso lDtVat.Rows.Count > 0 Then
                For Each lDrVat In lDtVat.Rows
                    lObjDokVat = New CDokumentVat(CInt(lDrVat(0)))
                    ' As with sales, documents whose Id is not above 0 are skipped without using
                    ' up a row number.
                    If lObjDokVat.Id > 0 Then
                        lLngCounter = lLngCounter + 1

                        lObjZakupWiersz = New ZakupWiersz()
                        lObjZakupWiersz("LpZakupu").Value = lLngCounter

                        ' The NIP is normalized the same way as for sales. Its warnings go into
                        ' the same collection, and the message text does not say which section
                        ' raised it.
                        lStrTemp = lObjDokVat.PozycjaSlownika.Nip.Replace(" ", "")
                        lStrTemp = lStrTemp.Replace("-", "")

                        lObjZakupWiersz("NrDostawcy").Value = lStrTemp
                        If Trim(lStrTemp) = "" Then
                            CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Niewłaściwy numer NIP: " & lObjDokVat.PozycjaSlownika.Nazwa))
                        End If
                        lObjZakupWiersz("NazwaDostawcy").Value = lObjDokVat.PozycjaSlownika.Nazwa
                        lObjZakupWiersz("AdresDostawcy").Value = lObjDokVat.PozycjaSlownika.Ulica & ", " & lObjDokVat.PozycjaSlownika.Poczta
                        lObjZakupWiersz("DowodZakupu").Value = lObjDokVat.NrDokumentu
                        ' The mapping mirrors sales: the document date becomes DataZakupu and the
                        ' event date becomes DataWplywu.
                        lObjZakupWiersz("DataZakupu").Value = lObjDokVat.DataDokumentu
                        lObjZakupWiersz("DataWplywu").Value = lObjDokVat.DataZdarzenia

                        ' K_43 adds the deductible net amounts of the two fixed-asset purchase
                        ' types, and K_44 adds their deductible VAT. For example, nets of 1000 and
                        ' 200 give K_43 = 1200.
                        lDecWrNetto61 = 0
                        lDecWrNetto61 += lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                        lDecWrNetto61 += lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                        lObjZakupWiersz("K_43").Value = lDecWrNetto61
                        lDecWrNetto61 = 0
                        lDecWrNetto61 += lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                        lDecWrNetto61 += lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                        lObjZakupWiersz("K_44").Value = lDecWrNetto61

                        ' Every purchase tax field is added and none is subtracted, so
                        ' PodatekNaliczony = K_44 + K_46 + K_47 + K_48 + K_49 + K_50 over all
                        ' rows.
                        lDecWrVat += lObjZakupWiersz("K_44").Value

                        lDecWrNetto61 = 0
                        ' K_45 and K_46 repeat the same two-type sum for the other purchases,
                        ' using the deductible net and the deductible VAT respectively.
                        lDecWrNetto61 += lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                        lDecWrNetto61 += lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                        lObjZakupWiersz("K_45").Value = lDecWrNetto61
                        lDecWrNetto61 = 0
                        lDecWrNetto61 += lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                        lDecWrNetto61 += lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                        lObjZakupWiersz("K_46").Value = lDecWrNetto61

                        lDecWrVat += lObjZakupWiersz("K_46").Value

                        ' K_47 to K_50 take only the VAT amount of each Inne correction type, and
                        ' each one raises the purchase total.
                        lObjZakupWiersz("K_47").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.InneKorPodNal_NabSrTrw, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjZakupWiersz("K_47").Value

                        lObjZakupWiersz("K_48").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.InneKorPodNal_PozNab, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjZakupWiersz("K_48").Value

                        lObjZakupWiersz("K_49").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjZakupWiersz("K_49").Value

                        lObjZakupWiersz("K_50").Value = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, lObjOkresOd, lObjOkresDo)
                        lDecWrVat += lObjZakupWiersz("K_50").Value

                        ' Purchase rows are appended after every sales row and after SprzedazCtrl,
                        ' in the order of lDtVat.
                        Me.Elements.Add(lObjZakupWiersz)
                    End If
                Next

                ' ZakupCtrl exists only when the purchase query succeeded and returned rows. Its
                ' values come from the loop's counter and accumulator.
                Me.Elements.Add(New ZakupCtrl())
                Me("ZakupCtrl")("LiczbaWierszyZakupow").Value = lLngCounter
                Me("ZakupCtrl")("PodatekNaliczony").Value = lDecWrVat
            End If

            ' When both queries fail, the sales result is the one returned. When both succeed, the
            ' purchase result is returned.
            If Not lObjRetSprzedaz.BResult Then Return lObjRetSprzedaz
            Return lObjRet

        End Function

        ''' <summary>
        ''' Walks every child element and sums the named field over those named SprzedazWiersz,
        ''' converting each value with CDec. With no sales rows the result is 0. Each matching row
        ''' must have that field.
        ''' </summary>
        Friend Function SumWierszeSprzedaz(lStrFieldName As String) As Decimal
            SumWierszeSprzedaz = 0

            Dim lObjXmlElement As CBaseXmlElement = Nothing
            For Each lObjXmlElement In Me.Elements
                If lObjXmlElement.Name = "SprzedazWiersz" Then
                    SumWierszeSprzedaz += CDec(lObjXmlElement(lStrFieldName).Value)
                End If
            Next
        End Function

        ''' <summary>
        ''' This works the same way as the sales sum but only over elements named ZakupWiersz.
        ''' </summary>
        Friend Function SumWierszeZakup(lStrFieldName As String) As Decimal
            SumWierszeZakup = 0

            Dim lObjXmlElement As CBaseXmlElement = Nothing
            For Each lObjXmlElement In Me.Elements
                If lObjXmlElement.Name = "ZakupWiersz" Then
                    SumWierszeZakup += CDec(lObjXmlElement(lStrFieldName).Value)
                End If
            Next
        End Function

        ''' <summary>
        ''' Builds Info lines for display. Each section appears only if Fill created its control
        ''' element, so calling this before Fill returns an empty collection.
        ''' </summary>
        Friend Function GetCollInfoListItems() As Collection
            GetCollInfoListItems = New Collection

            If Me.Elements.Exist("SprzedazCtrl") Then

                ' The per-field totals are recomputed from the rows on each call. The row count
                ' and tax lines below read the values that Fill stored in SprzedazCtrl.
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_10: " & Format(SumWierszeSprzedaz("K_10"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_11: " & Format(SumWierszeSprzedaz("K_11"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_12: " & Format(SumWierszeSprzedaz("K_12"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_13: " & Format(SumWierszeSprzedaz("K_13"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_14: " & Format(SumWierszeSprzedaz("K_14"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_15: " & Format(SumWierszeSprzedaz("K_15"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_16: " & Format(SumWierszeSprzedaz("K_16"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_17: " & Format(SumWierszeSprzedaz("K_17"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_18: " & Format(SumWierszeSprzedaz("K_18"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_19: " & Format(SumWierszeSprzedaz("K_19"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_20: " & Format(SumWierszeSprzedaz("K_20"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_21: " & Format(SumWierszeSprzedaz("K_21"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_22: " & Format(SumWierszeSprzedaz("K_22"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_23: " & Format(SumWierszeSprzedaz("K_23"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_24: " & Format(SumWierszeSprzedaz("K_24"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_25: " & Format(SumWierszeSprzedaz("K_25"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_26: " & Format(SumWierszeSprzedaz("K_26"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_27: " & Format(SumWierszeSprzedaz("K_27"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_28: " & Format(SumWierszeSprzedaz("K_28"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_29: " & Format(SumWierszeSprzedaz("K_29"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_30: " & Format(SumWierszeSprzedaz("K_30"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_31: " & Format(SumWierszeSprzedaz("K_31"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_32: " & Format(SumWierszeSprzedaz("K_32"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_33: " & Format(SumWierszeSprzedaz("K_33"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_34: " & Format(SumWierszeSprzedaz("K_34"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_35: " & Format(SumWierszeSprzedaz("K_35"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_36: " & Format(SumWierszeSprzedaz("K_36"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_37: " & Format(SumWierszeSprzedaz("K_37"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_38: " & Format(SumWierszeSprzedaz("K_38"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_39: " & Format(SumWierszeSprzedaz("K_39"), "### ### ##0.00")))

                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy sprzedaży: " & Me("SprzedazCtrl")("LiczbaWierszySprzedazy").Value))
                ' The tax total is formatted with the same pattern as the field sums, while the
                ' row count above is joined to the text as it is.
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek należny: " & Format(Me("SprzedazCtrl")("PodatekNalezny").Value, "### ### ##0.00")))
            End If

            If Me.Elements.Exist("ZakupCtrl") Then

                ' An empty Info line separates the purchase block from the sales block. It is
                ' added only when purchase data exists.
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))
                ' Purchase sums cover K_43 to K_50, the fields that Fill writes on every
                ' ZakupWiersz.
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_43: " & Format(SumWierszeZakup("K_43"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_44: " & Format(SumWierszeZakup("K_44"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_45: " & Format(SumWierszeZakup("K_45"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_46: " & Format(SumWierszeZakup("K_46"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_47: " & Format(SumWierszeZakup("K_47"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_48: " & Format(SumWierszeZakup("K_48"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_49: " & Format(SumWierszeZakup("K_49"), "### ### ##0.00")))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_50: " & Format(SumWierszeZakup("K_50"), "### ### ##0.00")))

                ' The count and tax are read from ZakupCtrl rather than summed from the rows, so
                ' they match what Fill wrote.
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy zakupu: " & Me("ZakupCtrl")("LiczbaWierszyZakupow").Value))
                GetCollInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek naliczony: " & Format(Me("ZakupCtrl")("PodatekNaliczony").Value, "### ### ##0.00")))

            End If

        End Function

    End Class

End Namespace
