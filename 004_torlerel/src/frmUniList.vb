''' <summary>
''' Shows the rows of the CUniList held in Item in ListV, with a year chosen in CboRok and a text
''' filter typed into TxtFind. PVFillForm builds the year list and then loads the data. PVKlawisze
''' runs again on each selection or focus change and sets the visibility and enabled state of the
''' controls from EnableRok and PVValidateForm. PVFillObject passes the selected rows back to the
''' list object.
''' </summary>
Public NotInheritable Class frmUniList
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim lObjUniLista As CUniList
        lObjUniLista = Item

        Dim lLngItem As Integer
        Dim liRok As Integer
        CboRok.Items.Clear()
        ' Each year from RokOd to RokDo inclusive becomes an item whose Id and text are both that
        ' year; e.g. 2020 to 2022 gives three entries. If RokOd exceeds RokDo the combo stays
        ' empty.
        For liRok = lObjUniLista.RokOd To lObjUniLista.RokDo
            lLngItem = CboRok.Items.Add(New CListItem(liRok, CStr(liRok)))
            If liRok = lObjUniLista.RokEwidencji Then CboRok.SelectedItem = CboRok.Items(lLngItem)
        Next


        ' TxtFind keeps the Return key, which TxtFind_KeyUp uses to run the filter; Tab still
        ' moves focus.
        TxtFind.AcceptsReturn = True
        TxtFind.AcceptsTab = False
        FillListV()
    End Sub


    Private Sub FillListV()
        Dim lObjUniLista As CUniList
        lObjUniLista = Item

        ' The data table is filled before the header and rows are built. The list starts with an
        ' empty filter string.
        Call lObjUniLista.FillDataTable()

        Call lObjUniLista.CreateListVHeader(ListV)
        Call lObjUniLista.FillListV(ListV, "")
        Call PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjUniLista As CUniList = Item
        ' The first selected row becomes RetDataRow. Each selected item's Tag goes into a fresh
        ' RetDataRows collection, which replaces any earlier one.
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
        Dim lObjUniLista As CUniList
        lObjUniLista = CType(Me.Item, CUniList)
        Dim pRet As CRet

        ' When EnableRok is False the year picker is hidden and disabled.
        PnlTopLeft.Visible = lObjUniLista.EnableRok
        CboRok.Enabled = lObjUniLista.EnableRok

        pRet = PVValidateForm()
        BtOk.Enabled = pRet.BResult
        BtSave.Enabled = pRet.BResult
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBRes As Boolean = True

        If ListV.SelectedItems.Count = 0 Then lBRes = False   'Nie zaznaczono danych - nie można wyjść

        ' Validation fails while TxtFind has focus, so OK and Save stay disabled there. The
        ' GotFocus and LostFocus handlers re-run PVKlawisze so the buttons follow the focus.
        If TxtFind.Focused = True Then lBRes = False

        Return New CRet(lBRes)
    End Function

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

        Dim lObjUniLista As CUniList

        lObjUniLista = CType(Me.Item, CUniList)
        If e.KeyCode = Keys.Return Then
            ' Only the list is refilled here, with the current text; the data table is not
            ' reloaded.
            e.Handled = True
            Call lObjUniLista.FillListV(ListV, TxtFind.Text)
        End If

    End Sub

    Protected Overrides Sub PVOnCboBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lObjUniListaAll As CUniList

        lObjUniListaAll = Item

        If sender Is CboRok Then
            ' If no year is selected, RokEwidencji keeps its value, but the data is still reloaded
            ' and filtered.
            If Not IsNothing(CboRok.SelectedItem) Then lObjUniListaAll.RokEwidencji = CShort(CType(CboRok.SelectedItem, CListItem).Id)

            Call lObjUniListaAll.FillDataTable()
            Call lObjUniListaAll.FillListV(ListV, TxtFind.Text)
        End If
    End Sub

End Class
