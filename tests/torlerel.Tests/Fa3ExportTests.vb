Imports Xunit

' The KSeF FA(3) export of a sales invoice (frmDokumentySprzedazy > KSeF: CKsefFa3Tools.CreateFa3XmlHtmlAndValidateAndSave
' calls CDokumentSprzedazy.CreateFa3XmlHtmlAndValidate): the invoice is built from the document, checked
' against the embedded Fa3.xsd and turned into the HTML preview.
<Collection("App")>
Public Class Fa3ExportTests
    Implements IDisposable

    Private ReadOnly mvarPrevApp As CApp = MdlMain.ObjApp
    Private ReadOnly mvarPrevCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Private ReadOnly mvarApp As CApp = DataTestApp.OpenApp()

    Public Sub Dispose() Implements IDisposable.Dispose
        MdlMain.ObjApp = mvarPrevApp
        Threading.Thread.CurrentThread.CurrentCulture = mvarPrevCulture
    End Sub

    ' A cash sales invoice of March 2025, net-priced, one line of 2 × 100.00 at 23% (gross 246.00), as
    ' the sales document form fills it.
    Friend Function NewFaktura() As CDokumentSprzedazy
        Dim lDb As CDb = mvarApp.Db
        Dim lDok As New CDokumentSprzedazy(lDb)
        lDok.Okres = New COkres(lDb)
        lDok.Okres.Rok = 2025
        lDok.Okres.Miesiac = 3
        lDok.Magazyn = New CMagazyn(lDb)
        lDok.Magazyn.Symbol = "M1"
        lDok.DataDokumentu = #3/10/2025#
        lDok.DataZdarzenia = #3/10/2025#
        lDok.TerminPlatnosci = #3/24/2025#
        lDok.RodzajDokumentu = New CRodzajDokumentuSprzedazy(lDb)
        lDok.RodzajDokumentu.Symbol = "FV"
        lDok.RodzajDokumentu.Typ = CRodzajDokumentuSprzedazy.eTyp.FakturaVat
        lDok.RodzajDokumentu.Ksef = CApp.YesNo.Yes
        lDok.SposobZaplaty = New CSposobZaplaty(lDb)
        lDok.SposobZaplaty.FormaPlatnosci = CSposobZaplaty.EFormaPlatnosci.Gotowka
        lDok.Kontrahent = New CPozycjaSlownika(lDb)
        lDok.Kontrahent.Nip = "1234563218"
        lDok.Kontrahent.Kraj = New CKraj(lDb)
        lDok.Kontrahent.Kraj.Kod = "PL"
        lDok.KNazwa = "Hurtownia Kowalski sp. z o.o."
        lDok.KUlica = "ul. Polna 3"
        lDok.KPoczta = "30-001 Kraków"

        Dim lPoz As New CPozycjaDokumentuSprzedazy(lDok)
        lPoz.StawkaVat = New CStawkaVat(lDb)
        lPoz.StawkaVat.Stawka = 23
        lPoz.StawkaVat.SymbolKsef = CStawkaVat.SymbolKsef_23
        lPoz.Towar = New CTowar(lDb)
        lPoz.Jm = New CJm(lDb)
        lPoz.Jm.Nazwa = "szt"
        lPoz.TNazwa = "Przegląd instalacji gazowej"
        lPoz.Ilosc = 2
        lPoz.Cena = 100
        lDok.Pozycje.Add(lPoz)
        Return lDok
    End Function

    <Fact>
    Public Sub InvoiceValidatesAndPreviews()
        Dim lDok As CDokumentSprzedazy = NewFaktura()

        Dim lRet As CRet = lDok.CreateFa3XmlHtmlAndValidate(mvarApp)

        Assert.True(lRet.BResult, lRet.Description)
        Dim lXml As XDocument = XDocument.Parse(lDok.Xml)
        Dim lNs As XNamespace = lXml.Root.Name.Namespace
        Assert.Equal(FirmaNip, lXml.Descendants(lNs + "Podmiot1").Descendants(lNs + "NIP").Single().Value)
        Assert.Equal("1234563218", lXml.Descendants(lNs + "Podmiot2").Descendants(lNs + "NIP").Single().Value)
        Assert.Equal("FV M1/2025/0", lXml.Descendants(lNs + "P_2").Single().Value)
        Assert.Equal("200.00", lXml.Descendants(lNs + "P_13_1").Single().Value)
        Assert.Equal("46.00", lXml.Descendants(lNs + "P_14_1").Single().Value)
        Assert.Equal("246.00", lXml.Descendants(lNs + "P_15").Single().Value)
        Assert.Contains("Spółdzielnia Mieszkaniowa Testowa", lDok.HtmlPreview)
        Assert.Contains("Hurtownia Kowalski sp. z o.o.", lDok.HtmlPreview)
        Assert.Contains("246,00 PLN", lDok.HtmlPreview)
    End Sub

    ' A buyer without a name gives an invoice that breaks the schema (Nazwa is TTekst, at least one
    ' character): the export stops with the validator's message and the document keeps no XML.
    <Fact>
    Public Sub InvoiceBreakingSchemaIsRefused()
        Dim lDok As CDokumentSprzedazy = NewFaktura()
        lDok.KNazwa = ""

        Dim lRet As CRet = lDok.CreateFa3XmlHtmlAndValidate(mvarApp)

        Assert.False(lRet.BResult)
        Assert.StartsWith("Wystąpił problem podczas sprawdzania poprawności technicznej FA3 FV M1/2025/0. Walidacja struktury FA3 nie powiodła się.", lRet.Description)
        Assert.Contains("Nazwa", lRet.Description)
        Assert.Equal("", lDok.Xml)
        Assert.Equal("", lDok.HtmlPreview)
    End Sub

    ' The VAT summary of an invoice with a reverse-charge line (no rate) and a 23% line: the 23% line
    ' finds its own position.
    <Fact>
    Public Sub VatSummaryMixesReverseChargeAndRatedLines()
        Dim lObjStawka As New CStawkaVat(mvarApp.Db)
        Dim lCol As New CKsefTools.CPozycjeVatFa3(Nothing)
        lCol.Add(New CKsefTools.CPozycjaVatFa3(Nothing, 100D, 0D))
        lCol.Add(New CKsefTools.CPozycjaVatFa3(lObjStawka, 200D, 46D))
        Assert.Same(lCol(1), lCol.GetPozycja(lObjStawka))
    End Sub

    ' The invoice number (P_2) of a document in a yearly period (Miesiac 0) is the one it holds, not one
    ' generated; a sales or warehouse document not yet numbered reads an empty number.
    <Fact>
    Public Sub YearlyPeriodDocumentKeepsItsNumber()
        Dim lDok As CDokumentSprzedazy = NewFaktura()
        lDok.Okres.Miesiac = 0
        Assert.Equal("", lDok.NrDokumentu)
        Assert.Equal("", New CDokumentMagazynowy(mvarApp.Db).NrDokumentu)
    End Sub

    ' An FA(3) invoice read back (CFa3.Create, as a document downloaded from KSeF is read) and written
    ' again: this invoice with lEdit applied to its XML, read and written once more.
    Private Function ReadBack(ByVal lEdit As Action(Of XElement, XNamespace)) As XDocument
        Dim lDok As CDokumentSprzedazy = NewFaktura()
        Assert.True(lDok.CreateFa3XmlHtmlAndValidate(mvarApp).BResult)
        Dim lXml As XDocument = XDocument.Parse(lDok.Xml)
        lEdit(lXml.Root, lXml.Root.Name.Namespace)
        Return XDocument.Parse(Ksef.Fa3.CFa3.Create(lXml.ToString()).GetAsXmlString())
    End Function

    ' New means of transport with P_22 (the date, the flag and each vehicle) are read as such, not as
    ' the P_22N variant.
    <Fact>
    Public Sub ReadInvoiceKeepsNewMeansOfTransport()
        Dim lXml As XDocument = ReadBack(Sub(lRoot, lNs)
                                             lRoot.Descendants(lNs + "NoweSrodkiTransportu").Single().ReplaceNodes(
                                                 New XElement(lNs + "P_22", "1"), New XElement(lNs + "P_42_5", "2"),
                                                 New XElement(lNs + "NowySrodekTransportu", New XElement(lNs + "P_22A", "2025-02-14"),
                                                              New XElement(lNs + "P_NrWierszaNST", "1"), New XElement(lNs + "P_22BMK", "Skoda")))
                                         End Sub)
        Dim lNs2 As XNamespace = lXml.Root.Name.Namespace
        Assert.Equal("1", lXml.Descendants(lNs2 + "P_22").Single().Value)
        Assert.Equal("2", lXml.Descendants(lNs2 + "P_42_5").Single().Value)
        Assert.Equal("2025-02-14", lXml.Descendants(lNs2 + "P_22A").Single().Value)
        Assert.Equal("Skoda", lXml.Descendants(lNs2 + "P_22BMK").Single().Value)
    End Sub

    ' A third party in another role (RolaInna with OpisRoli, both children of Podmiot3) keeps that role.
    <Fact>
    Public Sub ReadInvoiceKeepsOtherRoleOfThirdParty()
        Dim lXml As XDocument = ReadBack(Sub(lRoot, lNs)
                                             lRoot.Element(lNs + "Podmiot2").AddAfterSelf(New XElement(lNs + "Podmiot3",
                                                 New XElement(lNs + "DaneIdentyfikacyjne", New XElement(lNs + "NIP", "5260250274"), New XElement(lNs + "Nazwa", "Zarządca Nieruchomości")),
                                                 New XElement(lNs + "Adres", New XElement(lNs + "KodKraju", "PL"), New XElement(lNs + "AdresL1", "ul. Długa 5")),
                                                 New XElement(lNs + "RolaInna", "1"), New XElement(lNs + "OpisRoli", "Zarządca")))
                                         End Sub)
        Dim lNs2 As XNamespace = lXml.Root.Name.Namespace
        Dim lPodmiot3 As XElement = lXml.Root.Element(lNs2 + "Podmiot3")
        Assert.Equal("1", lPodmiot3.Element(lNs2 + "RolaInna").Value)
        Assert.Equal("Zarządca", lPodmiot3.Element(lNs2 + "OpisRoli").Value)
    End Sub

    ' A foreign buyer identified by NrID alone (KodKraju is optional in FA(3)) is written back without
    ' a country code.
    <Fact>
    Public Sub ReadInvoiceKeepsForeignBuyerWithoutCountryCode()
        Dim lXml As XDocument = ReadBack(Sub(lRoot, lNs)
                                             lRoot.Element(lNs + "Podmiot2").Descendants(lNs + "NIP").Single().ReplaceWith(New XElement(lNs + "NrID", "DE-77123"))
                                         End Sub)
        Dim lNs2 As XNamespace = lXml.Root.Name.Namespace
        Dim lDane As XElement = lXml.Root.Element(lNs2 + "Podmiot2").Element(lNs2 + "DaneIdentyfikacyjne")
        Assert.Equal("DE-77123", lDane.Element(lNs2 + "NrID").Value)
        Assert.Null(lDane.Element(lNs2 + "KodKraju"))
    End Sub

    ' The amount due of a settlement (Rozliczenie/DoZaplaty) keeps the amount read.
    <Fact>
    Public Sub ReadInvoiceKeepsAmountDue()
        Dim lXml As XDocument = ReadBack(Sub(lRoot, lNs)
                                             lRoot.Element(lNs + "Fa").Add(New XElement(lNs + "Rozliczenie", New XElement(lNs + "DoZaplaty", "12.50")))
                                         End Sub)
        Dim lNs2 As XNamespace = lXml.Root.Name.Namespace
        Assert.Equal(12.5D, Decimal.Parse(lXml.Descendants(lNs2 + "DoZaplaty").Single().Value, Globalization.CultureInfo.InvariantCulture))
    End Sub

End Class
