Imports Xunit

' The JPK_V7 file of frmJpkV7Params (Księgi > JPK_V7) for periods from February 2026: JPK_V7_3.CJpk_V7_3
' writes the header and the taxpayer from the settings, SaveToXMLFile writes the file. The program holds
' no XSD for JPK, so the structure the code sets is checked.
<Collection("App")>
Public Class JpkV7Tests
    Implements IDisposable

    Private ReadOnly mvarPrevApp As CApp = MdlMain.ObjApp
    Private ReadOnly mvarPrevCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Private ReadOnly mvarApp As CApp = DataTestApp.OpenApp()
    Private ReadOnly mvarFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "JPK_V7_" & Guid.NewGuid().ToString("N") & ".xml")

    Public Sub Dispose() Implements IDisposable.Dispose
        MdlMain.ObjApp = mvarPrevApp
        Threading.Thread.CurrentThread.CurrentCulture = mvarPrevCulture
        IO.File.Delete(mvarFile)
    End Sub

    <Fact>
    Public Sub MonthlyFileHeaderAndTaxpayer()
        Dim lJpk As New JPK_V7_3.CJpk_V7_3("JPK_V7M (3)", "1-0E", "1", "1471", 2026, 2)

        Assert.True(lJpk.SaveToXMLFile(mvarFile).BResult)

        Dim lXml As XDocument = XDocument.Load(mvarFile)
        Dim lTns As XNamespace = "http://crd.gov.pl/wzor/2025/12/19/14090/"
        Assert.Equal(lTns + "JPK", lXml.Root.Name)
        Dim lNaglowek As XElement = lXml.Root.Element(lTns + "Naglowek")
        Dim lKod As XElement = lNaglowek.Element(lTns + "KodFormularza")
        Assert.Equal("JPK_VAT", lKod.Value)
        Assert.Equal("JPK_V7M (3)", lKod.Attribute("kodSystemowy").Value)
        Assert.Equal("1-0E", lKod.Attribute("wersjaSchemy").Value)
        Assert.Equal("3", lNaglowek.Element(lTns + "WariantFormularza").Value)
        Assert.Equal("1", lNaglowek.Element(lTns + "CelZlozenia").Value)
        Assert.Equal("P_7", lNaglowek.Element(lTns + "CelZlozenia").Attribute("poz").Value)
        Assert.Equal("1471", lNaglowek.Element(lTns + "KodUrzedu").Value)
        Assert.Equal("2026", lNaglowek.Element(lTns + "Rok").Value)
        Assert.Equal("2", lNaglowek.Element(lTns + "Miesiac").Value)
        Dim lPodmiot As XElement = lXml.Root.Element(lTns + "Podmiot1").Element(lTns + "OsobaNiefizyczna")
        Assert.Equal(FirmaNip, lPodmiot.Element(lTns + "NIP").Value)
        Assert.Equal("Spółdzielnia Mieszkaniowa Testowa", lPodmiot.Element(lTns + "PelnaNazwa").Value)
        ' No company e-mail in the settings: the file is still written, with a warning for the user.
        Assert.Contains(lJpk.GetCollInfoListItems().Cast(Of CInfoListItem)(), Function(i) i.Opis.StartsWith("Brak adresu e-mail!"))
    End Sub

    ' A contractor's name longer than 256 characters with an ampersand, as the JPK files write
    ' NazwaKontrahenta: the text is cut to 256 characters and the CDATA around it stays whole.
    <Fact>
    Public Sub LongContractorNameWithAmpersandStaysWellFormed()
        Dim lStrNazwa As String = "Spółdzielnia Mieszkaniowa ""Dom & Ogród"" " & New String("x"c, 300)
        For Each lElem As PVXML.CBaseXmlElement In New PVXML.CBaseXmlElement() {New JPK3.TZnakowyJPK("NazwaKontrahenta", lStrNazwa, "tns"), New JPK_V7_2.TZnakowyJPK("NazwaKontrahenta", lStrNazwa, "tns"), New JPK_V7_3.TZnakowyJPK("NazwaKontrahenta", lStrNazwa, "tns"), New JPK_Schema_1.TZnakowyJPK("NazwaKontrahenta", lStrNazwa, "tns")}
            Dim lXml As XElement = XElement.Parse("<JPK xmlns:tns=""urn:jpk"">" & lElem.XMLString() & "</JPK>")
            Assert.Equal(Left(lStrNazwa, 256), lXml.Value)
        Next
        Dim lElemJpk As New JPK.TZnakowyJPK("NazwaKontrahenta", lStrNazwa, "tns")
        Assert.Equal(Left(lStrNazwa, 256), XElement.Parse("<JPK xmlns:tns=""urn:jpk"">" & lElemJpk.XMLString() & "</JPK>").Value.TrimEnd())
    End Sub

    ' The JPK_FA file (frmGenJpk_1_0): the rates block names 5% as Stawka3 and 4% as Stawka4, as
    ' P_13_3/P_14_3 carry the 5% amounts.
    <Fact>
    Public Sub JpkFaRatesBlock()
        Dim lParams As New JPK_Schema_1.CJpkParams_1_0
        Dim lJpk As New JPK_Schema_1.CJpkFA(mvarApp.Db, lParams)
        lJpk.Fill()

        Dim lStawki As XElement = XElement.Parse(lJpk.Item("StawkiPodatku").XMLString())
        Assert.Equal("0.05", lStawki.Element("Stawka3").Value)
        Assert.Equal("0.04", lStawki.Element("Stawka4").Value)
    End Sub

    ' The JPK_WB file (frmGenJpk_1_0) for a bank account with an inflow (Wn) and an outflow (Ma) on its
    ' ledger account: the inflow is a credit (uznanie) and the outflow a charge (obciazenie), written
    ' with the minus sign of its KwotaOperacji.
    <Fact>
    Public Sub JpkWbControlTotalsSplitInflowsAndOutflows()
        Dim lParams As New JPK_Schema_1.CJpkParams_1_0
        lParams.RachunekBankowy = New CRachunekBankowy
        Dim lJpk As New JPK_Schema_1.CJpkWB(mvarApp.Db, lParams)
        Dim lDT As New DataTable
        For Each lStrKolumna As String In {"DataOperacji", "NazwaPodmiotu", "OpisOperacji", "KwotaWn", "KwotaMa", "NrDokumentu"}
            lDT.Columns.Add(lStrKolumna, If(lStrKolumna = "DataOperacji", GetType(Date), If(lStrKolumna.StartsWith("Kwota"), GetType(Decimal), GetType(String))))
        Next
        lDT.Rows.Add(New Date(2024, 3, 4), "Kowalski Jan", "Wpłata czynszu", 500D, 0D, "WB 1/03")
        lDT.Rows.Add(New Date(2024, 3, 5), "Zakład Energetyczny", "Opłata za energię", 0D, 200D, "WB 2/03")

        GetType(JPK_Schema_1.CJpkWB).GetMethod("FillWyciagWiersze", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lJpk, New Object() {lDT, 1000D, 1300D})

        Dim lCtrl As XElement = XElement.Parse(lJpk.Item("WyciagCtrl").XMLString())
        Assert.Equal("2", lCtrl.Element("LiczbaWierszy").Value)
        Assert.Equal("500.00", lCtrl.Element("SumaUznan").Value)
        Assert.Equal("-200.00", lCtrl.Element("SumaObciazen").Value)
    End Sub

    ' A plain element of the file (PVXML.CBaseXmlElement) whose text holds an ampersand, as a company
    ' or contractor name often does, is written escaped, so the file stays well-formed XML.
    <Fact>
    Public Sub ElementTextWithAmpersandStaysWellFormed()
        Dim lElem As New PVXML.CBaseXmlElement("Nazwa")
        lElem.Value = "Kowalski & Syn <Budownictwo>"

        Assert.Equal("Kowalski & Syn <Budownictwo>", XElement.Parse(lElem.XMLString()).Value)
    End Sub

End Class
