' Builds the XML tree of a JPK_V7 VAT file and reports on it. The constructor sets up the root
' element with its namespace declarations and its header and subject children, and may queue a
' warning. FillEwidencja reads sales and purchase VAT documents for a period from the database. It
' turns each document into one row element of flags and amounts, then adds a control element with
' the row count and the summed tax for each pass. GetCollInfoListItems reads that tree back,
' together with the queued warnings, to list notes, flags found and per-field totals. OpisPola is
' a standalone lookup from a field name to its Polish description.
Imports torlerel.KsiegoweExtensions
Imports torlerel.PVXML

Namespace JPK_V7_3
    ''' <summary>
    ''' Sealed JPK_V7 variant. The constructor fixes the root and its namespaces, and the two
    ''' overrides fill and summarise the register. The state they share comes from the base: the
    ''' Elements tree, the Attribs list and the CollWarningMessages collection. GetCollInfoListItems
    ''' can only report what the constructor, FillEwidencja and the caller have placed there, so it
    ''' is meaningful only after the register has been built and attached.
    ''' </summary>
    Public NotInheritable Class CJpk_V7_3
        Inherits CJpk_V7_Base

        ''' <summary>
        ''' The system code is used twice: here to choose the tns namespace URI, and again as the
        ''' first argument to the header. The other four strings and the year and month go to
        ''' TNaglowek unchanged. No range check on year or month is made in this constructor.
        ''' </summary>
        Public Sub New(ByVal lStrKodSystemowy As String, ByVal lStrWersjaSchemy As String, ByVal lStrCelZlozenia As String, ByVal lStrKodUS As String, ByVal lRok As Integer, ByVal lMiesiac As Integer)
            ' The root element is named JPK with the tns prefix. Every element FillEwidencja
            ' creates uses the same prefix, so the xmlns:tns declaration chosen below has to cover
            ' all of them.
            MyBase.New("JPK", "tns")

            ' The etd declaration goes onto the root with a fixed URI, identical for both system
            ' codes handled below, and it is added before the tns declaration, so it comes first
            ' in the attribute list.
            Attribs.Add(New CXmlElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2022/09/13/eD/DefinicjeTypy/"))

            ' Only the two exact strings shown pick a tns URI. The match is on the whole code,
            ' including the space and the bracketed number, so a code without that suffix or with
            ' different spacing adds no xmlns:tns attribute at all. The tns prefix used throughout
            ' the file then gets no declaration from this constructor.
            Select Case lStrKodSystemowy
                Case "JPK_V7M (3)"
                    Attribs.Add(New CXmlElementAttrib("xmlns:tns", "http://crd.gov.pl/wzor/2025/12/19/14090/"))
                Case "JPK_V7K (3)"
                    Attribs.Add(New CXmlElementAttrib("xmlns:tns", "http://crd.gov.pl/wzor/2025/12/19/14089/"))
            End Select

            ' The xsi declaration is added last, after the variant-specific tns declaration, and
            ' it is the same for both system codes.
            Attribs.Add(New CXmlElementAttrib("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance"))


            ' The header is added before Podmiot1, so in Elements it precedes the subject element.
            ' Ewidencja is not created here; it is built later by FillEwidencja and returned
            ' through its ByRef argument.
            Elements.Add(New TNaglowek(lStrKodSystemowy, lStrWersjaSchemy, lStrCelZlozenia, lStrKodUS, lRok, lMiesiac))
            Elements.Add(New Podmiot1())

            ' A blank or whitespace-only company e-mail in the configuration does not stop
            ' construction. It only queues a Uwaga item in CollWarningMessages, which
            ' GetCollInfoListItems later copies to the top of its list ahead of any per-document
            ' NIP warnings.
            If Trim(MdlMain.ObjApp.Config.FirmaEMail) = "" Then
                CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak adresu e-mail! (Ustawienia -> Konfiguracja programu)"))
            End If
        End Sub

        ''' <summary>
        ''' Two passes, sales then purchases, each build row elements and then a control element,
        ''' all inside a new Ewidencja element. The period bounds go both to the document query and
        ''' to every amount call, so only amounts those methods attribute to the period are counted.
        ''' The returned CRet holds the sales result when the sales fetch failed, otherwise the
        ''' purchase result.
        ''' </summary>
        Public Overrides Function FillEwidencja(ByRef lObjEwidencja As CBaseXmlElement, ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres) As CRet
            Dim lObjRet As New CRet()
            Dim lDTDokumenty As New DataTable
            Dim lDRDokument As DataRow = Nothing
            Dim lObjDokumentVat As CDokumentVat = Nothing
            Dim lObjWiersz As CBaseXmlElement
            Dim lObjElem As CBaseXmlElement
            Dim lLNumer As Integer = 0
            Dim lWr_K_31 As Decimal = 0
            Dim lStrNip As String = ""
            ' One prefix for every element created in this method, matching the prefix given to
            ' the root in the constructor.
            Const cStrNsSpace As String = "tns"

            ' The caller's reference is replaced at once. Even if both fetches fail, the caller
            ' still receives an Ewidencja holding just the two control elements, each with a row
            ' count of zero and a tax sum of zero.
            lObjEwidencja = New CBaseXmlElement("Ewidencja", cStrNsSpace)
            'DOKUMENTY SPRZEDAŻY W UJĘCIU NARASTAJĄCYM:
            lLNumer = 0
            ' lWr_K_31 is a running tax total that is reset before each pass. In the sales pass it
            ' becomes PodatekNalezny, in the purchase pass PodatekNaliczony. It has no link to the
            ' K_31 field written into sales rows further down.
            lWr_K_31 = 0

            ' Every row of the filled table is expected to carry a document id in column 0, read
            ' with CInt in the loop. The CRet is kept in lObjRet and later copied aside so that a
            ' sales failure is not lost.
            lObjRet = CRejestrVat.FillDTDokumentyVat(MdlMain.ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Sprzedaz, CRejestrVat.eRodzajVat.Sprzedaz, lDTDokumenty)

            ' A failed fetch and an empty table both skip the whole loop. The control element
            ' below is still added, with LiczbaWierszySprzedazy 0 and PodatekNalezny 0.
            If lObjRet.BResult Then
                If lDTDokumenty.Rows.Count > 0 Then
                    For Each lDRDokument In lDTDokumenty.Rows
                        ' Each document is loaded anew by its id. CInt throws if column 0 holds
                        ' DBNull, and that exception would leave this method without building any
                        ' more rows.
                        lObjDokumentVat = New CDokumentVat(CInt(lDRDokument.Item(0)))

                        ' Documents whose loaded Id is not positive are skipped without a warning
                        ' and do not take a number, so LpSprzedazy stays gapless. For example,
                        ' three rows whose documents load with Ids 5, 0 and 7 produce rows
                        ' numbered 1 and 2.
                        If lObjDokumentVat.Id > 0 Then
                            lLNumer += 1

                            ' Children are appended to this row in the order of the AppendChild
                            ' calls below, so moving a block changes where its element appears in
                            ' the row.
                            lObjWiersz = New CBaseXmlElement("SprzedazWiersz", cStrNsSpace)

                            lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("LpSprzedazy", cStrNsSpace))
                            lObjElem.Value = lLNumer

                            ' The country prefix is written only when non-blank, trimmed and
                            ' upper-cased, so " pl " becomes "PL". A blank code leaves the element
                            ' out rather than writing it empty.
                            If Trim(lObjDokumentVat.PozycjaSlownika.KodTIN) <> "" Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementString("KodKrajuNadaniaTIN", cStrNsSpace))
                                lObjElem.Value = UCase(Trim(lObjDokumentVat.PozycjaSlownika.KodTIN))
                            End If

                            ' Only spaces and hyphens are removed. For example, "12-34 5" becomes
                            ' "12345". Any other character, such as a dot or letters, stays in the
                            ' value.
                            lStrNip = lObjDokumentVat.PozycjaSlownika.Nip.Replace(" ", "")
                            lStrNip = lStrNip.Replace("-", "")

                            lObjElem = lObjWiersz.AppendChild(New CXmlElementString("NrKontrahenta", cStrNsSpace))
                            ' The number is written even when it ends up empty, so every sales row
                            ' has an NrKontrahenta element. The blank case is reported separately
                            ' just below.
                            lObjElem.Value = lStrNip

                            ' Each document with a blank number adds its own warning naming the
                            ' counterparty. A counterparty used on several documents therefore
                            ' appears several times in the warning list.
                            If Trim(lStrNip) = "" Then
                                CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Niewłaściwy numer NIP: " & lObjDokumentVat.PozycjaSlownika.Nazwa))
                            End If

                            lObjElem = lObjWiersz.AppendChild(New CXmlElementString("NazwaKontrahenta", cStrNsSpace))
                            lObjElem.Value = lObjDokumentVat.PozycjaSlownika.Nazwa

                            lObjElem = lObjWiersz.AppendChild(New CXmlElementString("DowodSprzedazy", cStrNsSpace))
                            lObjElem.Value = lObjDokumentVat.NrDokumentu

                            lObjElem = lObjWiersz.AppendChild(New CXmlElementDate("DataWystawienia", cStrNsSpace))
                            lObjElem.Value = lObjDokumentVat.DataDokumentu

                            ' Only the date parts are compared. A sale date on the same day as the
                            ' issue date but with a different time writes no DataSprzedazy. A
                            ' different day writes it with the full DataZdarzenia value.
                            If lObjDokumentVat.DataZdarzenia.Date <> lObjDokumentVat.DataDokumentu.Date Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDate("DataSprzedazy", cStrNsSpace))
                                lObjElem.Value = lObjDokumentVat.DataZdarzenia
                            End If

                            ' At most one of the four KSeF elements is written per row: NrKSeF
                            ' with the trimmed number, or OFF, BFK or DI with the value 1. Any
                            ' other marker value writes none of them.
                            Select Case lObjDokumentVat.ZnacznikKsef
                                Case CDokumentVat.EZnacznikKsef.NrKsef
                                    lObjElem = lObjWiersz.AppendChild(New CXmlElementString("NrKSeF", cStrNsSpace))
                                    lObjElem.Value = Trim(lObjDokumentVat.KsefNumber)
                                Case CDokumentVat.EZnacznikKsef.Off
                                    lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("OFF", cStrNsSpace))
                                    lObjElem.Value = 1
                                Case CDokumentVat.EZnacznikKsef.Bfk
                                    lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("BFK", cStrNsSpace))
                                    lObjElem.Value = 1
                                Case CDokumentVat.EZnacznikKsef.Di
                                    lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("DI", cStrNsSpace))
                                    lObjElem.Value = 1
                            End Select

                            ' The type is written as entered, without trimming, when it is not
                            ' blank. The FP test further down reads this stored element and
                            ' compares it exactly, so only a value of precisely "FP" takes a row
                            ' out of the tax total.
                            If Trim(lObjDokumentVat.PolaJpkDokSprz.TypDokumentu) <> "" Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementString("TypDokumentu", cStrNsSpace))
                                lObjElem.Value = lObjDokumentVat.PolaJpkDokSprz.TypDokumentu
                            End If

                            ' Each flag follows one pattern: a Yes writes the element with the
                            ' value 1, and any other YesNo value writes nothing, never a 0.
                            ' GetCollInfoListItems relies on this when it looks for the value 1.
                            If lObjDokumentVat.PolaJpkDokSprz.GTU_01 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_01", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_02 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_02", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_03 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_03", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_04 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_04", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_05 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_05", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_06 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_06", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_07 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_07", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_08 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_08", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_09 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_09", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_10 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_10", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_11 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_11", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_12 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_12", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.GTU_13 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("GTU_13", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            ' The procedure markers use the same Yes-only pattern as the GTU flags
                            ' and are appended after them, in the fixed order WSTO_EE, IED, TP,
                            ' TT_WNT, TT_D, MR_T, MR_UZ, I_42, I_63 and then the three bon flags.
                            If lObjDokumentVat.PolaJpkDokSprz.WSTO_EE = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("WSTO_EE", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.IED = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("IED", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.TP = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("TP", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.TT_WNT = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("TT_WNT", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.TT_D = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("TT_D", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.MR_T = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("MR_T", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.MR_UZ = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("MR_UZ", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.I_42 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("I_42", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.I_63 = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("I_63", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.B_SPV = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("B_SPV", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.B_SPV_DOSTAWA = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("B_SPV_DOSTAWA", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            If lObjDokumentVat.PolaJpkDokSprz.B_MPV_PROWIZJA = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("B_MPV_PROWIZJA", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            ' A flagged document gets one KorektaPodstawyOpodt element, whatever
                            ' the number of its positions. The first position of the Art89a Ust1
                            ' type adds TerminPlatnosci, or the first of the Ust4 type adds
                            ' DataZaplaty, once. Both take their date from DataTpDz. Positions of
                            ' any other type add nothing.
                            If lObjDokumentVat.PolaJpkDokSprz.KorektaPodstawyOpodt = CApp.YesNo.Yes Then
                                Dim lObjPozycjaDokumentu As CPozycjaDokumentuVat = Nothing
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("KorektaPodstawyOpodt", cStrNsSpace))
                                lObjElem.Value = 1

                                For Each lObjPozycjaDokumentu In lObjDokumentVat.Pozycje
                                    If lObjPozycjaDokumentu.TypVat.TypPod = CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1 Then
                                        lObjElem = lObjWiersz.AppendChild(New CXmlElementDate("TerminPlatnosci", cStrNsSpace))
                                        lObjElem.Value = lObjPozycjaDokumentu.DataTpDz
                                        Exit For
                                    End If

                                    If lObjPozycjaDokumentu.TypVat.TypPod = CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4 Then
                                        lObjElem = lObjWiersz.AppendChild(New CXmlElementDate("DataZaplaty", cStrNsSpace))
                                        lObjElem.Value = lObjPozycjaDokumentu.DataTpDz
                                        Exit For
                                    End If
                                Next
                            End If

                            ' K_10 takes only positions of the domestic sale type whose PTU type
                            ' is Zwolnione. Like every amount here, it is left out when its value
                            ' is exactly zero, so a negative total from corrections is still
                            ' written.
                            Dim lWr_K_10 As Decimal = lObjDokumentVat.WrNettoTypVatTypPtu(CTypVat.eTypPod.SprzedazTowUslKraj, CStawkaVat.eTypPtu.Zwolnione, lObjOkresOd, lObjOkresDo)

                            If lWr_K_10 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_10", cStrNsSpace))
                                lObjElem.Value = lWr_K_10
                            End If

                            ' K_11 includes K_12. For example, 100 of the SprzedazTowUslZagranica
                            ' type and 40 of the Art100 type give K_11 = 140 and K_12 = 40. With
                            ' only the Art100 amount of 40, both elements hold 40.
                            Dim lWrNetto_K_11 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazTowUslZagranica, lObjOkresOd, lObjOkresDo)
                            Dim lWrNetto_K_12 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, lObjOkresOd, lObjOkresDo)

                            If lWrNetto_K_11 + lWrNetto_K_12 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_11", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_11 + lWrNetto_K_12
                            End If

                            If lWrNetto_K_12 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_12", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_12
                            End If

                            ' The first argument 0 is combined with the Opodatkowane PTU type.
                            ' K_14 (Art129 type) is folded into K_13 in the same way that K_12 is
                            ' folded into K_11. For example, 200 domestic plus 50 Art129 gives
                            ' K_13 = 250 and K_14 = 50.
                            Dim lWrNetto_K_13 As Decimal = lObjDokumentVat.WrNettoStawkaTypPtuTypVat(0, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                            Dim lWrNetto_K_14 As Decimal = lObjDokumentVat.WrNettoStawkaTypPtuTypVat(0, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowArt129, lObjOkresOd, lObjOkresDo)

                            If lWrNetto_K_13 + lWrNetto_K_14 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_13", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_13 + lWrNetto_K_14
                            End If

                            If lWrNetto_K_14 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_14", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_14
                            End If

                            ' K_15 to K_20 add the two Art89a correction types to ordinary
                            ' domestic sales at the same rate argument, which K_10 to K_14 do not.
                            ' For example, domestic 1000 and an Art89a Ust1 correction of -200 at
                            ' rate argument 5 give K_15 = 800.
                            Dim lWrNetto_K_15 As Decimal = lObjDokumentVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                            lWrNetto_K_15 = lWrNetto_K_15 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                            lWrNetto_K_15 = lWrNetto_K_15 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)

                            If lWrNetto_K_15 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_15", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_15

                                ' K_16 is computed only inside the K_15 branch. If the net amounts
                                ' at rate argument 5 cancel to zero, for example +100 and -100,
                                ' K_16 is not written even when its VAT sum is not zero, and it
                                ' then adds nothing to PodatekNalezny.
                                Dim lWRVat_K_16 As Decimal = lObjDokumentVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                                lWRVat_K_16 = lWRVat_K_16 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                                lWRVat_K_16 = lWRVat_K_16 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_16", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_16
                            End If

                            ' K_17 covers the rate arguments 7 and 8, each across the same three
                            ' sale types, giving six calls. For example, domestic net 100 at 8 and
                            ' 50 at 7 with no corrections gives K_17 = 150.
                            Dim lWrNetto_K_17 As Decimal = lObjDokumentVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                            lWrNetto_K_17 = lWrNetto_K_17 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                            lWrNetto_K_17 = lWrNetto_K_17 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                            lWrNetto_K_17 = lWrNetto_K_17 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                            lWrNetto_K_17 = lWrNetto_K_17 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                            lWrNetto_K_17 = lWrNetto_K_17 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                            If lWrNetto_K_17 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_17", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_17

                                ' K_18 repeats exactly the six rate and type pairs of K_17 with
                                ' the VAT method, so the two elements always describe the same
                                ' positions. An added pair must go into both lists.
                                Dim lWrVat_K_18 As Decimal = lObjDokumentVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                                lWrVat_K_18 = lWrVat_K_18 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                                lWrVat_K_18 = lWrVat_K_18 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                                lWrVat_K_18 = lWrVat_K_18 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                                lWrVat_K_18 = lWrVat_K_18 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                                lWrVat_K_18 = lWrVat_K_18 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_18", cStrNsSpace))
                                lObjElem.Value = lWrVat_K_18
                            End If

                            ' K_19 is built like K_17 but with the rate arguments 22 and 23.
                            ' Positions with any other rate argument under the Opodatkowane type
                            ' fall into none of K_13, K_15, K_17 or K_19.
                            Dim lWrNetto_K_19 As Decimal = lObjDokumentVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                            lWrNetto_K_19 = lWrNetto_K_19 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                            lWrNetto_K_19 = lWrNetto_K_19 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                            lWrNetto_K_19 = lWrNetto_K_19 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                            lWrNetto_K_19 = lWrNetto_K_19 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                            lWrNetto_K_19 = lWrNetto_K_19 + lObjDokumentVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                            If lWrNetto_K_19 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_19", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_19

                                ' K_20 mirrors the six pairs of K_19 with the VAT method and is
                                ' written only when K_19 is not zero, so it is the last VAT field
                                ' that depends on a net sum.
                                Dim lWRVat_K_20 As Decimal = lObjDokumentVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)

                                lWRVat_K_20 = lWRVat_K_20 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                                lWRVat_K_20 = lWRVat_K_20 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                                lWRVat_K_20 = lWRVat_K_20 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                                lWRVat_K_20 = lWRVat_K_20 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                                lWRVat_K_20 = lWRVat_K_20 + lObjDokumentVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_20", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_20
                            End If

                            ' K_21 and K_22 carry net amounts only. Neither has a VAT partner
                            ' element, and neither takes part in PodatekNalezny.
                            Dim lWrNetto_K_21 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTow, lObjOkresOd, lObjOkresDo)

                            If lWrNetto_K_21 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_21", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_21
                            End If

                            Dim lWrNetto_K_22 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazEksport, lObjOkresOd, lObjOkresDo)

                            If lWrNetto_K_22 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_22", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_22
                            End If

                            ' K_24 is written whenever K_23 is not zero, even if the VAT comes out
                            ' as zero, and is then written as 0. With K_23 zero, K_24 is never
                            ' read, so VAT of that type alone is not reported.
                            Dim lWRNetto_K_23 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)

                            If lWRNetto_K_23 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_23", cStrNsSpace))
                                lObjElem.Value = lWRNetto_K_23

                                Dim lWRVat_K_24 As Decimal = lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_24", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_24
                            End If

                            ' ImportTowarów(Art33a)
                            Dim lWRNetto_K_25 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)

                            ' K_25 and K_26 follow the K_23 and K_24 pattern: the VAT element is
                            ' computed and written only when the net total of the same type is not
                            ' zero.
                            If lWRNetto_K_25 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_25", cStrNsSpace))
                                lObjElem.Value = lWRNetto_K_25

                                Dim lWRVat_K_26 As Decimal = lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_26", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_26
                            End If

                            ' ImportUslugZwolnionychArt28b
                            Dim lWrNetto_K_27 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)

                            ' K_27 and K_28, then K_29 and K_30, are two separate type pairs built
                            ' the same way, so an amount recorded under the exempt Art28b type
                            ' never lands in K_29 or K_30.
                            If lWrNetto_K_27 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_27", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_27

                                Dim lWrVat_K_28 As Decimal = lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_28", cStrNsSpace))
                                lObjElem.Value = lWrVat_K_28
                            End If

                            ' ImportUslugArt28b
                            Dim lWrNetto_K_29 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)

                            If lWrNetto_K_29 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_29", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_29

                                Dim lWrVat_K_30 As Decimal = lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_30", cStrNsSpace))
                                lObjElem.Value = lWrVat_K_30
                            End If

                            ' The K_31 element written here is a net amount of the Art17 type. The
                            ' accumulator named lWr_K_31 above is the tax total, not this field,
                            ' and it takes K_32 from this pair, not K_31.
                            Dim lWrNetto_K_31 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)

                            If lWrNetto_K_31 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_31", cStrNsSpace))
                                lObjElem.Value = lWrNetto_K_31

                                Dim lWrVat_K_32 As Decimal = lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_32", cStrNsSpace))
                                lObjElem.Value = lWrVat_K_32
                            End If

                            ' K_33 to K_36 are VAT-only fields with no net partner. K_33 and K_34
                            ' are added to the sales tax total, while K_35 and K_36 are subtracted
                            ' from it.
                            Dim lWRVat_K_33 As Decimal = lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, lObjOkresOd, lObjOkresDo)

                            If lWRVat_K_33 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_33", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_33
                            End If

                            Dim lWRVat_K_34 As Decimal = lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, lObjOkresOd, lObjOkresDo)

                            If lWRVat_K_34 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_34", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_34
                            End If

                            Dim lWRVat_K_35 As Decimal = lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, lObjOkresOd, lObjOkresDo)

                            If lWRVat_K_35 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_35", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_35
                            End If

                            Dim lWRVat_K_36 As Decimal = lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewnWspNabTowArt103Ust5aa, lObjOkresOd, lObjOkresDo)

                            If lWRVat_K_36 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_36", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_36
                            End If

                            ' The margin field is gross: net plus VAT of the margin type. For
                            ' example, net 100 and VAT 23 give SprzedazVAT_Marza = 123. It does
                            ' not enter PodatekNalezny.
                            Dim lWr_K_37 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazTowUslMarzaArt119_Art120, lObjOkresOd, lObjOkresDo)

                            lWr_K_37 = lWr_K_37 + lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazTowUslMarzaArt119_Art120, lObjOkresOd, lObjOkresDo)
                            If lWr_K_37 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("SprzedazVAT_Marza", cStrNsSpace))
                                lObjElem.Value = lWr_K_37
                            End If

                            ' The type is read back from the row just built, not from
                            ' PolaJpkDokSprz. lStrDokument therefore holds the written value, or
                            ' an empty string when no TypDokumentu element was appended.
                            Dim lStrDokument As String = ""

                            If Not IsNothing(lObjWiersz("TypDokumentu")) Then lStrDokument = lObjWiersz("TypDokumentu").Value

                            ' Rows marked FP add nothing to the tax total. Other rows add K_16 to
                            ' K_34 from the even VAT fields plus K_33 and K_34, and subtract K_35
                            ' and K_36. For example, K_16 = 50, K_20 = 230 and K_35 = 10 add 270.
                            ' Reading the row back means only fields actually written count.
                            If lStrDokument <> "FP" Then
                                If Not IsNothing(lObjWiersz("K_16")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_16"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_18")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_18"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_20")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_20"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_24")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_24"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_26")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_26"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_28")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_28"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_30")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_30"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_32")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_32"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_33")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_33"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_34")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_34"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_35")) Then lWr_K_31 = lWr_K_31 - CType(lObjWiersz("K_35"), CXmlElementDecimal).Value
                                If Not IsNothing(lObjWiersz("K_36")) Then lWr_K_31 = lWr_K_31 - CType(lObjWiersz("K_36"), CXmlElementDecimal).Value
                            End If

                            ' The row is attached only after every field and the tax contribution
                            ' are done. Skipped documents leave no trace in the register.
                            lObjEwidencja.AppendChild(lObjWiersz)
                        End If
                    Next
                End If
            End If

            ' The control element follows all sales rows. The two indexers assume a new
            ' SprzedazCtrl already holds children with these exact names. The count equals the
            ' number of rows written, not the number of rows fetched.
            lObjEwidencja.Elements.Add(New SprzedazCtrl())
            lObjEwidencja("SprzedazCtrl")("LiczbaWierszySprzedazy").Value = lLNumer
            lObjEwidencja("SprzedazCtrl")("PodatekNalezny").Value = lWr_K_31

            'DOKUMENTY ZAKUPU W UJĘCIU NARASTAJĄCYM:
            lLNumer = 0
            ' Both counters restart for the purchase pass, so LpZakupu numbering starts again at 1
            ' and PodatekNaliczony does not include the sales tax.
            lWr_K_31 = 0
            ' A fresh table keeps the sales rows out of the purchase loop, whatever the fill
            ' method does with rows already in the table it is given.
            lDTDokumenty = New DataTable()

            ' This pass takes the range from Zakup to Inne, so documents of both kinds land in the
            ' purchase register. The sales pass instead used Sprzedaz for both ends of the range.
            ' The sales result is kept, so a failed sales fetch is returned even when this one
            ' succeeds.
            Dim lObjRetSprzedaz As CRet = lObjRet
            lObjRet = CRejestrVat.FillDTDokumentyVat(MdlMain.ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Zakup, CRejestrVat.eRodzajVat.Inne, lDTDokumenty)

            If lObjRet.BResult Then
                If lDTDokumenty.Rows.Count > 0 Then
                    For Each lDRDokument In lDTDokumenty.Rows
                        lObjDokumentVat = New CDokumentVat(CInt(lDRDokument.Item(0)))

                        If lObjDokumentVat.Id > 0 Then
                            lLNumer += 1

                            ' Purchase rows follow the sales build pattern: an Id check, gapless
                            ' numbering, a TIN prefix, the normalised NIP with a blank-number
                            ' warning, the name, the document number, dates and the KSeF marker,
                            ' with supplier element names instead of counterparty ones.
                            lObjWiersz = New CBaseXmlElement("ZakupWiersz", cStrNsSpace)

                            lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("LpZakupu", cStrNsSpace))
                            lObjElem.Value = lLNumer

                            If Trim(lObjDokumentVat.PozycjaSlownika.KodTIN) <> "" Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementString("KodKrajuNadaniaTIN", cStrNsSpace))
                                lObjElem.Value = UCase(Trim(lObjDokumentVat.PozycjaSlownika.KodTIN))
                            End If

                            lStrNip = lObjDokumentVat.PozycjaSlownika.Nip.Replace(" ", "")
                            lStrNip = lStrNip.Replace("-", "")

                            lObjElem = lObjWiersz.AppendChild(New CXmlElementString("NrDostawcy", cStrNsSpace))
                            lObjElem.Value = lStrNip

                            If Trim(lStrNip) = "" Then
                                CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Niewłaściwy numer NIP: " & lObjDokumentVat.PozycjaSlownika.Nazwa))
                            End If

                            lObjElem = lObjWiersz.AppendChild(New CXmlElementString("NazwaDostawcy", cStrNsSpace))
                            lObjElem.Value = lObjDokumentVat.PozycjaSlownika.Nazwa

                            lObjElem = lObjWiersz.AppendChild(New CXmlElementString("DowodZakupu", cStrNsSpace))
                            lObjElem.Value = lObjDokumentVat.NrDokumentu

                            ' DataZakupu takes the document date. DataWplywu is added only when
                            ' the event date falls on a different day, with the same time-ignoring
                            ' comparison as in the sales pass.
                            lObjElem = lObjWiersz.AppendChild(New CXmlElementDate("DataZakupu", cStrNsSpace))
                            lObjElem.Value = lObjDokumentVat.DataDokumentu

                            If lObjDokumentVat.DataZdarzenia.Date <> lObjDokumentVat.DataDokumentu.Date Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDate("DataWplywu", cStrNsSpace))
                                lObjElem.Value = lObjDokumentVat.DataZdarzenia
                            End If

                            Select Case lObjDokumentVat.ZnacznikKsef
                                Case CDokumentVat.EZnacznikKsef.NrKsef
                                    lObjElem = lObjWiersz.AppendChild(New CXmlElementString("NrKSeF", cStrNsSpace))
                                    lObjElem.Value = Trim(lObjDokumentVat.KsefNumber)
                                Case CDokumentVat.EZnacznikKsef.Off
                                    lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("OFF", cStrNsSpace))
                                    lObjElem.Value = 1
                                Case CDokumentVat.EZnacznikKsef.Bfk
                                    lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("BFK", cStrNsSpace))
                                    lObjElem.Value = 1
                                Case CDokumentVat.EZnacznikKsef.Di
                                    lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("DI", cStrNsSpace))
                                    lObjElem.Value = 1
                            End Select

                            ' Unlike the sales TypDokumentu, this value is trimmed and
                            ' upper-cased, so " mk " is written as "MK". That is the form the MK,
                            ' VAT_RR and WEW checks in GetCollInfoListItems compare against.
                            If Trim(lObjDokumentVat.PolaJpkDokZak.DokumentZakupu) <> "" Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementString("DokumentZakupu", cStrNsSpace))
                                lObjElem.Value = Trim(UCase(lObjDokumentVat.PolaJpkDokZak.DokumentZakupu))
                            End If

                            If lObjDokumentVat.PolaJpkDokZak.IMP = CApp.YesNo.Yes Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementInt("IMP", cStrNsSpace))
                                lObjElem.Value = 1
                            End If

                            ' K_40 and K_41 use the deductible amount methods (DoOdl) across the
                            ' three fixed-asset purchase types, which differ by the sale category
                            ' the purchase relates to. For example, deductible net 1000 and 500
                            ' give K_40 = 1500.
                            Dim lWr_K_40 As Decimal = lObjDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)

                            lWr_K_40 = lWr_K_40 + lObjDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                            lWr_K_40 = lWr_K_40 + lObjDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZw, lObjOkresOd, lObjOkresDo)

                            Dim lWr_K_41 As Decimal = lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)

                            lWr_K_41 = lWr_K_41 + lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                            lWr_K_41 = lWr_K_41 + lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZw, lObjOkresOd, lObjOkresDo)

                            ' The two fields are written as a pair when either one is not zero, so
                            ' deductible VAT of 23 with zero net writes K_40 = 0 and K_41 = 23.
                            ' When both are zero, neither is written.
                            If lWr_K_40 <> 0 Or lWr_K_41 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_40", cStrNsSpace))
                                lObjElem.Value = lWr_K_40

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_41", cStrNsSpace))
                                lObjElem.Value = lWr_K_41
                            End If

                            ' K_42 and K_43 repeat the K_40 and K_41 pattern for the three
                            ' non-fixed-asset purchase types and are also written only as a pair.
                            Dim lWr_K_42 As Decimal = lObjDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)

                            lWr_K_42 = lWr_K_42 + lObjDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                            lWr_K_42 = lWr_K_42 + lObjDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZw, lObjOkresOd, lObjOkresDo)

                            Dim lWr_K_43 As Decimal = lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)

                            lWr_K_43 = lWr_K_43 + lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                            lWr_K_43 = lWr_K_43 + lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZw, lObjOkresOd, lObjOkresDo)

                            If lWr_K_42 <> 0 Or lWr_K_43 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_42", cStrNsSpace))
                                lObjElem.Value = lWr_K_42

                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_43", cStrNsSpace))
                                lObjElem.Value = lWr_K_43
                            End If

                            ' K_44 to K_47 are VAT-only corrections taken from the types named
                            ' Inne. Each is written on its own when not zero, and a negative
                            ' correction is kept with its sign.
                            Dim lWRVat_K_44 As Decimal = lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_NabSrTrw, lObjOkresOd, lObjOkresDo)

                            If lWRVat_K_44 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_44", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_44
                            End If

                            Dim lWRVat_K_45 As Decimal = lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_PozNab, lObjOkresOd, lObjOkresDo)

                            If lWRVat_K_45 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_45", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_45
                            End If

                            Dim lWRVat_K_46 As Decimal = lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, lObjOkresOd, lObjOkresDo)

                            If lWRVat_K_46 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_46", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_46
                            End If

                            Dim lWRVat_K_47 As Decimal = lObjDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, lObjOkresOd, lObjOkresDo)

                            If lWRVat_K_47 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("K_47", cStrNsSpace))
                                lObjElem.Value = lWRVat_K_47
                            End If

                            ' The purchase margin field is gross net plus VAT, taken from the
                            ' plain amount methods rather than the deductible ones, and it does
                            ' not enter PodatekNaliczony.
                            Dim lWr_K_48 As Decimal = lObjDokumentVat.WrNettoTypVat(CTypVat.eTypPod.ZakupTowUslMarzaArt120, lObjOkresOd, lObjOkresDo)

                            lWr_K_48 = lWr_K_48 + lObjDokumentVat.WrVatTypVat(CTypVat.eTypPod.ZakupTowUslMarzaArt120, lObjOkresOd, lObjOkresDo)
                            If lWr_K_48 <> 0 Then
                                lObjElem = lObjWiersz.AppendChild(New CXmlElementDecimal("ZakupVAT_Marza", cStrNsSpace))
                                lObjElem.Value = lWr_K_48
                            End If

                            ' Purchase tax adds K_41, K_43 and K_44 to K_47 with their own signs,
                            ' with no FP-style exclusion and no subtracted fields. For example,
                            ' K_41 = 23, K_43 = 46 and K_46 = -10 add 59.
                            If Not IsNothing(lObjWiersz("K_41")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_41"), CXmlElementDecimal).Value
                            If Not IsNothing(lObjWiersz("K_43")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_43"), CXmlElementDecimal).Value
                            If Not IsNothing(lObjWiersz("K_44")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_44"), CXmlElementDecimal).Value
                            If Not IsNothing(lObjWiersz("K_45")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_45"), CXmlElementDecimal).Value
                            If Not IsNothing(lObjWiersz("K_46")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_46"), CXmlElementDecimal).Value
                            If Not IsNothing(lObjWiersz("K_47")) Then lWr_K_31 = lWr_K_31 + CType(lObjWiersz("K_47"), CXmlElementDecimal).Value

                            lObjEwidencja.AppendChild(lObjWiersz)
                        End If
                    Next
                End If
            End If

            ' The purchase control element is added after all purchase rows and relies on
            ' ZakupCtrl already holding the two named children, just as the sales one does.
            lObjEwidencja.Elements.Add(New ZakupCtrl())
            lObjEwidencja("ZakupCtrl")("LiczbaWierszyZakupow").Value = lLNumer
            lObjEwidencja("ZakupCtrl")("PodatekNaliczony").Value = lWr_K_31

            ' The sales failure takes precedence. When both fetches succeed, or only the purchase
            ' fetch fails, the purchase result is what the caller sees.
            If Not lObjRetSprzedaz.BResult Then Return lObjRetSprzedaz
            Return lObjRet
        End Function

        ''' <summary>
        ''' Builds a new Collection on every call from the current tree, in a fixed order: queued
        ''' warnings, sales flags, sales sums and control values, purchase flags, purchase sums and
        ''' control values. Nothing in the tree is changed.
        ''' </summary>
        Public Overrides Function GetCollInfoListItems() As Collection
            Dim lColl As New Collection
            Dim lItem As CInfoListItem
            Dim lObjBase As CBaseXmlElement = Nothing

            ' Each warning is copied into a new item, so changing a returned item leaves
            ' CollWarningMessages as it was. Nothing here clears that collection, and every call
            ' lists all warnings queued so far.
            For Each lItem In CollWarningMessages
                lColl.Add(New CInfoListItem(lItem.Type, lItem.Opis))
            Next

            If Elements.Exist("Deklaracja") Then
            End If

            ' FillEwidencja only hands its element back through the ByRef argument. This branch
            ' runs once something has put an element named Ewidencja into Elements.
            If Elements.Exist("Ewidencja") Then
                lObjBase = Me("Ewidencja")

                ' Each check adds at most one note for a value, however many rows carry it. The
                ' sales values are compared as written, untrimmed.
                If ExistFieldNameAndValueString(lObjBase, "TypDokumentu", "RO") = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TypDokumentu = RO'"))
                If ExistFieldNameAndValueString(lObjBase, "TypDokumentu", "WEW") = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TypDokumentu = WEW'"))
                If ExistFieldNameAndValueString(lObjBase, "TypDokumentu", "FP") = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TypDokumentu = FP'"))

                ' Flags are searched for the value 1, the only value FillEwidencja ever writes for
                ' them. A flag set on several rows still yields a single note.
                If ExistFieldNameAndValueInt(lObjBase, "GTU_01", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_01'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_02", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_02'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_03", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_03'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_04", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_04'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_05", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_05'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_06", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_06'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_07", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_07'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_08", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_08'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_09", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_09'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_10", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_10'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_11", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_11'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_12", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_12'"))
                If ExistFieldNameAndValueInt(lObjBase, "GTU_13", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_13'"))

                If ExistFieldNameAndValueInt(lObjBase, "WSTO_EE", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'WSTO_EE'"))
                If ExistFieldNameAndValueInt(lObjBase, "IED", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'IED'"))
                If ExistFieldNameAndValueInt(lObjBase, "TP", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TP'"))
                If ExistFieldNameAndValueInt(lObjBase, "TT_WNT", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TT_WNT'"))
                If ExistFieldNameAndValueInt(lObjBase, "TT_D", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TT_D'"))

                If ExistFieldNameAndValueInt(lObjBase, "MR_T", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'MR_T'"))
                If ExistFieldNameAndValueInt(lObjBase, "MR_UZ", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'MR_UZ'"))

                If ExistFieldNameAndValueInt(lObjBase, "I_42", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'I_42'"))
                If ExistFieldNameAndValueInt(lObjBase, "I_63", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'I_63'"))
                If ExistFieldNameAndValueInt(lObjBase, "B_SPV", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'B_SPV'"))
                If ExistFieldNameAndValueInt(lObjBase, "B_SPV_DOSTAWA", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'B_SPV_DOSTAWA'"))
                If ExistFieldNameAndValueInt(lObjBase, "B_MPV_PROWIZJA", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'B_MPV_PROWIZJA'"))

                If ExistFieldNameAndValueInt(lObjBase, "KorektaPodstawyOpodt", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'KorektaPodstawyOpodt'"))

                ' An Info item with empty text serves as a blank separator between the flag notes
                ' and the sums, and again before the purchase block.
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))

                ' Every sales field gets a sum line, zero included. In the format, the spaces are
                ' literal group separators, so 1234567.5 shows as 1 234 567.50, with the current
                ' culture's decimal separator.
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_10: " & Format(SumWierszeSprzedaz(lObjBase, "K_10"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_11: " & Format(SumWierszeSprzedaz(lObjBase, "K_11"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_12: " & Format(SumWierszeSprzedaz(lObjBase, "K_12"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_13: " & Format(SumWierszeSprzedaz(lObjBase, "K_13"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_14: " & Format(SumWierszeSprzedaz(lObjBase, "K_14"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_15: " & Format(SumWierszeSprzedaz(lObjBase, "K_15"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_16: " & Format(SumWierszeSprzedaz(lObjBase, "K_16"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_17: " & Format(SumWierszeSprzedaz(lObjBase, "K_17"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_18: " & Format(SumWierszeSprzedaz(lObjBase, "K_18"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_19: " & Format(SumWierszeSprzedaz(lObjBase, "K_19"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_20: " & Format(SumWierszeSprzedaz(lObjBase, "K_20"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_21: " & Format(SumWierszeSprzedaz(lObjBase, "K_21"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_22: " & Format(SumWierszeSprzedaz(lObjBase, "K_22"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_23: " & Format(SumWierszeSprzedaz(lObjBase, "K_23"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_24: " & Format(SumWierszeSprzedaz(lObjBase, "K_24"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_25: " & Format(SumWierszeSprzedaz(lObjBase, "K_25"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_26: " & Format(SumWierszeSprzedaz(lObjBase, "K_26"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_27: " & Format(SumWierszeSprzedaz(lObjBase, "K_27"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_28: " & Format(SumWierszeSprzedaz(lObjBase, "K_28"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_29: " & Format(SumWierszeSprzedaz(lObjBase, "K_29"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_30: " & Format(SumWierszeSprzedaz(lObjBase, "K_30"), "### ### ##0.00")))
                ' This line sums the net Art17 field from the rows. It is not the tax total, which
                ' appears below as PodatekNalezny.
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_31: " & Format(SumWierszeSprzedaz(lObjBase, "K_31"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_32: " & Format(SumWierszeSprzedaz(lObjBase, "K_32"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_33: " & Format(SumWierszeSprzedaz(lObjBase, "K_33"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_34: " & Format(SumWierszeSprzedaz(lObjBase, "K_34"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_35: " & Format(SumWierszeSprzedaz(lObjBase, "K_35"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_36: " & Format(SumWierszeSprzedaz(lObjBase, "K_36"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól SprzedazVAT_Marza: " & Format(SumWierszeSprzedaz(lObjBase, "SprzedazVAT_Marza"), "### ### ##0.00")))

                ' The control values are shown only when SprzedazCtrl exists. PodatekNalezny can
                ' be checked against the sums above: the even VAT fields plus K_33 and K_34, minus
                ' K_35 and K_36, over rows not marked FP.
                If lObjBase.Elements.Exist("SprzedazCtrl") Then
                    lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy sprzedaży: " & lObjBase("SprzedazCtrl")("LiczbaWierszySprzedazy").Value))
                    lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek należny: " & Format(lObjBase("SprzedazCtrl")("PodatekNalezny").Value, "### ### ##0.00")))
                End If

                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))

                ' These purchase-type values match because FillEwidencja upper-cases
                ' DokumentZakupu before writing it.
                If ExistFieldNameAndValueString(lObjBase, "DokumentZakupu", "MK") = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'DokumentZakupu = MK'"))
                If ExistFieldNameAndValueString(lObjBase, "DokumentZakupu", "VAT_RR") = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'DokumentZakupu = VAT_RR'"))
                If ExistFieldNameAndValueString(lObjBase, "DokumentZakupu", "WEW") = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'DokumentZakupu = WEW'"))
                If ExistFieldNameAndValueInt(lObjBase, "IMP", 1) = CApp.YesNo.Yes Then lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'IMP'"))

                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))

                ' The purchase sums cover only K_40 to K_47. ZakupVAT_Marza gets no sum line,
                ' although SprzedazVAT_Marza does.
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_40: " & Format(SumWierszeZakup(lObjBase, "K_40"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_41: " & Format(SumWierszeZakup(lObjBase, "K_41"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_42: " & Format(SumWierszeZakup(lObjBase, "K_42"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_43: " & Format(SumWierszeZakup(lObjBase, "K_43"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_44: " & Format(SumWierszeZakup(lObjBase, "K_44"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_45: " & Format(SumWierszeZakup(lObjBase, "K_45"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_46: " & Format(SumWierszeZakup(lObjBase, "K_46"), "### ### ##0.00")))
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_47: " & Format(SumWierszeZakup(lObjBase, "K_47"), "### ### ##0.00")))

                If lObjBase.Elements.Exist("ZakupCtrl") Then
                    lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy zakupu: " & lObjBase("ZakupCtrl")("LiczbaWierszyZakupow").Value))
                    lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek naliczony: " & Format(lObjBase("ZakupCtrl")("PodatekNaliczony").Value, "### ### ##0.00")))
                End If
            Else
                ' Without an Ewidencja element, every flag, sum and control line is skipped, and
                ' the only item after the warnings is this Uwaga note.
                lColl.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Do pliku JPK V7 nie dołączono ewidencji."))
            End If

            Return lColl
        End Function

        ''' <summary>
        ''' A shared lookup that needs no instance. It returns the fixed Polish description for a
        ''' flag or marker name written in the rows, and an empty string for a blank or unrecognised
        ''' name.
        ''' </summary>
        Public Shared Function OpisPola(lStrFieldName As String) As String
            Select Case lStrFieldName
                Case "GTU_01"
                    Return "Dostawa napojów alkoholowych - alkoholu etylowego, piwa, wina, napojów fermentowanych i wyrobów pośrednich, w rozumieniu przepisów o podatku akcyzowym"
                Case "GTU_02"
                    Return "Dostawa towarów, o których mowa w art. 103 ust. 5aa ustawy"
                Case "GTU_03"
                    Return "Dostawa oleju opałowego w rozumieniu przepisów o podatku akcyzowym oraz olejów smarowych, pozostałych olejów o kodach CN od 2710 19 71 do 2710 19 99, z wyłączeniem wyrobów o kodzie CN 2710 19 85 (oleje białe, parafina ciekła) oraz smarów plastycznych zaliczanych do kodu CN 2710 19 99, olejów smarowych o kodzie CN 2710 20 90, preparatów smarowych objętych pozycją CN 3403, z wyłączeniem smarów plastycznych objętych tą pozycją"
                Case "GTU_04"
                    Return "Dostawa wyrobów tytoniowych, suszu tytoniowego, płynu do papierosów elektronicznych i wyrobów nowatorskich, w rozumieniu przepisów o podatku akcyzowym"
                Case "GTU_05"
                    Return "Dostawa odpadów - wyłącznie określonych w poz. 79-91 załącznika nr 15 do ustawy"
                Case "GTU_06"
                    Return "Dostawa urządzeń elektronicznych oraz części i materiałów do nich, wyłącznie określonych w poz. 7-9, 59-63, 65, 66, 69 i 94-96 załącznika nr 15 do ustawy"
                Case "GTU_07"
                    Return "Dostawa pojazdów oraz części samochodowych o kodach wyłącznie CN 8701 - 8708 oraz CN 8708 10"
                Case "GTU_08"
                    Return "Dostawa metali szlachetnych oraz nieszlachetnych - wyłącznie określonych w poz. 1-3 załącznika nr 12 do ustawy oraz w poz. 12-25, 33-40, 45, 46, 56 i 78 załącznika nr 15 do ustawy"
                Case "GTU_09"
                    Return "Dostawa leków oraz wyrobów medycznych - produktów leczniczych, środków spożywczych specjalnego przeznaczenia żywieniowego oraz wyrobów medycznych, objętych obowiązkiem zgłoszenia, o którym mowa w art. 37av ust. 1 ustawy z dnia 6 września 2001 r. - Prawo farmaceutyczne (Dz. U. z 2019 r. poz. 499, z późn. zm.)"
                Case "GTU_10"
                    Return "Dostawa budynków, budowli i gruntów"
                Case "GTU_11"
                    Return "Świadczenie usług w zakresie przenoszenia uprawnień do emisji gazów cieplarnianych, o których mowa w ustawie z dnia 12 czerwca 2015 r. o systemie handlu uprawnieniami do emisji gazów cieplarnianych (Dz. U. z 2018 r. poz. 1201 i 2538 oraz z 2019 r. poz. 730, 1501 i 1532)"
                Case "GTU_12"
                    Return "Świadczenie usług o charakterze niematerialnym - wyłącznie: doradczych, księgowych, prawnych, zarządczych, szkoleniowych, marketingowych, firm centralnych (head offices), reklamowych, badania rynku i opinii publicznej, w zakresie badań naukowych i prac rozwojowych"
                Case "GTU_13"
                    Return "Świadczenie usług transportowych i gospodarki magazynowej - Sekcja H PKWiU 2015 symbol ex 49.4, ex 52.1"
                Case "WSTO_EE"
                    Return "Wewnątrzwspólnotowa sprzedaży na odległość towarów, które w momencie rozpoczęcia ich wysyłki lub transportu znajdują się na terytorium kraju, oraz świadczenie usług telekomunikacyjnych, nadawczych i elektronicznych, o których mowa w art. 28k ustawy, na rzecz podmiotów niebędących podatnikami, posiadających siedzibę, stałe miejsce zamieszkania lub miejsce pobytu na terytorium państwa członkowskiego innym niż terytorium kraju."
                Case "IED"
                    Return "Dostawa towarów, o której mowa w art. 7a ust. 1 i 2 ustawy, dokonana przez podatnika ułatwiającego tę dostawę, który nie korzysta z procedury szczególnej, o której mowa w dziale XII w rozdziale 6a lub 9 ustawy lub w odpowiadających im regulacjach, dla której miejscem dostawy jest terytorium kraju."
                Case "TP"
                    Return "Istniejące powiązania między nabywcą a dokonującym dostawy towarów lub usługodawcą, o których mowa w art. 32 ust. 2 pkt 1 ustawy"
                Case "TT_WNT"
                    Return "Wewnątrzwspólnotowe nabycie towarów dokonane przez drugiego w kolejności podatnika VAT w ramach transakcji trójstronnej w procedurze uproszczonej, o której mowa w dziale XII rozdziale 8 ustawy"
                Case "TT_D"
                    Return "Dostawa towarów poza terytorium kraju dokonana przez drugiego w kolejności podatnika VAT w ramach transakcji trójstronnej w procedurze uproszczonej, o której mowa w dziale XII rozdziale 8 ustawy"
                Case "MR_T"
                    Return "Świadczenie usług turystyki opodatkowane na zasadach marży zgodnie z art. 119 ustawy"
                Case "MR_UZ"
                    Return "Dostawa towarów używanych, dzieł sztuki, przedmiotów kolekcjonerskich i antyków, opodatkowana na zasadach marży zgodnie z art. 120 ustawy"
                Case "I_42"
                    Return "Wewnątrzwspólnotowa dostawa towarów następująca po imporcie tych towarów w ramach procedury celnej 42 (import)"
                Case "I_63"
                    Return "Wewnątrzwspólnotowa dostawa towarów następująca po imporcie tych towarów w ramach procedury celnej 63 (import)"
                Case "B_SPV"
                    Return "Transfer bonu jednego przeznaczenia dokonany przez podatnika działającego we własnym imieniu, opodatkowany zgodnie z art. 8a ust. 1 ustawy"
                Case "B_SPV_DOSTAWA"
                    Return "Dostawa towarów oraz świadczenie usług, których dotyczy bon jednego przeznaczenia na rzecz podatnika, który wyemitował bon zgodnie z art. 8a ust. 4 ustawy"
                Case "B_MPV_PROWIZJA"
                    Return "Świadczenie usług pośrednictwa oraz innych usług dotyczących transferu bonu różnego przeznaczenia, opodatkowane zgodnie z art. 8b ust. 2 ustawy"
                Case "MPP"
                    Return "Transakcja objęta obowiązkiem stosowania mechanizmu podzielonej płatności"
                Case "KorektaPodstawyOpodt"
                    Return "Korekta podstawy opodatkowania oraz podatku należnego, o której mowa w art. 89a ust. 1 i 4 ustawy"
                Case "IMP"
                    Return "Oznaczenie dotyczące podatku naliczonego z tytułu importu towarów, w tym importu towarów rozliczanego zgodnie z art. 33a ustawy"
                ' A blank name and an unknown name both return an empty string, so a caller cannot
                ' tell them apart from the result and can only test whether any description came
                ' back.
                Case ""
                    Return ""
                Case Else
                    Return ""
            End Select
        End Function
    End Class
End Namespace
