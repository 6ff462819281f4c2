' Shows a report described by a CBaseReport in the CrV viewer, and adds printing, zoom, export and
' e-mail actions around it. SetReport is the entry point. It finds the .rpt file and loads it once
' into ObjCrReport, binds data either from a DataSet or from the application's database logon, and
' pushes formula values and the selection formula. It then checks the page-footer licence and
' version text objects and hands the document to the viewer. The Load handler rewires the viewer's
' own toolbar so that printing goes through PVButtonClick, and the Closed handler detaches the
' menu handlers and closes the document. Export and the e-mail handler rely on ObjCrReport and
' mvarReport, so SetReport must have run first.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing

Public Class frmBaseReport
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Replaces viewer toolbar button 6 in the Load handler; its Tag of 50 sends a click to the
	''' same branch of PVButtonClick as "PRINT", and its drop-down shows PvCtxPrint.
	''' </summary>
	Private WithEvents TBarButtonPrint As New ToolBarButton

	''' <summary>
	''' Report passed to SetReport, kept so the e-mail handler can read its recipient, title,
	''' criteria and export file name.
	''' </summary>
	Private mvarReport As CBaseReport
	''' <summary>
	''' Created and loaded only while still Nothing, so a later SetReport call on the same form
	''' reuses the file that is already loaded; it is closed and disposed in the Closed handler.
	''' </summary>
	Private ObjCrReport As CrystalDecisions.CrystalReports.Engine.ReportDocument

	''' <summary>
	''' Any exception inside the main Try is shown as a message box with the full exception text,
	''' and the form is still maximized with the viewer made visible; only the XSD-generation branch
	''' returns early.
	''' </summary>
	Public Sub SetReport(ByVal lObjReport As CBaseReport)
		Dim ObjCrReportO As CrystalDecisions.CrystalReports.Engine.ReportObject
		Dim ObjCrReportT As CrystalDecisions.CrystalReports.Engine.TextObject
		Dim ObjDLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
		Dim ObjCnInfo As New CrystalDecisions.Shared.ConnectionInfo
		Dim ObjAppLogOnInfo As CLogOnInfo
		Dim ItemIndex As Integer

		' zachowanie raportu
		mvarReport = lObjReport

		Me.Cursor = Cursors.WaitCursor

		StBarPages.Text = "Trwa pobieranie danych ..."
		' DoEvents lets the status bar text paint before the blocking load and data retrieval
		' start.
		Application.DoEvents()
		Try
			Dim LStrReportName As String
			' lokalizacja raportu
			If InStr(Application.StartupPath, "\bin") > 0 Then
				LStrReportName = Application.StartupPath & "\..\..\..\Reports\" & lObjReport.ReportName & ".rpt"
				' uaktualnienie pliku XSD
				If lObjReport.IsDataSetReport = True _
					And Dir(Application.StartupPath & "\..\..\..\ReportsDatasets\" & lObjReport.XsdFileName) = "" Then
					' In that mode, a DataSet report whose XSD file does not exist yet only gets
					' its schema written and the method returns without showing the report; the
					' next call finds the file and continues.
					lObjReport.SaveXsdReportFile(Application.StartupPath & "\..\..\..\ReportsDatasets\" & lObjReport.XsdFileName)
					MsgBox("Definicje tabel raportu zapisano do pliku: " & lObjReport.XsdFileName)
					Me.Cursor = Cursors.Default
					Exit Sub
				End If
			Else
				LStrReportName = Application.StartupPath & "\Reports\" & lObjReport.ReportName & ".rpt"
			End If
			If IsNothing(ObjCrReport) Then
				ObjCrReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
				ObjCrReport.Load(LStrReportName, CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
			End If
			' There are two binding modes: DataSet reports get the same DataSet set on the main
			' report and on every subreport, while the other reports get the application's logon
			' details on every table.
			If lObjReport.IsDataSetReport = True Then
				Dim ObjPVDs As DataSet
				' pobierz dane raportu
				ObjPVDs = lObjReport.GetDataSet

				' ustaw DataSet w raporcie
				StBarPages.Text = "Trwa tworzenie raportu ..."
				Application.DoEvents()
				ObjCrReport.SetDataSource(ObjPVDs)
				For Each ObjCrReportO In ObjCrReport.ReportDefinition.ReportObjects
					If TypeOf (ObjCrReportO) Is SubreportObject Then
						With DirectCast(ObjCrReportO, SubreportObject)
							Dim subRepDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument
							subRepDoc = ObjCrReport.OpenSubreport(.SubreportName)
							subRepDoc.SetDataSource(ObjPVDs)
						End With
					End If
				Next
			Else
				' Logon details for database-bound reports come from the application's Db object
				' and are applied table by table.
				ObjAppLogOnInfo = ObjApp.Db.LogOnInfo

				For ItemIndex = 0 To ObjCrReport.Database.Tables.Count - 1
					ObjDLogOnInfo = ObjCrReport.Database.Tables(ItemIndex).LogOnInfo
					ObjCnInfo = ObjCrReport.Database.Tables(ItemIndex).LogOnInfo.ConnectionInfo
					' The server name is built as ComputerName\ServerName; for example, computer
					' PC01 and server SQLEXPRESS give PC01\SQLEXPRESS.
					ObjDLogOnInfo.ConnectionInfo.ServerName = ObjAppLogOnInfo.ComputerName & "\" & ObjAppLogOnInfo.ServerName
					ObjDLogOnInfo.ConnectionInfo.DatabaseName = ObjAppLogOnInfo.DatabaseName
					ObjDLogOnInfo.ConnectionInfo.UserID = ObjAppLogOnInfo.UserName
					ObjDLogOnInfo.ConnectionInfo.Password = ObjAppLogOnInfo.Password
					ObjCrReport.Database.Tables(ItemIndex).ApplyLogOnInfo(ObjDLogOnInfo)
					' Each table location is requalified to the configured database, so table
					' Orders with database Db1 becomes Db1.dbo.Orders.
					ObjCrReport.Database.Tables(ItemIndex).Location = ObjAppLogOnInfo.DatabaseName & ".dbo." & ObjCrReport.Database.Tables(ItemIndex).Name
				Next

				' Subreports keep their own table list, so each one is opened through
				' OpenSubreport and gets the same logon and location treatment.
				For Each ObjCrReportO In ObjCrReport.ReportDefinition.ReportObjects
					If TypeOf (ObjCrReportO) Is SubreportObject Then
						With DirectCast(ObjCrReportO, SubreportObject)
							Dim subRepDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument
							subRepDoc = ObjCrReport.OpenSubreport(.SubreportName)
							For ItemIndex = 0 To subRepDoc.Database.Tables.Count - 1
								ObjDLogOnInfo = subRepDoc.Database.Tables(ItemIndex).LogOnInfo
								ObjCnInfo = subRepDoc.Database.Tables(ItemIndex).LogOnInfo.ConnectionInfo
								ObjDLogOnInfo.ConnectionInfo.ServerName = ObjAppLogOnInfo.ComputerName & "\" & ObjAppLogOnInfo.ServerName
								ObjDLogOnInfo.ConnectionInfo.DatabaseName = ObjAppLogOnInfo.DatabaseName
								ObjDLogOnInfo.ConnectionInfo.UserID = ObjAppLogOnInfo.UserName
								ObjDLogOnInfo.ConnectionInfo.Password = ObjAppLogOnInfo.Password
								subRepDoc.Database.Tables(ItemIndex).ApplyLogOnInfo(ObjDLogOnInfo)
								subRepDoc.Database.Tables(ItemIndex).Location = ObjAppLogOnInfo.DatabaseName & ".dbo." & subRepDoc.Database.Tables(ItemIndex).Name
							Next
						End With
					End If
				Next

			End If

			' pola formuł
			Try
				' The inner Try skips only the field that fails, for example a name the report
				' does not define; the outer Try ends the whole loop silently if the enumeration
				' itself fails.
				For Each ObjCrReportFF As CReportFormulaField In lObjReport.FormulaFields
					Try
						Select Case ObjCrReportFF.Type
							Case CReportFormulaField.FieldType.Text
								' Text values pass through PVCrpText before being quoted. A
								' Decimal becomes ToNumber("12.5"), and a Boolean becomes CBool(1)
								' or CBool(0). A Formula value is inserted as raw formula text.
								' Other values get their quotes doubled, so a"b becomes "a""b".
								ObjCrReport.DataDefinition.FormulaFields.Item(ObjCrReportFF.Name).Text = "formula = """ & PVCrpText(CStr(ObjCrReportFF.Value)) & """"
							Case CReportFormulaField.FieldType.Decimal
								ObjCrReport.DataDefinition.FormulaFields.Item(ObjCrReportFF.Name).Text = "formula = ToNumber(""" & ObjCrReportFF.Value & """)"
							Case CReportFormulaField.FieldType.Boolean
								ObjCrReport.DataDefinition.FormulaFields.Item(ObjCrReportFF.Name).Text = "formula = CBool(" & IIf(CBool(ObjCrReportFF.Value), 1, 0) & ")"
							Case CReportFormulaField.FieldType.Formula
								ObjCrReport.DataDefinition.FormulaFields.Item(ObjCrReportFF.Name).Text = "formula = " & CStr(ObjCrReportFF.Value)
							Case CReportFormulaField.FieldType.Other
								ObjCrReport.DataDefinition.FormulaFields.Item(ObjCrReportFF.Name).Text = "formula = """ & Replace(CStr(ObjCrReportFF.Value), """", """""") & """"
						End Select
					Catch ex As Exception
					End Try
				Next
			Catch ex As Exception
			End Try

			' The selection formula is assigned on both branches, so an empty value also clears
			' any filter stored in the .rpt file.
			If lObjReport.SelectionFormula <> "" Then
				ObjCrReport.RecordSelectionFormula = lObjReport.SelectionFormula
			Else
				ObjCrReport.RecordSelectionFormula = ""
			End If

			' obiekty licencji i wersji
			Dim ObjLicencjaRTF As CReportTextField = Nothing
			Dim ObjVersionRTF As CReportTextField = Nothing
			Dim BLicencjaWersja As Boolean = False
			Dim BLicencjaWersjaOK As Boolean = False
			Dim LStrLicencja As String = ""
			Dim LStrVersion As String = ""

			' A text field named Licencja or Wersja switches on the page-footer checks below; each
			' matching field is kept so its text can be copied into the report object of the same
			' name.
			For Each ObjReportTextField As CReportTextField In lObjReport.TextFields
				Select Case ObjReportTextField.Name
					Case "Licencja"
						BLicencjaWersja = True
						ObjLicencjaRTF = ObjReportTextField
					Case "Wersja"
						BLicencjaWersja = True
						ObjVersionRTF = ObjReportTextField
				End Select
			Next

			' Every section of every page-footer area is checked. More than three objects, or any
			' object that is not a line, text or field object, raises an exception, which ends in
			' the outer message box.
			If BLicencjaWersja = True Then
				With ObjCrReport.ReportDefinition
					Dim ObjCrArea As CrystalDecisions.CrystalReports.Engine.Area
					For Each ObjCrArea In .Areas
						If ObjCrArea.Kind = CrystalDecisions.Shared.AreaSectionKind.PageFooter Then
							Dim ObjCrSection As CrystalDecisions.CrystalReports.Engine.Section
							For Each ObjCrSection In ObjCrArea.Sections
								' sprawdzenie liczby obiektów
								If ObjCrSection.ReportObjects.Count > 3 Then
									Throw New Exception("CR<050>")
								End If
								' sprawdzenie rodzaju obiektow
								Dim ObjCrReportONGFHeader As CrystalDecisions.CrystalReports.Engine.ReportObject
								For Each ObjCrReportONGFHeader In ObjCrSection.ReportObjects
									If ObjCrReportONGFHeader.Kind <> CrystalDecisions.Shared.ReportObjectKind.LineObject _
										And ObjCrReportONGFHeader.Kind <> CrystalDecisions.Shared.ReportObjectKind.TextObject _
										And ObjCrReportONGFHeader.Kind <> CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
										Throw New Exception("CR<051>")
									End If
									' Only objects whose runtime class name is TextObject go on to
									' the name match and the format checks.
									If Not TypeName(ObjCrReportONGFHeader) = "TextObject" Then Continue For
									ObjCrReportT = DirectCast(ObjCrReportONGFHeader, CrystalDecisions.CrystalReports.Engine.TextObject)
									If ObjCrReportT.Name = "Licencja" _
										Or ObjCrReportT.Name = "Wersja" Then
										BLicencjaWersjaOK = True
										Select Case ObjCrReportT.Name
											Case "Licencja"
												ObjCrReportT.Text = ObjLicencjaRTF.Text
											Case "Wersja"
												' The version text is written with a period
												' appended, for example 2.4 becomes 2.4.
												ObjCrReportT.Text = ObjVersionRTF.Text & "."
										End Select
										' After its text is set, a matching object must meet these
										' conditions: its section and the object are not
										' suppressed, it is black Arial size 6, its height is at
										' least 170, its left edge is between 0 and 1000, its
										' width is at least 7000, it has no CSS class, it is
										' left-aligned and its top is not negative. The first
										' condition that fails throws.
										If ObjCrSection.SectionFormat.EnableSuppress = True Then Throw New Exception("F<000>")
										If Not ObjCrReportT.Color.Name = "Black" Then Throw New Exception("<001>")
										If Not ObjCrReportT.Font.Name = "Arial" Then Throw New Exception("F<002>")
										If Not ObjCrReportT.Font.Size = 6 Then Throw New Exception("F<003>")
										If ObjCrReportT.Height < 170 Then Throw New Exception("F<004>")
										If ObjCrReportT.Left < 0 Or ObjCrReportT.Left > 1000 Then Throw New Exception("F<005>")
										If ObjCrReportT.Width < 7000 Then Throw New Exception("F<006>")
										If ObjCrReportT.ObjectFormat.EnableSuppress = True Then Throw New Exception("F<007>")
										If Not ObjCrReportT.ObjectFormat.CssClass = "" Then Throw New Exception("F<008>")
										If Not ObjCrReportT.ObjectFormat.HorizontalAlignment = CrystalDecisions.Shared.Alignment.LeftAlign Then Throw New Exception("F<009>")
										If ObjCrReportT.Top < 0 Then Throw New Exception("F<010>")
									End If
								Next
							Next
						End If
					Next
				End With
			End If

			' When the fields were supplied but no page footer holds a text object named Licencja
			' or Wersja, display is aborted with an exception.
			If BLicencjaWersja = True And BLicencjaWersjaOK = False Then
				Throw New Exception("F<-001>")
			End If


			' The loaded document is registered in the application collection under the runtime
			' type name of the report object, but only when nothing is stored under that name yet.
			If IsNothing(ObjApp.CollCrpReports(TypeName(lObjReport))) Then
				' dodaj do kolekcji raportów
				ObjApp.CollCrpReports.Add(TypeName(lObjReport), ObjCrReport)
			End If

			' refresh
			ObjCrReport.Refresh()

			' Refresh has already re-run the data query at this point; this status message covers
			' the time the viewer takes to lay out pages after ReportSource is set.
			StBarPages.Text = "Trwa formatowanie stron ..."
			Application.DoEvents()

			' ustaw ZR
			CrV.ReportSource = ObjCrReport

			' Set the viewer control's title text to the name of the given report.
			CrV.Text = "Raport"

			' Set the viewer control to zoom to 100% upon loading the report.
			CrV.Zoom(100)

			' Chowamy pasek narzędzi w przypadku sesji usługowej
			If ObjApp.IsServiceSession Then
				' In a service session the whole viewer toolbar is hidden, which also hides the
				' print and e-mail buttons added in the Load handler.
				CrV.DisplayToolbar = False
			End If

		Catch ex As Exception
			Me.Cursor = Cursors.Default
			MsgBox(ex.ToString)
		End Try

		' The viewer is made visible only here, which raises VisibleChanged and so relabels the
		' page tab through PVRefresh.
		Me.SuspendLayout()

		'Set form position
		CrV.Visible = True
		WindowState = FormWindowState.Maximized

		Me.ResumeLayout()
		Me.Cursor = Cursors.Default

	End Sub
	''' <summary>
	''' Converts a single formula field to formula text the same way as the loop in SetReport and
	''' returns False when setting it fails. For Other, the value is placed between quotes as it is.
	''' </summary>
	Private Function SetFormulaFields(ByRef lReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal lReportFormulaField As CReportFormulaField) As Boolean
		Try
			Select Case lReportFormulaField.Type
				Case CReportFormulaField.FieldType.Text
					lReportDocument.DataDefinition.FormulaFields.Item(lReportFormulaField.Name).Text = "formula = """ & PVCrpText(CStr(lReportFormulaField.Value)) & """"
				Case CReportFormulaField.FieldType.Decimal
					lReportDocument.DataDefinition.FormulaFields.Item(lReportFormulaField.Name).Text = "formula = ToNumber(""" & lReportFormulaField.Value & """)"
				Case CReportFormulaField.FieldType.Boolean
					lReportDocument.DataDefinition.FormulaFields.Item(lReportFormulaField.Name).Text = "formula = CBool(" & IIf(CBool(lReportFormulaField.Value), 1, 0) & ")"
				Case CReportFormulaField.FieldType.Formula
					lReportDocument.DataDefinition.FormulaFields.Item(lReportFormulaField.Name).Text = "formula = " & CStr(lReportFormulaField.Value)
				Case CReportFormulaField.FieldType.Other
					lReportDocument.DataDefinition.FormulaFields.Item(lReportFormulaField.Name).Text = "formula = """ & lReportFormulaField.Value & """"
			End Select
		Catch ex As Exception
			Return False
		End Try
		Return True
	End Function
	''' <summary>
	''' Writes the current ObjCrReport to a file in the requested format. It returns a default CRet
	''' on success, or a failed CRet with the exception message appended.
	''' </summary>
	Friend Function Export( _
		ByVal lFileType As ExportFormatType, _
		ByVal lFileName As String) As CRet

		Export = New CRet

		Try
			Dim ReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument = CType(CrV.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
			ObjCrReport.ExportToDisk(lFileType, lFileName)
		Catch ex As Exception
			Export = New CRet(False, "Export raportu zakończony niepowodzeniem!" & vbCrLf & ex.Message)
		End Try

	End Function
	' sygnalizacja nieprawidlowego odswiezania zawartosci podgladu
	Private Sub CrV_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrV.VisibleChanged
		PVRefresh()
	End Sub
	Private Sub CrV_ReportRefresh(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.ViewerEventArgs) Handles CrV.ReportRefresh
		PVRefresh()
	End Sub
	''' <summary>
	''' The viewer starts hidden; SetReport shows it once the report is bound, and the tab caption
	''' is then set through VisibleChanged.
	''' </summary>
	Private Sub CrV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrV.Load
		CrV.Visible = False
		PVRefresh()
	End Sub
	''' <summary>
	''' Searches the viewer's child controls by type name for the PageView and, inside it, the
	''' TabControl. While the viewer is visible, it sets the first tab caption to CrV.Text, which
	''' SetReport sets to "Raport". It runs after load, visibility, refresh, navigation and zoom
	''' events.
	''' </summary>
	Private Sub PVRefresh()
		With CrV
			Dim i As Integer
			Dim j As Integer
			For i = 0 To .Controls.Count - 1 Step 1
				If Not .Controls(i).GetType.ToString = "CrystalDecisions.Windows.Forms.PageView" Then Continue For
				For j = 0 To .Controls(i).Controls.Count - 1 Step 1
					If Not .Controls(i).Controls(j).GetType.ToString = "System.Windows.Forms.TabControl" Then Continue For
					If .Visible = True Then
						With CType(.Controls(i).Controls(j), TabControl)
							If .TabPages.Count > 0 Then .TabPages(0).Text = CrV.Text
						End With
					End If
				Next j
			Next i
		End With
	End Sub
	Private Sub CrV_Navigate(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.NavigateEventArgs) Handles CrV.Navigate
		' The form's own status bar shows the page number, because the Load handler hides the
		' viewer's status bar.
		StBarPage.Text = "Strona: " & CStr(e.NewPageNumber)
		PVRefresh()
	End Sub
	Private Sub CtxZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim ObjMnuItem As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
		' Zoom factors 2 and 1 stand for whole page and page width, the same codes that
		' CrV_ViewZoom turns into status text.
		Select Case ObjMnuItem.Tag
			Case "PAGEALL"
				CrV.Zoom(2)
			Case "PAGEWIDTH"
				CrV.Zoom(1)
		End Select
	End Sub
	''' <summary>
	''' Handles the print tags. "PRINT" and "50" open a print dialog. "PRINTNIEPARZYSTE" prints odd
	''' pages and "PRINTPARZYSTE" prints even pages. Any other tag, including the empty string that
	''' CStr gives for a button without a Tag, does nothing.
	''' </summary>
	Private Sub PVButtonClick(ByVal lStrTag As String)
		Dim i As Integer
		Dim strpDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument
		Dim ReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument
		' Lokalizacja aktualnej strony
		Dim PG_Active As Integer = 0
		' Lokalizacja ostatniej strony
		Dim PG_Total As Integer = 0

		Select Case lStrTag
			Case "PRINT", "50"

				strpDocument = CType(CrV.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
				' The page count is found by jumping to the last page, reading its number and
				' returning to the page the user was on. For example, on page 3 of 12 this gives
				' PG_Total 12 and the view goes back to page 3.
				CrV.SuspendLayout()
				PG_Active = CrV.GetCurrentPageNumber
				CrV.ShowLastPage()
				PG_Total = CrV.GetCurrentPageNumber
				CrV.ShowNthPage(PG_Active)
				CrV.ResumeLayout()

				Dim lPrintOrientation As CrystalDecisions.Shared.PaperOrientation
				' Orientation is inferred from the page content area: content that is wider than
				' it is tall prints landscape.
				If strpDocument.PrintOptions.PageContentHeight < strpDocument.PrintOptions.PageContentWidth Then
					lPrintOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
				Else
					lPrintOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
				End If

				' The dialog offers pages 1 to PG_Total and starts with the full range selected;
				' the printer, copies, collation and range chosen there are passed to
				' PrintToPrinter.
				DlgPrint.AllowSomePages = True
				DlgPrint.PrinterSettings = New PrinterSettings
				DlgPrint.PrinterSettings.FromPage = 1
				DlgPrint.PrinterSettings.ToPage = PG_Total
				DlgPrint.PrinterSettings.MinimumPage = 1
				DlgPrint.PrinterSettings.MaximumPage = PG_Total

				If DlgPrint.ShowDialog = DialogResult.OK Then
					strpDocument.PrintOptions.PrinterName = DlgPrint.PrinterSettings.PrinterName
					strpDocument.PrintOptions.PaperOrientation = lPrintOrientation
					strpDocument.PrintToPrinter(DlgPrint.PrinterSettings.Copies, DlgPrint.PrinterSettings.Collate, DlgPrint.PrinterSettings.FromPage, DlgPrint.PrinterSettings.ToPage)
				End If
			Case "PRINTNIEPARZYSTE"

				ReportDocument = CType(CrV.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)

				CrV.SuspendLayout()
				PG_Active = CrV.GetCurrentPageNumber
				CrV.ShowLastPage()
				PG_Total = CrV.GetCurrentPageNumber
				CrV.ShowNthPage(PG_Active)
				CrV.ResumeLayout()

				' Each odd page is sent as a separate one-copy job to the printer already set on
				' the document, with no dialog. For 5 pages these are pages 1, 3 and 5.
				For i = 1 To PG_Total Step 2
					ReportDocument.PrintToPrinter(1, False, i, i)
				Next i
			Case "PRINTPARZYSTE"

				ReportDocument = CType(CrV.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)

				CrV.SuspendLayout()
				PG_Active = CrV.GetCurrentPageNumber
				CrV.ShowLastPage()
				PG_Total = CrV.GetCurrentPageNumber
				CrV.ShowNthPage(PG_Active)
				CrV.ResumeLayout()

				' Even pages start at 2, so a report of only one page prints nothing here; 5 pages
				' give jobs for pages 2 and 4.
				For i = 2 To PG_Total Step 2
					ReportDocument.PrintToPrinter(1, False, i, i)
				Next i

		End Select
	End Sub
	Private Sub CtxPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim ObjMnuItem As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
		' The context-menu item's Tag selects the branch of PVButtonClick.
		PVButtonClick(CStr(ObjMnuItem.Tag))
	End Sub
	Private Sub CrV_ViewZoom(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.ZoomEventArgs) Handles CrV.ViewZoom
		' Factors 1 and 2 are the page-width and whole-page modes; any other value is a
		' percentage, for example 75 shows "Powiększenie: 75%".
		Select Case e.NewZoomFactor
			Case 1
				StBarZoom.Text = "Powiększenie: Szerokość strony"
			Case 2
				StBarZoom.Text = "Powiększenie: Cała strona"
			Case Else
				StBarZoom.Text = "Powiększenie: " & e.NewZoomFactor.ToString & "%"
		End Select
		' Clears the page-formatting message left by SetReport once the viewer reports a zoom.
		StBarPages.Text = ""
		PVRefresh()
	End Sub
	''' <summary>
	''' Sends the report by e-mail. It checks the user's SMTP configuration first and otherwise
	''' builds a message with the report title, criteria and optional footer. It attaches a PDF
	''' exported to a stream when the document is loaded, opens it in frmEmail and closes this form.
	''' </summary>
	Private Sub StripButtonSendByEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim ObjEmailMessage As CEmailMessage
		Dim LStrFileName As String = ""
		Dim ObjRet As CRet = Nothing

		ObjRet = ObjApp.CurrentUser.SmtpCfgIsOk
		If ObjRet.BResult = False Then
			ObjRet.MessageBox("Wysyłanie", MsgBoxStyle.Information)
		Else
			ObjEmailMessage = New CEmailMessage
			ObjEmailMessage.From = ObjApp.CurrentUser.SmtpUserEmail
			If Not IsNothing(mvarReport.Adresat) Then
				ObjEmailMessage.To = mvarReport.Adresat.Email
			End If
			ObjEmailMessage.Subject = ""

			ObjEmailMessage.Body = "Dzień dobry." & vbCrLf & "W załączeniu przesyłam "

			If Not IsNothing(mvarReport) Then
				ObjEmailMessage.Subject = Trim(mvarReport.GetTytul)
				ObjEmailMessage.Body = ObjEmailMessage.Body & mvarReport.GetTytul & "."
				ObjEmailMessage.Body = ObjEmailMessage.Body & vbCrLf & mvarReport.GetKryteria
			End If

			' The user's signature is appended only when the automatic footer setting is Yes.
			If ObjApp.CurrentUser.SmtpAutoStopka = CApp.YesNo.Yes Then
				ObjEmailMessage.Body = ObjEmailMessage.Body & vbCrLf & vbCrLf & ObjApp.CurrentUser.SmtpStopka
			End If

			If Not IsNothing(mvarReport) And Not IsNothing(ObjCrReport) Then
				If ObjCrReport.IsLoaded Then
					' The attachment name is the report's export file name with .pdf added; the
					' PDF is produced in memory, not written to disk.
					LStrFileName = mvarReport.GetExportFileName & ".pdf"
					ObjEmailMessage.AddAttachment(LStrFileName, ObjCrReport.ExportToStream(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat))
				End If
			End If

			Dim LFrmEmail As New frmEmail
			With LFrmEmail
				.Item = ObjEmailMessage
				.Show()
				.PVSetFocus("")
			End With

			Me.Close()
		End If
	End Sub

	''' <summary>
	''' Customizes the viewer's own child controls. Any ToolStrip child gets an e-mail button. The
	''' ToolBar child gets Polish tooltips by button position 0 to 11, has its button 6 replaced by
	''' the print drop-down, and has its clicks routed to TBar_ButtonClick. The viewer's StatusBar
	''' child is hidden.
	''' </summary>
	Private Sub frmBaseReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim i As Integer
		Dim LToolbar As ToolStrip = Nothing
		Dim LToolbarButton As ToolStripButton
		For Each LToolbarstrip As Object In CrV.Controls
			If TypeName(LToolbarstrip) = "ToolStrip" Then
				Dim SendByEmail_Click As New EventHandler(AddressOf StripButtonSendByEmail_Click)
				LToolbarButton = New ToolStripButton("", ILstCtxPrint.Images(0), SendByEmail_Click, "SendByEmail")
				LToolbarButton.ToolTipText = "Wyślij pocztą e-mail"
				CType(LToolbarstrip, ToolStrip).Items.Add(LToolbarButton)
			End If
		Next

		With CrV
			For i = 0 To .Controls.Count - 1 Step 1
				If .Controls(i).GetType.ToString = "System.Windows.Forms.ToolBar" Then
					With CType(.Controls(i), ToolBar)

						'Aktualizowanie obsługi podpowiedzi
						AddHandler .ButtonClick, AddressOf TBar_ButtonClick

						' button przejdź do pierwszej 
						.Buttons(0).ToolTipText = "Pierwsza strona"
						' button przejdź do poprzedniej 
						.Buttons(1).ToolTipText = "Poprzednia strona"
						' button przejdź do następnej 
						.Buttons(2).ToolTipText = "Następna strona"
						' button przejdź do ostatniej 
						.Buttons(3).ToolTipText = "Ostatnia strona"
						' button przejdź do
						.Buttons(4).ToolTipText = "Idź do strony"
						' button zamknij
						.Buttons(5).ToolTipText = "Zamknij aktualny widok"
						' button drukowania
						TBarButtonPrint.ToolTipText = "Drukuj"
						TBarButtonPrint.Style = ToolBarButtonStyle.DropDownButton
						' The replacement button reuses the image of the viewer's own print
						' button, so the toolbar looks the same.
						TBarButtonPrint.ImageIndex = .Buttons(6).ImageIndex
						TBarButtonPrint.DropDownMenu = PvCtxPrint
						TBarButtonPrint.Tag = 50
						.Buttons(6) = TBarButtonPrint
						' button odswiezania
						.Buttons(7).ToolTipText = "Odśwież"
						' eksport
						.Buttons(8).ToolTipText = "Eksport"
						' grupowanie
						.Buttons(9).ToolTipText = "Grupowanie"
						' powiększenie
						.Buttons(10).ToolTipText = "Powiększenie"
						' The zoom menu is attached only when the viewer's zoom button already has
						' the drop-down style.
						If .Buttons(10).Style = ToolBarButtonStyle.DropDownButton Then
							.Buttons(10).DropDownMenu = PvCtxZoom
						End If
						' szukaj
						.Buttons(11).ToolTipText = "Szukaj tekstu"
					End With
				ElseIf .Controls(i).GetType.ToString = "System.Windows.Forms.StatusBar" Then
					.Controls(i).Hide()
				End If
			Next i
		End With

		' obsługa menu kontekstowego
		AddHandler CtxZoomAllPage.Click, AddressOf CtxZoom_Click
		' These handlers are added by hand rather than with Handles, so the Closed handler removes
		' the same five.
		AddHandler CtxZoomWidth.Click, AddressOf CtxZoom_Click
		AddHandler CtxMnuPrintPrint.Click, AddressOf CtxPrint_Click
		AddHandler CtxMnuPrintParzyste.Click, AddressOf CtxPrint_Click
		AddHandler CtxMnuPrintNieParzyste.Click, AddressOf CtxPrint_Click

	End Sub
	''' <summary>
	''' Detaches the menu handlers added in the Load handler, then closes and disposes the document
	''' if it is still loaded; errors during closing are ignored.
	''' </summary>
	Private Sub frmBaseReport_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		RemoveHandler CtxZoomAllPage.Click, AddressOf CtxZoom_Click
		RemoveHandler CtxZoomWidth.Click, AddressOf CtxZoom_Click
		RemoveHandler CtxMnuPrintPrint.Click, AddressOf CtxPrint_Click
		RemoveHandler CtxMnuPrintParzyste.Click, AddressOf CtxPrint_Click
		RemoveHandler CtxMnuPrintNieParzyste.Click, AddressOf CtxPrint_Click
		If Not IsNothing(ObjCrReport) Then
			Try
				If ObjCrReport.IsLoaded Then
					ObjCrReport.Close()
					ObjCrReport.Dispose()
					ObjCrReport = Nothing
				End If
			Catch ex As Exception
			End Try

		End If
	End Sub

	Private Sub TBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
		' Toolbar clicks pass the button Tag as text, so TBarButtonPrint's numeric Tag 50 arrives
		' as "50".
		PVButtonClick(CStr(e.Button.Tag))
	End Sub

	Private Sub frmBaseReport_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CursorChanged
	End Sub

	Private Sub CrV_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrV.CursorChanged
	End Sub

	Private Sub CrV_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrV.Disposed
		Dim ss As Boolean = True
	End Sub

End Class
