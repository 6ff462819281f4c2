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

End Class
