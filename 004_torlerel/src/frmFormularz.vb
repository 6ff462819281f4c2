''' <summary>
''' Builds a tabbed editing form at run time from the CBaseFormularz held in Item, then keeps the
''' item and the controls in step. PrepareControls turns each Zakladki entry into a tab page, each
''' section into a docked panel holding a group box, and each field into the control that the field
''' creates itself. Check box and decimal text box controls get handlers that write values back to
''' the item, and a decimal edit also triggers Przelicz and a refresh of all controls. The overrides
''' fill the name box and caption, copy the name and fields back, and enable the buttons. The
''' Oblicz, print and XML export buttons each work through the item.
''' </summary>
Public NotInheritable Class frmFormularz
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Relies on Item holding a CBaseFormularz. Errors the item raises are routed to
    ''' ItemErrorEvent, and tab pages are appended in the order of Zakladki.
    ''' </summary>
    Friend Sub PrepareControls()
        Dim lObjFormularz As CBaseFormularz
        Dim lObjZakladka As CZakladkaFormularza = Nothing
        Dim lObjTabPage As TabPage = Nothing

        lObjFormularz = Item

        AddHandler lObjFormularz.ErrorEvent, AddressOf ItemErrorEvent

        For Each lObjZakladka In lObjFormularz.Zakladki
            lObjTabPage = Nothing
            lObjTabPage = AddTabPage(lObjZakladka)
            Tab.TabPages.Add(lObjTabPage)
        Next

    End Sub

    Private Function AddTabPage(ByVal lObjZakladka As CZakladkaFormularza) As TabPage
        Dim lObjTabPage As TabPage = Nothing
        Dim lObjPanel As Panel = Nothing
        Dim lObjSekcja As CSekcjaFormularza = Nothing
        Dim lColPanels As New Collection

        ' The tab shows Nazwa but is keyed by Symbol as its control name.
        lObjTabPage = New TabPage(lObjZakladka.Nazwa)
        lObjTabPage.Name = lObjZakladka.Symbol
        lObjTabPage.AutoScroll = True

        For Each lObjSekcja In lObjZakladka.Sekcje
            lObjPanel = Nothing
            lObjPanel = AddSekcja(lObjSekcja)
            lObjPanel.TabIndex = lObjSekcja.Index
            lColPanels.Add(lObjPanel)
        Next

        Dim lCount As Integer = lColPanels.Count
        Dim i As Integer

        ' Panels are docked to the top, and WinForms docks the control with the highest index
        ' first. Adding them last to first therefore puts the first section at the top, so
        ' sections show in their Sekcje order.
        For i = lCount To 1 Step -1
            lObjTabPage.Controls.Add(lColPanels(i))
        Next


        Return lObjTabPage
    End Function

    ''' <summary>
    ''' Lays fields out in rows inside a group box that fills a top-docked panel. Left comes
    ''' straight from SpaceLeft, so it is an absolute position and is not summed along the row.
    ''' </summary>
    Private Function AddSekcja(ByVal lObjSekcja As CSekcjaFormularza) As Panel
        Dim lObjPoleFormularza As CBasePoleFormularza = Nothing

        Dim lObjPanelFill As Panel = Nothing
        Dim lObjPanel As Panel = Nothing
        Dim lObjControl As Control = Nothing
        Dim lObjGroupBox As GroupBox = Nothing

        ' 25 leaves room for the group box caption. A field whose NewRow is false goes on the
        ' current row, including the first field.
        Dim lTop As Integer = 25
        Dim lMaxHeight As Integer = 0

        lObjGroupBox = Nothing
        lObjGroupBox = New GroupBox
        lObjGroupBox.Text = UCase(lObjSekcja.Nazwa)
        lObjGroupBox.Name = lObjSekcja.Symbol
        lObjGroupBox.Dock = DockStyle.Fill

        For Each lObjPoleFormularza In lObjSekcja.Pola()

            ' A new row starts below the tallest control of the previous row. For example, a first
            ' field with SpaceTop 5 and height 20 gets Top 25+0+5=30. A second field on the same
            ' row with height 24 raises the maximum to 24. A third field that starts a new row
            ' with SpaceTop 5 gets Top 30+24+5=59.
            If lObjPoleFormularza.NewRow Then
                lTop += lMaxHeight
                lTop += lObjPoleFormularza.SpaceTop
            End If

            lObjControl = Nothing
            lObjControl = lObjPoleFormularza.CreateWinFormControl

            lObjControl.Left = lObjPoleFormularza.SpaceLeft
            lObjControl.Top = lTop
            lObjControl.Enabled = lObjPoleFormularza.Enabled

            Select Case lObjPoleFormularza.Typ

                ' Assumes CreateWinFormControl returned a CheckBox for these types and a TextBox
                ' for Decimal. Any other control type makes the CType cast throw.
                Case CBasePoleFormularza.eTyp.YesNo, CBasePoleFormularza.eTyp.Wybor1

                    AddHandler CType(lObjControl, CheckBox).CheckedChanged, AddressOf CheckBox_CheckedChanged

                Case CBasePoleFormularza.eTyp.Decimal

                    AddHandler CType(lObjControl, TextBox).Leave, AddressOf Txt_Leave

            End Select

            If Not lObjPoleFormularza.NewRow Then

                If lMaxHeight < lObjControl.Height Then
                    lMaxHeight = lObjControl.Height
                End If

            Else
                lMaxHeight = lObjControl.Height
            End If

            lObjGroupBox.Controls.Add(lObjControl)

        Next

        lObjPanelFill = New Panel
        lObjPanelFill.Name = lObjSekcja.Nazwa
        ' The panel height covers the last row plus a 15 pixel margin. With the rows above, this
        ' is 59+20+15=94 if the last control is 20 high.
        lObjPanelFill.Height = lTop + lMaxHeight + 15
        lObjPanelFill.Dock = DockStyle.Top
        lObjPanelFill.Controls.Add(lObjGroupBox)

        Return lObjPanelFill
    End Function


    Protected Overrides Sub PVFillForm()
        Dim lObjFormularz As CBaseFormularz = Item

        ' Gives the item a reference to this form before the name is shown in both the caption and
        ' TxtNazwa.
        lObjFormularz.Form = Me

        Text = lObjFormularz.Nazwa

        TxtNazwa.Text = lObjFormularz.Nazwa

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjFormularz As CBaseFormularz = Item
        Dim lRet As New CRet

        lObjFormularz.Nazwa = TxtNazwa.Text

        lRet = lObjFormularz.FillPolaFromForm()

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjFormularz As CBaseFormularz = Item
        Dim lBOk As Boolean

        ' Ok and Save are enabled only when validation passes, and the only check is that TxtNazwa
        ' is not empty.
        BtEksport.Enabled = lObjFormularz.AllowExportAsXmlFile

        lBOk = PVValidateForm.BResult
        BtOk.Enabled = lBOk
        BtSave.Enabled = lBOk
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lRet As Boolean = True

        'Wymagane 

        If TxtNazwa.Text = "" Then
            lRet = False
        End If

        Return New CRet(lRet)
    End Function

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        Dim lFieldName As String = CType(sender, CheckBox).Name
        Dim lObjFormularz As CBaseFormularz = Item


        ' Only controls whose names start with "P_" are mapped to fields. Checking stores 1 and
        ' then calls FillChkControls for that field, while unchecking stores 0 without calling it.
        If Microsoft.VisualBasic.Left(lFieldName, 2) = "P_" And CType(sender, CheckBox).Checked Then
            lObjFormularz.SetPoleValue(lFieldName, 1)
            lObjFormularz.FillChkControls(lFieldName)
        ElseIf Microsoft.VisualBasic.Left(lFieldName, 2) = "P_" And (Not CType(sender, CheckBox).Checked) Then
            lObjFormularz.SetPoleValue(lFieldName, 0)
        End If


    End Sub

    Private Sub Txt_Leave(sender As Object, e As EventArgs)
        Dim lFieldName As String
        Dim lFieldValue As String
        Dim lRet As CRet = New CRet

        Dim lObjFormularz As CBaseFormularz = Item


        'Tylko jeżeli nie wywołane wypełnianie z obiektu

        'Check czy nie wymagane jakieś dodatkowe akcje
        If Not lObjFormularz.BFill Then

            lFieldName = CType(sender, System.Windows.Forms.TextBox).Name
            lFieldValue = CType(sender, System.Windows.Forms.TextBox).Text

            lRet = lObjFormularz.SetPoleValue(lFieldName, lFieldValue)

            ' When the item accepts the value, it recalculates and refreshes every control. When
            ' it rejects the value, focus goes back to the same box so the user can correct it.
            If lRet.BResult Then
                lRet = lObjFormularz.Przelicz()
                lRet = lObjFormularz.FillFormControls
            Else
                CType(sender, System.Windows.Forms.TextBox).Focus()
            End If

        End If

    End Sub

    Private Sub BtOblicz_Click(sender As Object, e As EventArgs) Handles BtOblicz.Click
        Dim lObjFormularz As CBaseFormularz = Item
        Dim lIRetResult As CRet = New CRet

        ' 36 combines the Yes/No buttons with the question icon. The item is filled from the form
        ' first, so Oblicz works on the current entries before the controls are refilled.
        If MsgBox("Wprowadzone dane w formularzu zostaną utracone. Chcesz kontynuować?", 36, "Obliczanie formularza") = vbYes Then
            lObjFormularz.FillPolaFromForm()
            lIRetResult = lObjFormularz.Oblicz
            lIRetResult = lObjFormularz.FillFormControls()
        End If
    End Sub

    Private Sub BtPrint_Click(sender As Object, e As EventArgs) Handles BtPrint.Click
        Dim lObjFormularz As CBaseFormularz = Item
        Dim lObjReportObject As CBaseReport = Nothing
        Dim lObjReportForm As frmBaseReport = Nothing

        ' A non-empty ReportName selects a named report for this item. Otherwise the item supplies
        ' its default report, and nothing opens if that is Nothing.
        If lObjFormularz.ReportName <> "" Then
            lObjReportObject = New CBaseReportFormularz(lObjFormularz.ReportName, lObjFormularz)
        Else
            lObjReportObject = lObjFormularz.GetDefaultReportObject
        End If

        If Not IsNothing(lObjReportObject) Then
            lObjReportForm = New frmBaseReport
            ' The report window is shown before SetReport receives the report object.
            lObjReportForm.Show()

            lObjReportForm.SetReport(lObjReportObject)
        End If


    End Sub

    Private Sub ItemErrorEvent(lObjRet As CRet)
        lObjRet.MessageBox("Błąd w formularzu", MsgBoxStyle.Information)
    End Sub

    Private Sub BtEksport_Click(sender As Object, e As EventArgs) Handles BtEksport.Click
        Dim lObjFormularz As CBaseFormularz = Item
        Dim lRet As New CRet

        Using lSaveFileDialog As SaveFileDialog = New SaveFileDialog
        Dim lObjXmlTools As CXmlTools = New CXmlTools

        lSaveFileDialog.OverwritePrompt = True
        ' The suggested name joins SubTypAsString and the year and month of OkresDo. It passes
        ' through PrepareFileNameAndPath, and ".xml" is appended afterwards.
        lSaveFileDialog.FileName = CApp.PrepareFileNameAndPath(lObjFormularz.SubTypAsString & "_" & lObjFormularz.OkresDo.RokMiesiac) + ".xml"
        lSaveFileDialog.DefaultExt = "xml"
        lSaveFileDialog.Filter = "XML files (*.xml)|*.xml"

        If lSaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' The wait cursor is shown only while ExportAsXmlFile runs. On failure the CRet shows
            ' its own message under the export title.
            Cursor.Current = Cursors.WaitCursor
            lRet = lObjFormularz.ExportAsXmlFile(lSaveFileDialog.FileName)
            Cursor.Current = Cursors.Default

            If lRet.BResult Then
                MsgBox("Formularz zapisano do pliku " + lSaveFileDialog.FileName + vbNewLine + "Plik można zaimportować do np. aktywnych formularzy PDF MF." + vbNewLine + "Po zaimportowaniu pliku do aktywnych formularzy PDF sprawdź poprawność danych.", MsgBoxStyle.Information, "Eksport do pliku XML")
            Else
                lRet.MessageBox("Eksport do pliku XML", MsgBoxStyle.Information)
            End If
        End If
        End Using

    End Sub
End Class
