''' <summary>
''' Lists the license owner's Ewidencje records in a list view, optionally filtered by a
''' case-insensitive substring match on Nazwa, and returns the user's selection through the
''' CUniListEwidencje item. PVFillForm starts with an unfiltered fill, and pressing Enter in TxtFind
''' refills the list using its text. After each fill, selection change or filter-box focus change,
''' PVKlawisze enables OK and Save from the result of PVValidateForm. PVFillObject then copies the
''' tagged records of the selected rows into RetItem and RetItems.
''' </summary>
Public NotInheritable Class frmUniListEwidencje
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()

        Dim LObjItem As CUniListEwidencje
        LObjItem = Item

        TxtFind.AcceptsReturn = True
        TxtFind.AcceptsTab = False

        FillListV("")

    End Sub

    Public Sub FillListV(Optional ByVal lStrFindText As String = "")

        Dim LObjItem As CUniListEwidencje
        LObjItem = Item

        Dim LListItem As System.Windows.Forms.ListViewItem = Nothing
        Dim LObjEwiden As CEwidencja = Nothing
        Dim LBIns As Boolean = False

        ' Columns are added only on the first fill, so refiltering reuses them instead of
        ' duplicating the headers.
        If ListV.Columns.Count = 0 Then
            ListV.Columns.Add("Nazwa", 300, HorizontalAlignment.Left)
            ListV.Columns.Add("Ulica", 300, HorizontalAlignment.Left)
            ListV.Columns.Add("Poczta", 300, HorizontalAlignment.Left)
        End If

        ListV.Items.Clear()

        For Each LObjEwiden In ObjApp.LicenseOwner.Ewidencje

            If lStrFindText = "" Then

                LBIns = True

            Else

                LBIns = False
                ' InStr is 1-based and returns 0 when there is no match, so "kow" matches
                ' "Nowakowski" once both strings are upper-cased.
                If InStr(UCase(LObjEwiden.Nazwa), UCase(lStrFindText)) > 0 Then LBIns = True
            End If

            If LBIns Then

                LListItem = New System.Windows.Forms.ListViewItem(LObjEwiden.Nazwa)
                ' Tag holds the record itself, so PVFillObject can return it directly.
                LListItem.Tag = LObjEwiden
                LListItem.SubItems.Add(LObjEwiden.Ulica)
                LListItem.SubItems.Add(LObjEwiden.Poczta)
                LListItem.ImageIndex = 0

                ListV.Items.Add(LListItem)

            End If
        Next

        ' Clearing the list also drops the selection, so the buttons are re-evaluated here.
        PVKlawisze()

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim LObjItem As CUniListEwidencje
        LObjItem = Item

        Dim LListItem As System.Windows.Forms.ListViewItem = Nothing

        ' Item(0) needs a non-empty selection, and PVValidateForm reports the form invalid without
        ' one.
        LObjItem.RetItem = ListV.SelectedItems.Item(0).Tag
        LObjItem.RetItems = New CCollection

        For Each LListItem In ListV.SelectedItems
            LObjItem.RetItems.Add(LListItem.Tag)
        Next

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim LObjItem As CUniListEwidencje
        LObjItem = Item

        Dim LBFormOK As Boolean = PVValidateForm().BResult

        BtOk.Enabled = LBFormOK
        BtSave.Enabled = LBFormOK

    End Sub

    ''' <summary>
    ''' OK and Save stay disabled while the filter box has focus, so Enter there refilters instead
    ''' of confirming. Focus changes re-check this via TxtFind_GotFocus and TxtFind_LostFocus.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim LRet As Boolean = True

        ' 1
        If ListV.SelectedItems.Count = 0 Then LRet = False

        ' 2
        If TxtFind.Focused Then LRet = False

        Return New CRet(LRet)
    End Function

    Private Sub ListV_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListV.MouseDoubleClick

        ' A double-click confirms only when the form currently validates, meaning a row is
        ' selected and the filter box does not have focus.
        If PVValidateForm.BResult Then System.Windows.Forms.SendKeys.Send("{ENTER}")

    End Sub

    Private Sub ListV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListV.SelectedIndexChanged

        PVKlawisze()

    End Sub

    Private Sub TxtFind_GotFocus(sender As Object, e As EventArgs) Handles TxtFind.GotFocus

        PVKlawisze()

    End Sub

    Private Sub TxtFind_LostFocus(sender As Object, e As EventArgs) Handles TxtFind.LostFocus

        PVKlawisze()

    End Sub

    Private Sub TxtFind_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtFind.KeyUp

        Dim LObjItem As CUniListEwidencje
        LObjItem = Item

        If e.KeyCode = Keys.Enter Then

            e.Handled = True
            ' An empty box restores the full list.
            FillListV(TxtFind.Text)

        End If

    End Sub

    Private Sub frmUniListEwidencje_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        ' Only the rows that passed the last filter are in ListV.Items, so only those get
        ' selected.
        If e.Control And e.KeyCode = Keys.A Then

            For Each LListItem As System.Windows.Forms.ListViewItem In ListV.Items
                LListItem.Selected = True
            Next

        End If

    End Sub
End Class
