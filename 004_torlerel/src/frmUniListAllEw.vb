''' <summary>
''' Lists the rows of the CUniListAllEw held in Item in ListV, filtered by text typed into TxtFind,
''' and can print them as a report. PVFillForm loads the data through FillDataTable(False) and
''' builds the list. PVKlawisze runs again on selection and focus changes and shows the print button
''' only when IsReport is true. The PRINT button tag builds a report from the current filter text;
''' any other tag goes to the base form. PVFillObject passes the selected rows back to the list
''' object.
''' </summary>
Public NotInheritable Class frmUniListAllEw
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim lObjSrod As CUniListAllEw
        lObjSrod = Item

        ' Return stays in TxtFind for the KeyUp filter, and Tab moves focus.
        TxtFind.AcceptsReturn = True
        TxtFind.AcceptsTab = False
        FillListV()
    End Sub

    Private Sub FillListV()
        Dim lObjUniLista As CUniListAllEw
        lObjUniLista = Item

        ' The data is loaded with the argument False before the header and rows are built with an
        ' empty filter.
        Call lObjUniLista.FillDataTable(False)

        Call lObjUniLista.CreateListVHeader(ListV)
        Call lObjUniLista.FillListV(ListV, "")
        Call PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjUniLista As CUniListAllEw = Item
        ' The first selected row's Tag is stored as RetDataRow. A new RetDataRows collection,
        ' which replaces any earlier one, receives each selected item's Tag.
        Dim lvItem As ListViewItem = Nothing

        'm_DataRow - Zwracany element
        lObjUniLista.RetDataRow = CType(ListV.SelectedItems(0).Tag, DataRow)

        'm_DataRows - Zaznaczone elementy
        lObjUniLista.RetDataRows = New CCollection
        For Each lvItem In ListV.SelectedItems
            lObjUniLista.RetDataRows.Add(lvItem.Tag)
        Next

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim lObjUniLista As CUniListAllEw
        lObjUniLista = CType(Me.Item, CUniListAllEw)
        Dim pRet As CRet

        BtPrint.Visible = lObjUniLista.IsReport()

        pRet = PVValidateForm()
        BtOk.Enabled = pRet.BResult
        BtSave.Enabled = pRet.BResult
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBRes As Boolean = True

        If ListV.SelectedItems.Count = 0 Then lBRes = False   'Nie zaznaczono danych - nie można wyjść

        ' While TxtFind has focus the form is invalid, which keeps OK and Save disabled; the focus
        ' handlers refresh this.
        If TxtFind.Focused = True Then lBRes = False

        Return New CRet(lBRes)
    End Function


    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim lObjUniLista As CUniListAllEw = Item

        Select Case lStrTag
            Case "PRINT"

                Dim lFrmReport As frmBaseReport
                Dim lObjReport As CBaseReport = Nothing

                ' The report uses the current TxtFind text. Its SelectionFormula is then cleared.
                lObjReport = lObjUniLista.GetReport(TxtFind.Text)

                lObjReport.SelectionFormula = ""

                ' The report form is shown before SetReport hands it the report.
                lFrmReport = New frmBaseReport
                lFrmReport.Show()

                lFrmReport.SetReport(lObjReport)

            ' Other tags fall through to the base form's handling.
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    Private Sub ListV_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListV.MouseDoubleClick
        ' A double-click sends Enter only when the form validates.
        If PVValidateForm().BResult = True Then
            SendKeys.Send("{ENTER}")
        End If
    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        Call PVKlawisze()
    End Sub

    Private Sub TxtFind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFind.GotFocus
        Call PVKlawisze()
    End Sub

    Private Sub TxtFind_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFind.LostFocus
        Call PVKlawisze()
    End Sub

    Private Sub TxtFind_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFind.KeyUp

        Dim lObjUniLista As CUniListAllEw

        lObjUniLista = CType(Me.Item, CUniListAllEw)
        If e.KeyCode = Keys.Return Then
            ' Only the list is refilled, with the current text.
            e.Handled = True
            Call lObjUniLista.FillListV(ListV, TxtFind.Text)
        End If

    End Sub
End Class
