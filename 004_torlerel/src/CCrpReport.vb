Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Holds one loaded Crystal Reports document at a time; SetReport must succeed before either Export
''' overload, because both act on that document.
''' </summary>
Public Class CCrpReport
    Dim ObjCrReport As ReportDocument
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjReport As CBaseReport)
        MyBase.New()

        SetReport(lObjReport)
    End Sub
    ''' <summary>
    ''' Loads the .rpt file named by the CBaseReport and binds it to a DataSet or to the
    ''' application's database logon. It then writes formula and selection values, checks the
    ''' license and version footer layout, and refreshes. Every failure comes back as a CRet with
    ''' BResult False rather than as an exception.
    ''' </summary>
    Public Function SetReport(ByVal lObjReport As CBaseReport) As CRet
        Dim lObjRet As New CRet

        Dim lObjSubReport As ReportDocument
        Dim lOBjReportField As ReportObject
        Dim lObjConInfo As CLogOnInfo

        Dim lObjTlI As New TableLogOnInfo
        Dim lObjCnInfo As New ConnectionInfo

        System.Windows.Forms.Application.DoEvents()

        Try

            Dim lStrFileName As String

            'rozszerzenie można zostawić jako wbudowany, ale gdy plik resource się zwiększy w związku ze zmianą rozmiaru rpt
            'to wyskakuje na pulpicie jakaś „UCHA” przy kopiowaniu.
            If InStr(System.Windows.Forms.Application.StartupPath, "\bin") > 0 Then
                ' A StartupPath containing "\bin" is taken as a development build, so reports are
                ' read from the Reports folder three levels up instead of the Reports folder
                ' beside the executable.
                lStrFileName = System.Windows.Forms.Application.StartupPath & "\..\..\..\Reports\" & lObjReport.ReportName & ".rpt"
                ' When a DataSet report's XSD file is missing in a development build, the schema
                ' is written out. Exit Try then returns the default CRet without loading the
                ' report, and the next call proceeds normally.
                If lObjReport.IsDataSetReport And Dir(System.Windows.Forms.Application.StartupPath & "\..\..\..\ReportsDatasets\" & lObjReport.XsdFileName) = "" Then
                    lObjReport.SaveXsdReportFile(System.Windows.Forms.Application.StartupPath & "\..\..\..\ReportsDatasets\" & lObjReport.XsdFileName)
                    MsgBox("Definicje tabel raportu zapisano do pliku: " & lObjReport.XsdFileName)
                    Exit Try
                End If

            Else
                lStrFileName = System.Windows.Forms.Application.StartupPath & "\Reports\" & lObjReport.ReportName & ".rpt"
            End If

            ' The previous document is closed and disposed before it is replaced, so calling
            ' SetReport again releases the earlier report.
            If ObjCrReport IsNot Nothing Then
                ObjCrReport.Close()
                ObjCrReport.Dispose()
            End If
            ObjCrReport = New ReportDocument
            ObjCrReport.Load(lStrFileName, OpenReportMethod.OpenReportByDefault)

            Dim lIntTab As Integer

            If lObjReport.IsDataSetReport Then
                Dim LObjDs As DataSet = lObjReport.GetDataSet
                System.Windows.Forms.Application.DoEvents()
                ' The same DataSet is given to the main report and to every subreport among the
                ' report objects, so the tables of the subreports must be present in it.
                ObjCrReport.SetDataSource(LObjDs)
                For Each lOBjReportField In ObjCrReport.ReportDefinition.ReportObjects
                    If TypeOf lOBjReportField Is SubreportObject Then
                        lObjSubReport = ObjCrReport.OpenSubreport(CType(lOBjReportField, SubreportObject).SubreportName)
                        lObjSubReport.SetDataSource(LObjDs)
                    End If
                Next
            Else
                lObjConInfo = MdlMain.ObjApp.Db.LogOnInfo
                For lIntTab = 0 To ObjCrReport.Database.Tables.Count - 1

                    ' Each table's logon points at the application's server, written as
                    ' ComputerName\ServerName (for example PC1 and SQLEXPRESS give
                    ' "PC1\SQLEXPRESS"). Database, user and password come from
                    ' MdlMain.ObjApp.Db.LogOnInfo.
                    lObjTlI = ObjCrReport.Database.Tables.Item(lIntTab).LogOnInfo
                    lObjCnInfo = ObjCrReport.Database.Tables.Item(lIntTab).LogOnInfo.ConnectionInfo

                    ' Set values on the ConnectionInfo object.
                    lObjTlI.ConnectionInfo.ServerName = lObjConInfo.ComputerName & "\" & lObjConInfo.ServerName
                    lObjTlI.ConnectionInfo.DatabaseName = lObjConInfo.DatabaseName
                    lObjTlI.ConnectionInfo.UserID = lObjConInfo.UserName
                    lObjTlI.ConnectionInfo.Password = lObjConInfo.Password

                    ' Apply the TableLogOnInfo to the report's table.
                    ObjCrReport.Database.Tables.Item(lIntTab).ApplyLogOnInfo(lObjTlI)
                    ' Location is rewritten to database.dbo.table, so a table stored in the report
                    ' as tbUmowy resolves to that table in the configured database.
                    ObjCrReport.Database.Tables.Item(lIntTab).Location = lObjConInfo.DatabaseName & ".dbo." & ObjCrReport.Database.Tables(lIntTab).Name
                Next

                For Each lOBjReportField In ObjCrReport.ReportDefinition.ReportObjects
                    If TypeOf lOBjReportField Is SubreportObject Then
                        ' Subreports keep their own table logons, so the same settings are
                        ' repeated for each of their tables.
                        lObjSubReport = ObjCrReport.OpenSubreport(CType(lOBjReportField, SubreportObject).SubreportName)
                        For lIntTab = 0 To lObjSubReport.Database.Tables.Count - 1

                            lObjTlI = lObjSubReport.Database.Tables.Item(lIntTab).LogOnInfo
                            lObjCnInfo = lObjSubReport.Database.Tables.Item(lIntTab).LogOnInfo.ConnectionInfo

                            ' Set values on the ConnectionInfo object.
                            lObjTlI.ConnectionInfo.ServerName = lObjConInfo.ComputerName & "\" & lObjConInfo.ServerName
                            lObjTlI.ConnectionInfo.DatabaseName = lObjConInfo.DatabaseName
                            lObjTlI.ConnectionInfo.UserID = lObjConInfo.UserName
                            lObjTlI.ConnectionInfo.Password = lObjConInfo.Password

                            ' Apply the TableLogOnInfo to the report's table.
                            lObjSubReport.Database.Tables.Item(lIntTab).ApplyLogOnInfo(lObjTlI)
                            lObjSubReport.Database.Tables.Item(lIntTab).Location = lObjConInfo.DatabaseName & ".dbo." & lObjSubReport.Database.Tables(lIntTab).Name
                        Next
                    End If
                Next
            End If

            Dim lObjRpSection As Section
            For Each lObjRpSection In ObjCrReport.ReportDefinition.Sections
                Select Case lObjRpSection.Name
                    Case ""
                End Select
            Next

            For Each lOBjReportField In ObjCrReport.ReportDefinition.ReportObjects
                Select Case lOBjReportField.Name
                    Case ""
                End Select
            Next


            Try
                ' Each supplied value is turned into formula text of the form "formula = ...". A
                ' Decimal value "12.5" becomes formula = ToNumber("12.5"), a Boolean becomes
                ' CBool(1) or CBool(0), and Formula values are inserted as raw formula code.
                For Each lOFormulaField As CReportFormulaField In lObjReport.FormulaFields()
                    ' The inner Try skips a single field that fails, such as a name the report
                    ' lacks, so the remaining fields are still set.
                    Try
                        Select Case lOFormulaField.Type
                            Case CReportFormulaField.FieldType.Text
                                ObjCrReport.DataDefinition.FormulaFields(lOFormulaField.Name).Text = "formula = " & Chr(34) & PVCrpText(CStr(lOFormulaField.Value)) & Chr(34)

                            Case CReportFormulaField.FieldType.Decimal
                                ObjCrReport.DataDefinition.FormulaFields(lOFormulaField.Name).Text = "formula = ToNumber(" & Chr(34) & lOFormulaField.Value & Chr(34) & ")"

                            Case CReportFormulaField.FieldType.Boolean
                                ObjCrReport.DataDefinition.FormulaFields(lOFormulaField.Name).Text = "formula = CBool(" & IIf(lOFormulaField.Value, 1, 0) & ")"

                            Case CReportFormulaField.FieldType.Formula
                                ObjCrReport.DataDefinition.FormulaFields(lOFormulaField.Name).Text = "formula = " & CStr(lOFormulaField.Value)

                            Case CReportFormulaField.FieldType.Other
                                ' Quotes are doubled so the value stays one string literal; for
                                ' example, Ab"c becomes "Ab""c".
                                ObjCrReport.DataDefinition.FormulaFields(lOFormulaField.Name).Text = "formula = " & Chr(34) & Replace(CStr(lOFormulaField.Value), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                        End Select
                    Catch ex As Exception
                        Dim lError As Boolean = True
                    End Try
                Next

            Catch ex As Exception
                ' A failure while enumerating the fields is recorded in lObjRet, but loading
                ' continues. The recorded failure is returned unless a later error replaces it.
                lObjRet = New CRet(False, ex.Message)
            End Try

            ' An empty SelectionFormula leaves the selection stored in the .rpt file in force.
            If lObjReport.SelectionFormula <> "" Then
                ObjCrReport.RecordSelectionFormula = lObjReport.SelectionFormula
            End If

            Dim LTextFieldLicencja As CReportTextField = Nothing
            Dim LTextFieldVersion As CReportTextField = Nothing

            Dim LBooLicInPmd As Boolean = False
            Dim LBooLicInRep As Boolean = False
            Dim LStrLicencja As String = ""
            Dim LStrVersion As String = ""

            ' Supplying a text field named Licencja or Wersja turns on the footer check below. If
            ' the report has a Licencja or Wersja object, the matching field must have been
            ' supplied, because its Text is read without a check.
            For Each LTextField As CReportTextField In lObjReport.TextFields
                Select Case LTextField.Name
                    Case "Licencja"
                        LBooLicInPmd = True
                        LTextFieldLicencja = LTextField
                    Case "Wersja"
                        LBooLicInPmd = True
                        LTextFieldVersion = LTextField
                End Select
            Next
            If LBooLicInPmd Then
                ' Only TextObjects in page footer areas are matched by name. Each match gets its
                ' text (Wersja with a trailing period) and must then pass every layout rule below,
                ' or an exception with a code is thrown and ends up in the returned CRet.
                For Each rArea As CrystalDecisions.CrystalReports.Engine.Area In ObjCrReport.ReportDefinition.Areas
                    If rArea.Kind = CrystalDecisions.Shared.AreaSectionKind.PageFooter Then
                        For Each rSection As CrystalDecisions.CrystalReports.Engine.Section In rArea.Sections
                            For Each rRO As CrystalDecisions.CrystalReports.Engine.ReportObject In rSection.ReportObjects
                                If TypeName(rRO) = "TextObject" Then
                                    Dim lObjTxt As CrystalDecisions.CrystalReports.Engine.TextObject = rRO
                                    If lObjTxt.Name = "Licencja" Or lObjTxt.Name = "Wersja" Then
                                        LBooLicInRep = True
                                        Select Case lObjTxt.Name
                                            Case "Licencja"
                                                lObjTxt.Text = LTextFieldLicencja.Text
                                            Case "Wersja"
                                                lObjTxt.Text = LTextFieldVersion.Text & "."
                                        End Select

                                        ' The rules are: section and object not suppressed, black
                                        ' Arial at size 6, no CSS class, left aligned, Top not
                                        ' negative, Left from 0 to 1000, Height at least 170 and
                                        ' Width at least 7000.
                                        If rSection.SectionFormat.EnableSuppress Then
                                            Throw New Exception("F<000>")
                                        End If
                                        If lObjTxt.Color.Name <> "Black" Then
                                            Throw New Exception("<001>")
                                        End If
                                        If lObjTxt.Font.Name <> "Arial" Then
                                            Throw New Exception("F<002>")
                                        End If
                                        If lObjTxt.Font.Size <> 6 Then
                                            Throw New Exception("F<003>")
                                        End If
                                        If lObjTxt.Height < 170 Then
                                            Throw New Exception("F<004>")
                                        End If
                                        If lObjTxt.Left < 0 Or lObjTxt.Left > 1000 Then
                                            Throw New Exception("F<005>")
                                        End If
                                        If lObjTxt.Width < 7000 Then
                                            Throw New Exception("F<006>")
                                        End If
                                        If lObjTxt.ObjectFormat.EnableSuppress Then
                                            Throw New Exception("F<007>")
                                        End If
                                        If lObjTxt.ObjectFormat.CssClass <> "" Then
                                            Throw New Exception("F<008>")
                                        End If
                                        If lObjTxt.ObjectFormat.HorizontalAlignment <> Alignment.LeftAlign Then
                                            Throw New Exception("F<009>")
                                        End If
                                        If lObjTxt.Top < 0 Then
                                            Throw New Exception("F<010>")
                                        End If
                                    End If
                                End If
                            Next
                        Next
                    End If
                Next
                ' Fails when a license or version text was supplied but no matching object was
                ' found in any page footer.
                If LBooLicInPmd And Not LBooLicInRep Then
                    Throw New Exception("F<-001>")
                End If
            End If


            ' Refresh runs after all data, formulas and texts are set, so the report is built from
            ' them.
            ObjCrReport.Refresh()

            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception
            ' ex.ToString includes the exception type and stack trace, unlike the Message used for
            ' the formula failure above.
            lObjRet = New CRet(False, ex.ToString)
        End Try
        Return lObjRet
    End Function

    ''' <summary>
    ''' lObjStream is replaced by a new stream from the export, not written into. If no report was
    ''' loaded or the export fails, a failed CRet with the message is returned and the caller's
    ''' stream is left unchanged.
    ''' </summary>
    Friend Function Export(ByVal lFileType As ExportFormatType, ByRef lObjStream As System.IO.Stream) As CRet
        Dim lObjRet As New CRet
        Try

            lObjStream = ObjCrReport.ExportToStream(lFileType)
        Catch ex As Exception
            lObjRet = New CRet(False, "Export raportu zakończony niepowodzeniem!" & vbNewLine & ex.Message)
        End Try

        Return lObjRet
    End Function

    ''' <summary>
    ''' Writes the same export straight to lFileName, and reports errors the same way as the stream
    ''' overload.
    ''' </summary>
    Friend Function Export(ByVal lFileType As ExportFormatType, ByVal lFileName As String) As CRet
        Dim lObjRet As New CRet
        Try

            ObjCrReport.ExportToDisk(lFileType, lFileName)
        Catch ex As Exception
            lObjRet = New CRet(False, "Export raportu zakończony niepowodzeniem!" & vbNewLine & ex.Message)
        End Try

        Return lObjRet
    End Function
End Class
