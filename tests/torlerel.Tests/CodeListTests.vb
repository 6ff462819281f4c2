Imports Xunit

' The code lists the pickers offer: countries (FrmKraj), tax offices and PKD subclasses (frmGlobalConfig)
' from the XSDs embedded in the program, and the KŚT groups of fixed assets (FrmSrodekTrwaly) from Kst.csv.
<Collection("App")>
Public Class CodeListTests

    <Fact>
    Public Sub XsdCodeListsReadCodesWithNames()
        Dim lTypy As New CJpkCrdTypyDanych

        Dim lKraje As Specialized.NameValueCollection = lTypy.KodyKrajow_v10_0E()
        Assert.Equal(249, lKraje.Count)
        Assert.Equal("Polska", lKraje.Get("PL"))
        Assert.Equal("Zimbabwe", lKraje.Get("ZW"))
        Assert.Equal(400, lTypy.KodyUrzedowSkarbowych_v8_0E().Count)
        Assert.Equal("PIERWSZY MAZOWIECKI URZĄD SKARBOWY W WARSZAWIE", lTypy.KodyUrzedowSkarbowych_v8_0E_Value("1471"))
        Assert.Equal(17, lTypy.KodyPKD_v4_0E().Count)
        Assert.Equal("Zarządzanie nieruchomościami wykonywane na zlecenie", lTypy.KodyPKD_v4_0E_Value("6832Z"))
        Assert.Null(lTypy.KodyPKD_v4_0E_Value("0000Z"))
    End Sub

    <Fact>
    Public Sub KstGroupsReadFromCsv()
        Dim lTools As New CToolsSrodkiTrwale(New CApp)

        Dim lSymbole As Specialized.NameValueCollection = lTools.SymboleKST()

        Assert.Equal(10, lSymbole.Count)
        Assert.Equal("Grunty", lTools.SymboleKSTValue("0"))
        Assert.Equal("Inwentarz żywy", lTools.SymboleKSTValue("9"))
        Assert.Equal("Narzędzia, przyrządy, ruchomości i wyposażenie, gdzie indziej niesklasyfikowane", lTools.SymboleKSTValue("8"))
    End Sub

End Class
