Imports System.IO
Imports CrystalDecisions.Shared
Imports Xunit

' A report loads its layout from Reports\<name>.rpt beside the program (Application.StartupPath),
' checks the layout's page footer, takes its data and exports. Under the test host StartupPath is the
' host's own folder, so the test puts the shipped layout there for its run and removes it after.
<Collection("App")>
Public Class ReportTests

    <Fact>
    Public Sub InfoItemsReportLoadsChecksItsFooterAndExports()
        Dim lObjPrevApp As CApp = MdlMain.ObjApp
        Dim lObjPrevCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        DataTestApp.OpenApp()
        Dim lStrShipped As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Reports", "InfoItems.rpt"))
        Dim lStrFolder As String = Path.Combine(Application.StartupPath, "Reports")
        Dim lBCreated As Boolean = Not Directory.Exists(lStrFolder)
        Dim lStrExport As String = Path.GetTempFileName()
        Dim lObjItems As New Collection
        lObjItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz 7: brak konta"))
        Directory.CreateDirectory(lStrFolder)
        Try
            File.WriteAllText(Path.Combine(lStrFolder, "InfoItems.rpt"), lStrShipped)
            Dim lObjCrp As New CCrpReport
            Dim lObjRet0 As CRet = lObjCrp.SetReport(NewReport(lObjItems))
            Assert.True(lObjRet0.BResult, lObjRet0.Description)
            Assert.True(lObjCrp.Export(ExportFormatType.ExcelRecord, lStrExport).BResult)
            Assert.Contains("Wiersz 7: brak konta", File.ReadAllText(lStrExport))
            Assert.Contains("Ten produkt nie jest zarejestrowany", File.ReadAllText(lStrExport))

            ' A layout whose licence footer was changed is refused with the check's own code.
            File.WriteAllText(Path.Combine(lStrFolder, "InfoItems.rpt"), lStrShipped.Replace("FontSize=""6""", "FontSize=""8"""))
            Dim lObjRet As CRet = lObjCrp.SetReport(NewReport(lObjItems))
            Assert.False(lObjRet.BResult)
            Assert.Contains("F<003>", lObjRet.Description)
        Finally
            File.Delete(Path.Combine(lStrFolder, "InfoItems.rpt"))
            If lBCreated Then Directory.Delete(lStrFolder)
            File.Delete(lStrExport)
            MdlMain.ObjApp = lObjPrevApp
            Threading.Thread.CurrentThread.CurrentCulture = lObjPrevCulture
        End Try
    End Sub

    ' The rent documents' components report of frmDokumentyCzynszowe, for an accounting-period range
    ' from November to February of the next year: the report is given 4 periods.
    <Fact>
    Public Sub RentComponentsReportCountsPeriodsAcrossYearEnd()
        Dim lObjPrevApp As CApp = MdlMain.ObjApp
        Dim lObjPrevCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        DataTestApp.OpenApp()
        Try
            Dim lObjOkresOd As New COkres With {.Rok = 2023, .Miesiac = 11}
            Dim lObjFiltr As New CFiltrDokumentyCzynszowe(New Date(2024, 2, 29), lObjOkresOd)
            lObjFiltr.OkresKsiegowy.OkresDo = New COkres With {.Rok = 2024, .Miesiac = 2}
            Dim lObjReport As New CReportDokCzSkInd(lObjFiltr, New CFiltrDokumentyCzSkl)

            GetType(CReportDokCzSkInd).GetMethod("PrepareReportTables", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lObjReport, Nothing)

            Assert.Equal(4D, CDec(lObjReport.FormulaFields("IloscOkresow").Value))
        Finally
            MdlMain.ObjApp = lObjPrevApp
            Threading.Thread.CurrentThread.CurrentCulture = lObjPrevCulture
        End Try
    End Sub

    ' The message list as frmWbAuto prints it, with the licence footer the document reports add.
    Private Shared Function NewReport(lObjItems As Collection) As CReportInfoItems
        Dim lObjReport As New CReportInfoItems(lObjItems, "Komunikaty")
        lObjReport.AddTextField(CBaseReport.eTextFieldsType.Licencja)
        lObjReport.AddTextField(CBaseReport.eTextFieldsType.Wersja)
        Return lObjReport
    End Function

End Class
