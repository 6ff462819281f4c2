' Builds an XML tax file for a period from the program's VAT documents: a root with namespace
' attributes, a header, a subject element and a register of sales and purchase rows, and then
' reports on what that register holds. The constructor picks the tns namespace from the system
' code string and adds the header and subject elements. FillEwidencja queries the database for
' sales documents, then for purchase documents. It turns each loaded document into one row and
' closes each side with a control element holding the row count and a tax total. Warnings gathered
' in CollWarningMessages by both methods are copied out later by GetCollInfoListItems, which reads
' the register back from the child named "Ewidencja" to list flags and column sums. OpisPola is a
' standalone lookup from a flag field name to its description text.
Namespace JPK_V7_2
''' <summary>
''' Members used here but not declared in this class (Attribs, Elements, Item, CollWarningMessages,
''' the ExistFieldNameAndValue helpers and the SumWiersze helpers) come from outside this file. This
''' class only fills them in and reads them back.
''' </summary>
Public NotInheritable Class CJpk_V7_2
    Inherits CJpk_V7_Base

    ''' <summary>
    ''' The root element is named "JPK" with the "tns" prefix. lStrKodSystemowy is used twice: once
    ''' to pick the xmlns:tns attribute and once, unchanged and with the other five arguments, as
    ''' input to the header element.
    ''' </summary>
    Public Sub New(ByVal lStrKodSystemowy As String, ByVal lStrWersjaSchemy As String, ByVal lStrCelZlozenia As String, ByVal lStrKodUS As String, ByVal lRok As Integer, ByVal lMiesiac As Integer)
        ' The base constructor must run first because every Attribs.Add and Elements.Add below
        ' works on the root element it creates.
        MyBase.New("JPK", "tns")

        ' The etd namespace is declared whatever the system code is. Attributes are added in call
        ' order, so etd comes before tns and xsi on the root.
        Me.Attribs.Add(New PVXML.CXmlElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2021/06/08/eD/DefinicjeTypy/"))

        ' Only the two exact strings in the cases match. Any other value, including the same text
        ' with different spacing or letter case, adds no xmlns:tns attribute at all, and the
        ' constructor goes on without any error or warning.
        Select Case lStrKodSystemowy
            Case "JPK_V7M (2)"
                Me.Attribs.Add(New PVXML.CXmlElementAttrib("xmlns:tns", "http://crd.gov.pl/wzor/2021/12/27/11148/"))
            Case "JPK_V7K (2)"
                Me.Attribs.Add(New PVXML.CXmlElementAttrib("xmlns:tns", "http://crd.gov.pl/wzor/2021/12/27/11149/"))
        End Select

        ' The xsi namespace is added last, after the optional tns attribute, so it is always
        ' present.
        Me.Attribs.Add(New PVXML.CXmlElementAttrib("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance"))

        ' The header gets all six constructor arguments as they were passed. Child order on the
        ' root follows Add order: the header first, then Podmiot1. The register is not added here;
        ' FillEwidencja builds it separately.
        Me.Elements.Add(New TNaglowek(lStrKodSystemowy, lStrWersjaSchemy, lStrCelZlozenia, lStrKodUS, lRok, lMiesiac))
        Me.Elements.Add(New Podmiot1())

        ' Trim makes an address made only of spaces count as missing. This check runs once per
        ' construction, so this warning, if raised, is the first entry in CollWarningMessages,
        ' ahead of any NIP warnings FillEwidencja adds later.
        If Trim(MdlMain.ObjApp.Config.FirmaEMail) = "" Then
            CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak adresu e-mail! (Ustawienia -> Konfiguracja programu)"))
        End If

    End Sub

    ''' <summary>
    ''' Builds a new register, a sales pass then a purchase pass, and hands it back through the
    ''' ByRef parameter. It does not attach the register to this object, so GetCollInfoListItems
    ''' only sees it once something adds it under the name "Ewidencja". The register's child order
    ''' is: sales rows, SprzedazCtrl, purchase rows, ZakupCtrl. The return value reflects the two
    ''' database queries only. Documents that fail to load are skipped silently.
    ''' </summary>
    Public Overrides Function FillEwidencja(ByRef lObjEwidencja As PVXML.CBaseXmlElement, ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres) As CRet
        Dim lRet As New CRet
        Dim lDT As New DataTable
        Dim lDR As DataRow = Nothing
        Dim lObjDokVat As CDokumentVat = Nothing
        Dim lXmlElement As PVXML.CBaseXmlElement
        ' Row counter shared by both passes. It is reset before each pass, so sales and purchase
        ' numbering each start at 1.
        Dim lIntLicznik As Int32 = 0
        Dim lDecNetto As Decimal
        Dim lDecVat As Decimal
        ' Running tax total shared by both passes. It holds output tax during the sales pass and
        ' input tax during the purchase pass, and is reset between them.
        Dim lDecRazemVat As Decimal = 0
        Dim lStrNrKontrahenta As String = ""
        ' Every element created in this method uses this prefix, which matches the root prefix
        ' given to the base constructor.
        Dim lNS As String = "tns"

        ' Whatever the caller passed in is replaced, not read or extended. Each call starts from
        ' an empty register.
        lObjEwidencja = New PVXML.CBaseXmlElement("Ewidencja", lNS)

        '----------------------------------------------------------------------------
        'sprzedaz

        lIntLicznik = 0
        ' Reset before the sales pass so a second call to this method on the same object does not
        ' carry totals over.
        lDecRazemVat = 0

        ' Sales is passed as both kind arguments, so only sales documents in the period come back.
        ' Each row's first column is later taken as the document id.
        lRet = CRejestrVat.FillDTDokumentyVat(MdlMain.ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Sprzedaz, CRejestrVat.eRodzajVat.Sprzedaz, lDT)

        ' A failed query and an empty result are handled the same way: no sales rows are written,
        ' but SprzedazCtrl is still added below with a count of 0 and a tax of 0.
        If Not (lRet.BResult = True AndAlso lDT.Rows.Count > 0) Then
            'brak danych w mieisacu
        Else
            'jest sprzedaz w miesiacu
            'wpisz wiersze

            For Each lDR In lDT.Rows
                ' The document is loaded by the id from the first column. An Id of zero or less
                ' after loading is taken as the sign that it could not be loaded.
                lObjDokVat = New CDokumentVat(CInt(lDR.Item(0)))
                ' Skipped documents do not advance the counter, so Lp values have no gaps. For
                ' example, if the second of three documents loads with Id 0, the rows get Lp 1 and
                ' 2 and the control count is 2.
                If lObjDokVat.Id <= 0 Then
                    'niepoprawny dokyment
                Else
                    ' The counter is increased before the row is built, so the first valid
                    ' document gets LpSprzedazy 1, and after the loop the counter equals the
                    ' number of rows written.
                    lIntLicznik = lIntLicznik + 1

                    ' The row is built unattached and filled child by child in a fixed order. It
                    ' is attached to the register only at the end, after its tax columns have been
                    ' read back into the running total.
                    Dim lObjXmlElement1 As New PVXML.CBaseXmlElement("SprzedazWiersz", lNS)

                    Dim lXmlElement2 As PVXML.CBaseXmlElement = Nothing

                    ' The sequence number is always the row's first child, whatever else the
                    ' document holds.
                    lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("LpSprzedazy", lNS))
                    lXmlElement2.Value = lIntLicznik

                    ' The country code element is written only when the code is not blank. It is
                    ' trimmed and upper-cased, so " de " becomes "DE".
                    If Trim(lObjDokVat.PozycjaSlownika.KodTIN) <> vbNullString Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("KodKrajuNadaniaTIN", lNS))
                        lXmlElement2.Value = UCase(Trim(lObjDokVat.PozycjaSlownika.KodTIN))
                    End If

                    ' Only spaces and hyphens are removed from the tax number, for example "12-34
                    ' 5" becomes "12345". Dots, slashes and letters are kept as they are.
                    lStrNrKontrahenta = lObjDokVat.PozycjaSlownika.Nip.Replace(" ", "")
                    lStrNrKontrahenta = lStrNrKontrahenta.Replace("-", "")
                    lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("NrKontrahenta", lNS))
                    lXmlElement2.Value = lStrNrKontrahenta
                    ' A blank number still writes an empty NrKontrahenta element, and it also adds
                    ' a warning naming the counterparty. The check runs once per document, so the
                    ' same counterparty on three documents gives three identical warnings.
                    If Trim(lStrNrKontrahenta) = "" Then
                        CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Niewłaściwy numer NIP: " & lObjDokVat.PozycjaSlownika.Nazwa))
                    End If

                    ' The name is written as stored, with no trimming or case change, unlike the
                    ' country code above.
                    lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("NazwaKontrahenta", lNS))
                    lXmlElement2.Value = lObjDokVat.PozycjaSlownika.Nazwa

                    lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("DowodSprzedazy", lNS))
                    lXmlElement2.Value = lObjDokVat.NrDokumentu

                    ' The issue date always comes from DataDokumentu. The event date is added only
                    ' when it falls on a different day.
                    lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDate("DataWystawienia", lNS))
                    lXmlElement2.Value = lObjDokVat.DataDokumentu
                    ' Only the calendar days are compared, so a document at 10:00 and an event at
                    ' 18:00 on the same day give no DataSprzedazy. An event on the previous day
                    ' adds it, holding the full DataZdarzenia value.
                    If lObjDokVat.DataZdarzenia.Date <> lObjDokVat.DataDokumentu.Date Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDate("DataSprzedazy", lNS))
                        lXmlElement2.Value = lObjDokVat.DataZdarzenia
                    End If

                    ' The blank test trims, but the value is written untrimmed. Its exact text is
                    ' later read back to decide whether this row counts toward the output tax
                    ' total.
                    If Trim(lObjDokVat.PolaJpkDokSprz.TypDokumentu) <> vbNullString Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("TypDokumentu", lNS))
                        lXmlElement2.Value = lObjDokVat.PolaJpkDokSprz.TypDokumentu
                    End If

                    ' Each flag element is written with value 1 only when the document flag is
                    ' Yes. No and any other value leave the element out entirely; a 0 is never
                    ' written. The append order sets the element order inside the row.
                    If lObjDokVat.PolaJpkDokSprz.GTU_01 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_01", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_02 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_02", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_03 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_03", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_04 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_04", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_05 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_05", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_06 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_06", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_07 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_07", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_08 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_08", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_09 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_09", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_10 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_10", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_11 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_11", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_12 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_12", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.GTU_13 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("GTU_13", lNS))
                        lXmlElement2.Value = 1
                    End If
                    ' The procedure markers follow the thirteen GTU flags in this fixed sequence
                    ' and use the same rule: the element is present with 1, or absent.
                    If lObjDokVat.PolaJpkDokSprz.WSTO_EE = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("WSTO_EE", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.IED = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("IED", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.TP = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("TP", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.TT_WNT = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("TT_WNT", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.TT_D = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("TT_D", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.MR_T = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("MR_T", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.MR_UZ = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("MR_UZ", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.I_42 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("I_42", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.I_63 = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("I_63", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.B_SPV = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("B_SPV", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.B_SPV_DOSTAWA = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("B_SPV_DOSTAWA", lNS))
                        lXmlElement2.Value = 1
                    End If
                    If lObjDokVat.PolaJpkDokSprz.B_MPV_PROWIZJA = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("B_MPV_PROWIZJA", lNS))
                        lXmlElement2.Value = 1
                    End If

                    ' The marker is written once per document. TerminPlatnosci or DataZaplaty
                    ' follows it once, from the first item whose tax type is the Art89a ust.1 or
                    ' ust.4 correction. Both take that item's DataTpDz.
                    If lObjDokVat.PolaJpkDokSprz.KorektaPodstawyOpodt = CApp.YesNo.Yes Then
                        Dim lObjPozycja As CPozycjaDokumentuVat = Nothing
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("KorektaPodstawyOpodt", lNS))
                        lXmlElement2.Value = 1

                        ' Items are checked in collection order, and the first match of either
                        ' correction type ends the loop. For example, items ordered [ust.4 item,
                        ' ust.1 item] give only DataZaplaty. If no item has either type, the
                        ' marker is written with no date element.
                        For Each lObjPozycja In lObjDokVat.Pozycje

                            If lObjPozycja.TypVat.TypPod = CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1 Then
                                lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDate("TerminPlatnosci", lNS))
                                lXmlElement2.Value = lObjPozycja.DataTpDz
                                Exit For
                            End If

                            If lObjPozycja.TypVat.TypPod = CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4 Then
                                lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDate("DataZaplaty", lNS))
                                lXmlElement2.Value = lObjPozycja.DataTpDz
                                Exit For
                            End If

                        Next
                    End If

                    'DOSTAWA TOWARÓW ORAZ ŚWIADCZENIE USŁUG NA TERYTORIUM KRAJU z wyłączeniem dostawy towarów na podstawie art. 103 ust. 5aa ustawy, opodatkowaną wg właściwej stawki, o której mowa w art. 41 ust. 1
                    lDecNetto = lObjDokVat.WrNettoTypVatTypPtu(CTypVat.eTypPod.SprzedazTowUslKraj, CStawkaVat.eTypPtu.Zwolnione, lObjOkresOd, lObjOkresDo)
                    ' K_10 is the net of domestic sales whose tax kind is Zwolnione. Like every
                    ' amount column here, it is written only when the sum is not zero, so negative
                    ' correction amounts are written too.
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_10", lNS))
                        lXmlElement2.Value = lDecNetto
                    End If

                    'DOSTAWA TOWARÓW ORAZ ŚWIADCZENIE USŁUG POZA TERYTORIUM KRAJU (eksport towarów, świadczenie usług poza terytorium kraju)
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazTowUslZagranica, lObjOkresOd, lObjOkresDo)
                    ' The second amount is the net of the intra-community type tied to art. 100,
                    ' even though it is held in lDecVat. K_11 gets the sum and K_12 that part
                    ' alone. For example, 1000 abroad plus 300 of that type gives K_11 1300 and
                    ' K_12 300. With 500 and -500, K_11 is left out but K_12 is -500.
                    lDecVat = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, lObjOkresOd, lObjOkresDo)
                    If (lDecNetto + lDecVat) <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_11", lNS))
                        lXmlElement2.Value = lDecNetto + lDecVat
                    End If
                    If lDecVat <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_12", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    'DOSTAWA TOWARÓW ORAZ ŚWIADCZENIE USŁUG SĄD NA TERYTORIUM KRAJU, ZE STAWKĄ 0% Z PRAWEM DO ODLICZENIA WG PRZEPISÓW ROZDZIAŁU 9 i 10 USTAWY
                    lDecNetto = lObjDokVat.WrNettoStawkaTypPtuTypVat(0, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    ' The same pattern at rate 0: domestic taxed sales plus the art. 129 type go
                    ' to K_13, and the art. 129 share alone goes to K_14. For example, 400
                    ' domestic plus 100 art. 129 gives K_13 500 and K_14 100.
                    lDecVat = lObjDokVat.WrNettoStawkaTypPtuTypVat(0, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowArt129, lObjOkresOd, lObjOkresDo)
                    If (lDecNetto + lDecVat) <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_13", lNS))
                        lXmlElement2.Value = lDecNetto + lDecVat
                    End If
                    If lDecVat <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_14", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    '----------------------------------------------------------------
                    'DOSTAWA TOWARÓW ORAZ ŚWIADCZENIE USŁUG NA TERYTORIUM KRAJU - POZOSTAŁA SPRZEDAŻ opodatkowana, w tym dostawa towarów oraz świadczenie usług zwolnione od podatku
                    'stawka 5%
                    lDecNetto = lObjDokVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    ' Net and tax at rate 5 are summed over three types: domestic sales and the
                    ' two art. 89a correction types. For example, domestic 1000 plus a -200 ust.1
                    ' correction gives K_15 800.
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_15", lNS))
                        lXmlElement2.Value = lDecNetto

                        ' The tax is computed only inside this branch, so K_16 appears exactly
                        ' when K_15 does, even if the tax sum is 0. Continuing the example, 50
                        ' plus -10 gives K_16 40.
                        lDecVat = lObjDokVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_16", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    'stawka 8%
                    lDecNetto = lObjDokVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    ' Rates 7 and 8 are both queried for each of the same three types, six calls
                    ' in all, and everything lands in the same pair of columns. For example, 100
                    ' at rate 7 plus 200 at rate 8 gives K_17 300.
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_17", lNS))
                        lXmlElement2.Value = lDecNetto

                        ' The tax side repeats the same six rate and type combinations as the net
                        ' above, so K_18 always matches the set of amounts behind K_17.
                        lDecVat = lObjDokVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_18", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    'stawka 23%
                    lDecNetto = lObjDokVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    ' Rates 22 and 23 are both queried across the three types and summed into
                    ' K_19, with the matching tax in K_20. For example, 1000 at 23 plus 100 at 22
                    ' gives K_19 1100.
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                    lDecNetto += lObjDokVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_19", lNS))
                        lXmlElement2.Value = lDecNetto

                        lDecVat = lObjDokVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                        lDecVat += lObjDokVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, lObjOkresOd, lObjOkresDo)
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_20", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    'DOSTAWA TOWARÓW ORAZ ŚWIADCZENIE USŁUG - WEWNĄTRZ WSPÓLNOTY - DOSTAWA NA TERYTORIUM INNEGO PAŃSTWA CZŁONKOWSKIEGO
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTow, lObjOkresOd, lObjOkresDo)
                    ' Intra-community supply gets a net column only; no tax amount is looked up
                    ' for it.
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_21", lNS))
                        lXmlElement2.Value = lDecNetto
                    End If

                    'EKSPORT TOWARÓW
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazEksport, lObjOkresOd, lObjOkresDo)
                    ' Export also has a net column only.
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_22", lNS))
                        lXmlElement2.Value = lDecNetto
                    End If

                    'WEWNĄTRZWSPÓLNOTOWE NABYCIE TOWARÓW
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)
                    ' Tax is read only when the net is not zero, so a document with tax but zero
                    ' net of this type writes neither K_23 nor K_24. Both K_24 here and K_26 to
                    ' K_32 below are added to the output tax total.
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_23", lNS))
                        lXmlElement2.Value = lDecNetto
                        lDecVat = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_24", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    'IMPORT TOWARÓW
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)
                    ' Import of goods under art. 33a uses the same pair rule: K_26 exists only
                    ' alongside a non-zero K_25.
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_25", lNS))
                        lXmlElement2.Value = lDecNetto
                        lDecVat = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_26", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    ' Service import under the art. 28b type that the type name marks as an
                    ' exclusion fills K_27 and K_28 under the same pair rule.
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_27", lNS))
                        lXmlElement2.Value = lDecNetto
                        lDecVat = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_28", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    ' Art. 28b service import fills K_29 and K_30 under the same rule.
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_29", lNS))
                        lXmlElement2.Value = lDecNetto
                        lDecVat = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_30", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    ' The art. 17 ust. 1 pkt 5 type fills K_31 and K_32 under the same rule.
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_31", lNS))
                        lXmlElement2.Value = lDecNetto
                        lDecVat = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_32", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    ' From here to K_36, each column takes a tax amount, through WrVatTypVat, with
                    ' no net column. lDecNetto is reused only as a holder.
                    lDecNetto = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_33", lNS))
                        lXmlElement2.Value = lDecNetto
                    End If

                    ' K_34 is added to the output tax total just like K_33.
                    lDecNetto = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_34", lNS))
                        lXmlElement2.Value = lDecNetto
                    End If

                    ' K_35 and K_36 are subtracted from the output tax total further down, unlike
                    ' every other tax column.
                    lDecNetto = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_35", lNS))
                        lXmlElement2.Value = lDecNetto
                    End If

                    ' K_36 holds the tax of the art. 103 ust. 5aa type and is written only when
                    ' that amount is not zero.
                    lDecNetto = lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewnWspNabTowArt103Ust5aa, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_36", lNS))
                        lXmlElement2.Value = lDecNetto
                    End If

                    'suma
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazTowUslMarzaArt119_Art120, lObjOkresOd, lObjOkresDo)
                    ' Net and tax of the margin type are added together, so this column holds a
                    ' gross amount; for example, 1000 plus 230 gives 1230. It is not part of the
                    ' output tax total.
                    lDecNetto = lDecNetto + lObjDokVat.WrVatTypVat(CTypVat.eTypPod.SprzedazTowUslMarzaArt119_Art120, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("SprzedazVAT_Marza", lNS))
                        lXmlElement2.Value = lDecNetto
                    End If

                    'zbieranie kwot podatku VAT z wierszy sprzedaz
                    Dim lStrTypDokumentu As String = ""
                    ' The value is read back from the row being built through its default indexer.
                    ' When the element is absent, the type stays an empty string, so the row's
                    ' amounts are counted.
                    If Not IsNothing(lObjXmlElement1("TypDokumentu")) Then
                        lStrTypDokumentu = CStr(lObjXmlElement1("TypDokumentu").Value)
                    End If
                    ' Rows of type "FP" are still attached and counted in the row count, but they
                    ' add nothing to PodatekNalezny. The match is exact, so any other text,
                    ' including "fp", is summed.
                    Select Case lStrTypDokumentu
                        Case "FP"
                            'nie dodaje tego do sumy
                        Case Else
                            ' Each present column's Decimal value is added, and K_35 and K_36 are
                            ' subtracted. For example, K_16 40, K_20 230, K_24 23 and K_35 10 add
                            ' up to 40+230+23-10 = 283.
                            If Not IsNothing(lObjXmlElement1("K_16")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_16"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_18")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_18"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_20")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_20"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_24")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_24"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_26")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_26"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_28")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_28"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_30")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_30"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_32")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_32"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_33")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_33"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_34")) Then
                                lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_34"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_35")) Then
                                ' Subtracted, not added. A row with only K_35 of 10 lowers the
                                ' running total by 10.
                                lDecRazemVat = lDecRazemVat - CType(lObjXmlElement1("K_35"), PVXML.CXmlElementDecimal).Value
                            End If
                            If Not IsNothing(lObjXmlElement1("K_36")) Then
                                lDecRazemVat = lDecRazemVat - CType(lObjXmlElement1("K_36"), PVXML.CXmlElementDecimal).Value
                            End If
                    End Select

                    ' The row is attached only now, after its amounts have been read. Rows appear
                    ' in the order the query returned the documents.
                    lObjEwidencja.AppendChild(lObjXmlElement1)

                End If
            Next

        End If

        'wpisywanie controli
        lObjEwidencja.Elements.Add(New SprzedazCtrl())
        ' SprzedazCtrl must come with children named LiczbaWierszySprzedazy and PodatekNalezny.
        ' They are set after the loop, so they reflect every row written, and both are 0 when no
        ' document was loaded.
        lObjEwidencja.Item("SprzedazCtrl").Item("LiczbaWierszySprzedazy").Value = lIntLicznik
        lObjEwidencja.Item("SprzedazCtrl").Item("PodatekNalezny").Value = lDecRazemVat

        '----------------------------------------------------------------------------
        'zakup

        lIntLicznik = 0
        ' Reset for the purchase pass, so the input tax total and the numbering start fresh.
        lDecRazemVat = 0
        ' A fresh table keeps sales rows out of the purchase loop, since the loop walks every row
        ' in lDT.
        lDT = New DataTable

        ' Unlike the sales pass, the two kind arguments here are Zakup and Inne. Every row
        ' returned goes through the same purchase columns, including the correction types read for
        ' K_44 to K_47. The sales query's result is kept, so a failed sales query is returned
        ' even when this one succeeds.
        Dim lRetSprzedaz As CRet = lRet
        ' The purchase query replaces lRet, which is why the sales result was saved just before
        ' this call.
        lRet = CRejestrVat.FillDTDokumentyVat(MdlMain.ObjApp.Db, lObjOkresOd, lObjOkresDo, _
        CRejestrVat.eRodzajVat.Zakup, CRejestrVat.eRodzajVat.Inne, lDT)

        ' As on the sales side, a failed or empty query writes no rows, but ZakupCtrl is still
        ' added with zeros.
        If Not (lRet.BResult = True AndAlso lDT.Rows.Count > 0) Then
            'brak danych w mieisacu
        Else
            'jest zakup w miesiacu
            'wpisz wiersze

            For Each lDR In lDT.Rows
                ' The purchase document is loaded from the first column the same way, and the same
                ' Id check decides whether it gets a row.
                lObjDokVat = New CDokumentVat(CInt(lDR.Item(0)))

                If lObjDokVat.Id <= 0 Then
                    'niepoprawny dokument
                Else

                    ' Purchase numbering is separate from sales numbering and restarts at 1.
                    lIntLicznik = lIntLicznik + 1


                    Dim lObjXmlElement1 As PVXML.CBaseXmlElement
                    Dim lXmlElement2 As PVXML.CBaseXmlElement = Nothing
                    lObjXmlElement1 = New PVXML.CBaseXmlElement("ZakupWiersz", lNS)
                    ' The sequence number is the first child of every purchase row.
                    lXmlElement = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("LpZakupu", lNS))
                    lXmlElement.Value = lIntLicznik


                    ' The country code handling is the same as on the sales side: written only
                    ' when not blank, trimmed and upper-cased.
                    If Trim(lObjDokVat.PozycjaSlownika.KodTIN) <> vbNullString Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("KodKrajuNadaniaTIN", lNS))
                        lXmlElement2.Value = UCase(Trim(lObjDokVat.PozycjaSlownika.KodTIN))
                    End If

                    ' The tax number is normalised the same way, but written as NrDostawcy. The
                    ' warning text is the same as on the sales side, so it does not say which side
                    ' raised it.
                    lStrNrKontrahenta = lObjDokVat.PozycjaSlownika.Nip.Replace(" ", "")
                    lStrNrKontrahenta = lStrNrKontrahenta.Replace("-", "")
                    lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("NrDostawcy", lNS))
                    lXmlElement2.Value = lStrNrKontrahenta
                    If Trim(lStrNrKontrahenta) = "" Then
                        CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Niewłaściwy numer NIP: " & lObjDokVat.PozycjaSlownika.Nazwa))
                    End If

                    ' Supplier name and document number are written as stored.
                    lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("NazwaDostawcy", lNS))
                    lXmlElement2.Value = lObjDokVat.PozycjaSlownika.Nazwa

                    lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("DowodZakupu", lNS))
                    lXmlElement2.Value = lObjDokVat.NrDokumentu

                    ' DataZakupu comes from DataDokumentu. DataWplywu is added only when the event
                    ' falls on a different calendar day, using the same day-only comparison as
                    ' DataSprzedazy.
                    lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDate("DataZakupu", lNS))
                    lXmlElement2.Value = lObjDokVat.DataDokumentu
                    If lObjDokVat.DataZdarzenia.Date <> lObjDokVat.DataDokumentu.Date Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDate("DataWplywu", lNS))
                        lXmlElement2.Value = lObjDokVat.DataZdarzenia
                    End If

                    ' Unlike the sales TypDokumentu, this value is both trimmed and upper-cased
                    ' before writing, so " mk " becomes "MK" and matches the "MK" check in
                    ' GetCollInfoListItems.
                    If Trim(lObjDokVat.PolaJpkDokZak.DokumentZakupu) <> vbNullString Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementString("DokumentZakupu", lNS))
                        lXmlElement2.Value = Trim(UCase(lObjDokVat.PolaJpkDokZak.DokumentZakupu))
                    End If

                    ' IMP follows the same flag rule as the sales markers: present with 1 only for
                    ' Yes.
                    If lObjDokVat.PolaJpkDokZak.IMP = CApp.YesNo.Yes Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementInt("IMP", lNS))
                        lXmlElement2.Value = 1
                    End If

                    'NABYCIE
                    'srodki trwale
                    lDecNetto = lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    ' Three fixed-asset types are summed using the deductible net and deductible
                    ' tax readers. Both K_40 and K_41 are written if either sum is not zero, so
                    ' net 0 and tax 50 gives K_40 0 and K_41 50.
                    lDecNetto = lDecNetto + lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    lDecNetto = lDecNetto + lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZw, lObjOkresOd, lObjOkresDo)
                    lDecVat = lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    lDecVat = lDecVat + lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    lDecVat = lDecVat + lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZw, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Or lDecVat <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_40", lNS))
                        lXmlElement2.Value = lDecNetto

                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_41", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    'ubraz i technol energ
                    lDecNetto = lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    ' The other purchases use the same three-way grouping and the same
                    ' either-non-zero rule for K_42 and K_43.
                    lDecNetto = lDecNetto + lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    lDecNetto = lDecNetto + lObjDokVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZw, lObjOkresOd, lObjOkresDo)
                    lDecVat = lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    lDecVat = lDecVat + lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    lDecVat = lDecVat + lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZw, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Or lDecVat <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_42", lNS))
                        lXmlElement2.Value = lDecNetto

                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_43", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    'VAT WNOSZACY DO ODLICZENIA
                    lDecVat = lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_NabSrTrw, lObjOkresOd, lObjOkresDo)
                    ' K_44 to K_47 each take only the deductible tax of one correction type, with
                    ' no net column, and each is written only when not zero.
                    If lDecVat <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_44", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    lDecVat = lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_PozNab, lObjOkresOd, lObjOkresDo)
                    If lDecVat <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_45", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    lDecVat = lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, lObjOkresOd, lObjOkresDo)
                    If lDecVat <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_46", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    lDecVat = lObjDokVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, lObjOkresOd, lObjOkresDo)
                    If lDecVat <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("K_47", lNS))
                        lXmlElement2.Value = lDecVat
                    End If

                    'MARŻA
                    lDecNetto = lObjDokVat.WrNettoTypVat(CTypVat.eTypPod.ZakupTowUslMarzaArt120, lObjOkresOd, lObjOkresDo)
                    ' As on the sales side, the margin column holds net plus tax, and it is not
                    ' part of the input tax total.
                    lDecNetto = lDecNetto + lObjDokVat.WrVatTypVat(CTypVat.eTypPod.ZakupTowUslMarzaArt120, lObjOkresOd, lObjOkresDo)
                    If lDecNetto <> 0 Then
                        lXmlElement2 = lObjXmlElement1.AppendChild(New PVXML.CXmlElementDecimal("ZakupVAT_Marza", lNS))
                        lXmlElement2.Value = lDecNetto
                    End If

                    'zbieranie kwot VAT z wierszy zakup
                    If Not IsNothing(lObjXmlElement1("K_41")) Then
                        ' Every present tax column from K_41 to K_47 is added; there is no
                        ' document-type exclusion and no subtraction. For example, K_41 50, K_43
                        ' 23 and K_46 -10 give 63.
                        lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_41"), PVXML.CXmlElementDecimal).Value
                    End If
                    If Not IsNothing(lObjXmlElement1("K_43")) Then
                        lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_43"), PVXML.CXmlElementDecimal).Value
                    End If
                    If Not IsNothing(lObjXmlElement1("K_44")) Then
                        lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_44"), PVXML.CXmlElementDecimal).Value
                    End If
                    If Not IsNothing(lObjXmlElement1("K_45")) Then
                        lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_45"), PVXML.CXmlElementDecimal).Value
                    End If
                    If Not IsNothing(lObjXmlElement1("K_46")) Then
                        lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_46"), PVXML.CXmlElementDecimal).Value
                    End If
                    If Not IsNothing(lObjXmlElement1("K_47")) Then
                        lDecRazemVat = lDecRazemVat + CType(lObjXmlElement1("K_47"), PVXML.CXmlElementDecimal).Value
                    End If

                    'zbieranie pozycji dokumentu
                    lObjEwidencja.AppendChild(lObjXmlElement1)

                End If
            Next

        End If

        'wpisywanie controli
        lObjEwidencja.Elements.Add(New ZakupCtrl())
        ' ZakupCtrl must come with children named LiczbaWierszyZakupow and PodatekNaliczony. They
        ' take the final purchase counter and total.
        lObjEwidencja.Item("ZakupCtrl").Item("LiczbaWierszyZakupow").Value = lIntLicznik
        lObjEwidencja.Item("ZakupCtrl").Item("PodatekNaliczony").Value = lDecRazemVat

        If Not lRetSprzedaz.BResult Then Return lRetSprzedaz
        Return lRet

    End Function


    ''' <summary>
    ''' Returns a new collection each call, in this order: stored warnings, sales notes, a blank
    ''' line, sales column sums and sales control values, a blank line, purchase notes, a blank
    ''' line, purchase sums and purchase control values. CollWarningMessages is not cleared, so
    ''' repeated calls return the same warnings again.
    ''' </summary>
    Public Overrides Function GetCollInfoListItems() As Collection

        Dim lColReturn As New Collection
        Dim lXmlElementEwidencja As PVXML.CBaseXmlElement = Nothing

        'komunikaty bledy i ostrzezenia w funkcji tworzacej plik
        For Each lObjItem As CInfoListItem In CollWarningMessages
            ' New items are built from Type and Opis, so the returned collection holds its own
            ' item objects rather than the stored ones.
            lColReturn.Add(New CInfoListItem(lObjItem.Type, lObjItem.Opis))
        Next

        If Me.Elements.Exist("Deklaracja") = True Then
        End If

        ' The register is looked up among this object's own children, not taken from
        ' FillEwidencja's ByRef parameter. If it was never attached, only the warnings and one
        ' notice are returned.
        If Me.Elements.Exist("Ewidencja") = True Then
            lXmlElementEwidencja = Me.Item("Ewidencja")

            '-----------------------------------------------------------------
            'DOSTAWA TOWARÓW ORAZ ŚWIADCZENIE USŁUG

            If ExistFieldNameAndValueString(lXmlElementEwidencja, "TypDokumentu", "RO") = CApp.YesNo.Yes Then
                ' Each check adds at most one message per field and value pair, however many rows
                ' carry it. The three sales document codes are checked separately.
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TypDokumentu = RO'"))
            End If
            If ExistFieldNameAndValueString(lXmlElementEwidencja, "TypDokumentu", "WEW") = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TypDokumentu = WEW'"))
            End If
            If ExistFieldNameAndValueString(lXmlElementEwidencja, "TypDokumentu", "FP") = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TypDokumentu = FP'"))
            End If

            ' Flags are checked for the value 1, which is the only value FillEwidencja writes for
            ' them. Each present flag gives one Info line naming it.
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_01", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_01'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_02", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_02'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_03", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_03'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_04", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_04'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_05", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_05'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_06", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_06'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_07", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_07'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_08", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_08'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_09", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_09'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_10", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_10'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_11", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_11'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_12", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_12'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "GTU_13", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_13'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "WSTO_EE", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'WSTO_EE'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "IED", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'IED'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "TP", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TP'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "TT_WNT", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TT_WNT'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "TT_D", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TT_D'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "MR_T", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'MR_T'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "MR_UZ", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'MR_UZ'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "I_42", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'I_42'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "I_63", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'I_63'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "B_SPV", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'B_SPV'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "B_SPV_DOSTAWA", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'B_SPV_DOSTAWA'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "B_MPV_PROWIZJA", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'B_MPV_PROWIZJA'"))
            End If
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "KorektaPodstawyOpodt", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'KorektaPodstawyOpodt'"))
            End If

            ' An empty Info item is used as a visual separator between groups.
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))
            ' Each line sums one column with the inherited helper and shows it with space-grouped
            ' digits and two decimals; for example, 1234567.5 is shown as groups 1, 234 and 567
            ' followed by 50. A column absent from every row gets a line too.
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_10: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_10"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_11: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_11"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_12: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_12"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_13: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_13"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_14: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_14"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_15: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_15"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_16: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_16"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_17: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_17"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_18: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_18"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_19: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_19"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_20: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_20"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_21: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_21"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_22: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_22"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_23: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_23"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_24: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_24"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_25: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_25"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_26: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_26"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_27: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_27"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_28: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_28"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_29: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_29"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_30: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_30"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_31: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_31"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_32: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_32"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_33: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_33"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_34: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_34"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_35: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_35"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_36: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "K_36"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól SprzedazVAT_Marza: " & Format(SumWierszeSprzedaz(lXmlElementEwidencja, "SprzedazVAT_Marza"), "### ### ##0.00")))

            ' Control values are shown only when SprzedazCtrl exists. The row count is joined as
            ' is, while the tax is formatted like the sums above.
            If lXmlElementEwidencja.Elements.Exist("SprzedazCtrl") = True Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy sprzedaży: " & lXmlElementEwidencja.Item("SprzedazCtrl").Item("LiczbaWierszySprzedazy").Value))
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek należny: " & Format(lXmlElementEwidencja.Item("SprzedazCtrl").Item("PodatekNalezny").Value, "### ### ##0.00")))
            End If

            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))
            '-----------------------------------------------------------------
            'ZAKUP 

            If ExistFieldNameAndValueString(lXmlElementEwidencja, "DokumentZakupu", "MK") = CApp.YesNo.Yes Then
                ' Purchase document codes "MK", "VAT_RR" and "WEW" each give one note when any
                ' purchase row carries them.
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'DokumentZakupu = MK'"))
            End If
            If ExistFieldNameAndValueString(lXmlElementEwidencja, "DokumentZakupu", "VAT_RR") = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'DokumentZakupu = VAT_RR'"))
            End If
            If ExistFieldNameAndValueString(lXmlElementEwidencja, "DokumentZakupu", "WEW") = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'DokumentZakupu = WEW'"))
            End If

            ' IMP is reported once if any purchase row has it set to 1.
            If ExistFieldNameAndValueInt(lXmlElementEwidencja, "IMP", 1) = CApp.YesNo.Yes Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'IMP'"))
            End If

            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))
            ' Purchase sums cover K_40 to K_47 and use the purchase-row helper rather than the
            ' sales one.
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_40: " & Format(SumWierszeZakup(lXmlElementEwidencja, "K_40"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_41: " & Format(SumWierszeZakup(lXmlElementEwidencja, "K_41"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_42: " & Format(SumWierszeZakup(lXmlElementEwidencja, "K_42"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_43: " & Format(SumWierszeZakup(lXmlElementEwidencja, "K_43"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_44: " & Format(SumWierszeZakup(lXmlElementEwidencja, "K_44"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_45: " & Format(SumWierszeZakup(lXmlElementEwidencja, "K_45"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_46: " & Format(SumWierszeZakup(lXmlElementEwidencja, "K_46"), "### ### ##0.00")))
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_47: " & Format(SumWierszeZakup(lXmlElementEwidencja, "K_47"), "### ### ##0.00")))

            ' The purchase control values follow the same presence check and formatting as the
            ' sales control values.
            If lXmlElementEwidencja.Elements.Exist("ZakupCtrl") = True Then
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy zakupu: " & lXmlElementEwidencja.Item("ZakupCtrl").Item("LiczbaWierszyZakupow").Value))
                lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek naliczony: " & Format(lXmlElementEwidencja.Item("ZakupCtrl").Item("PodatekNaliczony").Value, "### ### ##0.00")))
            End If

        Else
            ' This notice uses the Uwaga type, and without a register none of the sums or control
            ' values are listed.
            lColReturn.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Do pliku JPK V7 nie dołączono ewidencji."))
        End If

        Return lColReturn

    End Function

    ''' <summary>
    ''' Shared lookup with no instance state. It returns the fixed description for an exact,
    ''' case-sensitive field name: the GTU codes, the procedure markers, MPP, KorektaPodstawyOpodt
    ''' and IMP.
    ''' </summary>
    Public Shared Function OpisPola(ByVal lStrFieldName As String) As String
        'GTU kategoria towarow i uslug, jest tylko w fakcie GTU, nie wystepuje w ewidencji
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

            ' Both an empty name and any unknown name return an empty string, so a caller cannot
            ' tell them apart by the result.
            Case ""
                Return ""
            Case Else
                Return ""
        End Select


    End Function

End Class
End Namespace
