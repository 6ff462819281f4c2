''' <summary>
''' Lets the user pick one record feature, or "none", from the group that the current item's
''' subgroup belongs to. PVFillForm stores that group and calls FillListVCechy, which builds a
''' grouped ListView (one group per subgroup) and preselects the current feature. Typing moves into
''' TxtFind, and each edit refills the list by name. Every fill or selection change reruns
''' PVKlawisze, so OK and Save are enabled only while a row is selected. PVFillObject then turns the
''' selected row's tag id into the result.
''' </summary>
Public NotInheritable Class frmCechyZapisow
    Inherits frmBaseItem

    ''' <summary>
    ''' FillListVCechy reads this, so it must be set (in PVFillForm) before any fill.
    ''' </summary>
    Private mvarGrupa As CCechaZapisu.CGrupaCechyZapisu = Nothing

    Protected Overrides Sub PVFillForm()
        Dim LObjCecha As CCechaZapisu = Item

        mvarGrupa = LObjCecha.Podgrupa.Grupa

        Me.Text = "Cechy zapisów księgowych" &
            " (" & mvarGrupa.Nazwa & ")"

        ' An empty filter lists every feature.
        FillListVCechy(LObjCecha, "")
    End Sub

    Private Sub FillListVCechy(ByVal lObjSelCecha As CCechaZapisu, ByVal lStrText As String)
        Dim LObjPodgrupa As CCechaZapisu.CPodgrupaCechyZapisu
        Dim LObjCecha As CCechaZapisu
        Dim LObjItem As ListViewItem
        Dim LObjGroup As ListViewGroup
        Dim LIntSelIndex As Integer = -1

        ListVCechy.Items.Clear()
        ListVCechy.Groups.Clear()

        ' The "none" row has id 0 and is added before the filtered rows, so it stays visible
        ' whatever the filter is.
        LObjGroup = ListVCechy.Groups.Add("GX", "Wybierz")

        LObjItem = ListVCechy.Items.Add("000")
        LObjItem.SubItems.Add("Brak cechy")
        LObjItem.Tag = New CTag(0)
        LObjItem.Group = LObjGroup

        For Each LObjPodgrupa In mvarGrupa.Podgrupy
            LObjGroup = ListVCechy.Groups.Add("G" & LObjPodgrupa.Id, LObjPodgrupa.Nazwa)

            For Each LObjCecha In LObjPodgrupa.Cechy
                ' The name match is a case-insensitive substring test; for example, "kos" matches
                ' "Koszty".
                If lStrText = "" _
                    Or InStr(UCase(LObjCecha.Nazwa), UCase(lStrText)) > 0 Then
                    LObjItem = ListVCechy.Items.Add(mvarGrupa.Symbol & "-" & LObjPodgrupa.Symbol & "-" & LObjCecha.Symbol)
                    LObjItem.SubItems.Add(LObjCecha.Nazwa)
                    LObjItem.Tag = New CTag(LObjCecha.Id)
                    LObjItem.Group = LObjGroup
                    If Not IsNothing(lObjSelCecha) Then
                        ' A feature can be preselected only if it passes the filter; otherwise
                        ' LIntSelIndex stays -1 and nothing is selected.
                        If LObjCecha.Id = lObjSelCecha.Id Then LIntSelIndex = LObjItem.Index
                    End If
                End If
            Next
        Next

        If LIntSelIndex >= 0 And ListVCechy.Items.Count > 0 Then
            ListVCechy.Items(LIntSelIndex).Selected = True
            ListVCechy.Items(LIntSelIndex).Focused = True
            ListVCechy.TopItem = ListVCechy.Items(LIntSelIndex)
            ListVCechy.EnsureVisible(LIntSelIndex)
        End If

        ' Clearing and refilling changes the selection, so the button state is recomputed.
        PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LObjCecha As CCechaZapisu = Item
        Dim LIntCecha As Integer

        ' This assumes a selected row, which PVValidateForm requires before OK is enabled.
        LIntCecha = CType(ListVCechy.SelectedItems(0).Tag, CTag).Id

        ' Id 0 comes from the "none" row and yields Nothing.
        If LIntCecha > 0 Then
            mvarItem = New CCechaZapisu(LIntCecha)
        Else
            mvarItem = Nothing
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim LObjRet As CRet

        LObjRet = PVValidateForm()

        BtOk.Enabled = LObjRet.BResult
        BtSave.Enabled = LObjRet.BResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim LResult As Boolean = True

        If ListVCechy.SelectedItems.Count = 0 Then LResult = False

        Return New CRet(LResult)
    End Function

    Private Sub ListVCechy_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVCechy.DoubleClick
        ' A double-click acts as Enter only when a row is selected.
        If PVValidateForm().BResult Then ProcessDialogKey(Keys.Enter)
    End Sub

    Private Sub ListVCechy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListVCechy.KeyPress
        ' The key is redirected into the search box and the caret is placed after it, so typing
        ' continues there.
        e.Handled = True
        TxtFind.Text = CStr(e.KeyChar)
        TxtFind.Focus()
        TxtFind.SelectionStart = Len(TxtFind.Text)
    End Sub

    Private Sub ListVCechy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVCechy.SelectedIndexChanged
        PVKlawisze()

    End Sub

    Private Sub frmCechyZapisow_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ListVCechy.Focus()
        ' Makes the focused item match the preselected one, so arrow keys move from it.
        If Me.ListVCechy.SelectedItems.Count = 1 Then Me.ListVCechy.FocusedItem = Me.ListVCechy.SelectedItems.Item(0)
    End Sub

    Private Sub TxtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFind.KeyDown
    End Sub

    Private Sub TxtFind_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFind.KeyUp
        If (e.KeyCode >= Keys.A AndAlso e.KeyCode <= Keys.Z) Or
            (e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad9) Or
            (e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.D9) Or
            (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            ' Letters, digits, Back and Delete refilter without a preselection.
            FillListVCechy(Nothing, TxtFind.Text)
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
            If ListVCechy.Items.Count > 0 Then
                ListVCechy.Focus()
                ListVCechy.Items(0).Selected = True
                ListVCechy.FocusedItem = ListVCechy.Items(0)
            End If

        Else
            e.Handled = True
        End If
    End Sub
End Class
