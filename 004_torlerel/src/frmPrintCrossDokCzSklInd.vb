''' <summary>
''' Edits the report filter held in Item: a date range, optional restrictions by Osiedle,
''' Nieruchomosc, Budynek and document type, and either all components or a chosen list of them.
''' PVFillForm copies the filter into the controls and PVFillObject copies it back. PVKlawisze
''' recomputes which controls are enabled after every checkbox, radio or list change, and uses
''' PVValidateForm to gate OK and Save. Components are picked in the shared fSkladniki form; its OK
''' events append to Filtr.Skladniki without duplicates, and FillListV rebuilds the list view from
''' that collection.
''' </summary>
Public Class frmPrintCrossDokCzSklInd

    ''' <summary>
    ''' Declared WithEvents so that the picker's PVFormEvent reaches fSkladniki_PVFormEvent; it is
    ''' set to Nothing when either form closes.
    ''' </summary>
    Private WithEvents fSkladniki As frmSkladniki

    Protected Overrides Sub PVFillForm()
        Dim Filtr As CFiltrCrossDokCzSklInd = CType(Item, CFiltrCrossDokCzSklInd)

        Me.DtDataOd.Value = Filtr.DataOd
        Me.DtDataDo.Value = Filtr.DataDo

        Me.ChkOsiedle.Checked = Filtr.DlaOsiedla
        Me.ChkNieruchomosc.Checked = Filtr.DlaNieruchomosci
        Me.ChkBudynek.Checked = Filtr.DlaBudynku
        Me.ChkTypDokumentu.Checked = Filtr.DlaTypuDokumentuCzynszowego

        ' The stored object's Id is read only when its Dla flag is set; otherwise Nothing is
        ' passed as the selection, so an unset Osiedle is never dereferenced.
        ObjApp.OsiedlaAll.FillCbo(Me.CboOsiedle, If(Filtr.DlaOsiedla, New CListItem(Filtr.Osiedle.Id), Nothing), Nothing)
        ObjApp.NieruchomosciAll.FillCbo(Me.CboNieruchomosc, If(Filtr.DlaNieruchomosci, New CListItem(Filtr.Nieruchomosc.Id), Nothing), Nothing)
        ObjApp.BudynkiAll.FillCbo(Me.CboBudynek, If(Filtr.DlaBudynku, New CListItem(Filtr.Budynek.Id), Nothing), Nothing)
        ObjApp.TypyDokumentowCzynszowych.FillCbo(Me.CboTypDokumentuCzynszowego, If(Filtr.DlaTypuDokumentuCzynszowego, New CListItem(Filtr.TypDokumentuCzynszowego.Id), Nothing), Nothing)

        If Filtr.WybraneSkladniki Then
            Me.RbWybrane.Checked = True
        Else
            Me.RbAll.Checked = True
        End If

        ' FillListV runs last and ends by calling PVKlawisze, so the enabled states match the
        ' values just loaded.
        FillListV()


    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Filtr As CFiltrCrossDokCzSklInd = CType(Item, CFiltrCrossDokCzSklInd)

        ' Date drops the time part, so the range holds whole days only.
        Filtr.DataOd = Me.DtDataOd.Value.Date
        Filtr.DataDo = Me.DtDataDo.Value.Date

        ' The cast of SelectedItem expects a selection whenever the box is checked; PVValidateForm
        ' keeps OK disabled until one exists.
        If Me.ChkOsiedle.Checked = True Then
            Filtr.Osiedle = New COsiedle(CType(Me.CboOsiedle.SelectedItem, CListItem).Id)
        Else
            Filtr.Osiedle = Nothing
        End If
        If Me.ChkNieruchomosc.Checked = True Then
            Filtr.Nieruchomosc = New CNieruchomosc(CType(Me.CboNieruchomosc.SelectedItem, CListItem).Id)
        Else
            Filtr.Nieruchomosc = Nothing
        End If
        If Me.ChkBudynek.Checked = True Then
            Filtr.Budynek = New CBudynek(CType(Me.CboBudynek.SelectedItem, CListItem).Id)
        Else
            Filtr.Budynek = Nothing
        End If
        If Me.ChkTypDokumentu.Checked = True Then
            Filtr.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(CType(Me.CboTypDokumentuCzynszowego.SelectedItem, CListItem).Id)
        Else
            Filtr.TypDokumentuCzynszowego = Nothing
        End If

        ' Only the mode is stored here; Filtr.Skladniki is changed directly by the toolbar and
        ' picker handlers, not copied from the list.
        Filtr.WybraneSkladniki = Me.RbWybrane.Checked

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim EnableOk As Boolean = True

        Me.CboOsiedle.Enabled = Me.ChkOsiedle.Checked
        Me.CboNieruchomosc.Enabled = Me.ChkNieruchomosc.Checked
        Me.CboBudynek.Enabled = Me.ChkBudynek.Checked
        Me.CboTypDokumentuCzynszowego.Enabled = Me.ChkTypDokumentu.Checked

        ' The component list and its toolbar work only in chosen mode; switching to All keeps the
        ' list contents.
        Me.TBar.Enabled = Me.RbWybrane.Checked
        Me.ListV.Enabled = Me.RbWybrane.Checked

        ' Delete needs exactly one selected row, which matches the check in TBar_ButtonClick.
        Me.TBarBtDelete.Enabled = (Me.ListV.SelectedItems.Count = 1)

        ' OK and Save share the same validation result.
        EnableOk = PVValidateForm.BResult

        Me.BtOk.Enabled = EnableOk
        Me.BtSave.Enabled = EnableOk

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim IsOK As Boolean = True
        Dim Filtr As CFiltrCrossDokCzSklInd = CType(Item, CFiltrCrossDokCzSklInd)

        If (Me.ChkOsiedle.Checked = True) And (IsNothing(Me.CboOsiedle.SelectedItem)) Then IsOK = False
        If (Me.ChkNieruchomosc.Checked = True) And (IsNothing(Me.CboNieruchomosc.SelectedItem)) Then IsOK = False
        If (Me.ChkBudynek.Checked = True) And (IsNothing(Me.CboBudynek.SelectedItem)) Then IsOK = False
        If (Me.ChkTypDokumentu.Checked = True) And (IsNothing(Me.CboTypDokumentuCzynszowego.SelectedItem)) Then IsOK = False

        ' Chosen mode with an empty list is invalid, because it would select no components at all.
        If (Me.RbWybrane.Checked = True) And (Me.ListV.Items.Count = 0) Then IsOK = False

        Return New CRet(IsOK)

    End Function

    Private Sub FillListV()

        Dim Filtr As CFiltrCrossDokCzSklInd = CType(Item, CFiltrCrossDokCzSklInd)
        Dim ListItem As ListViewItem
        Dim Skladnik As CBaseDbObject

        ' The list is cleared and rebuilt in collection order, so list row i always matches
        ' Filtr.Skladniki(i + 1).
        Me.ListV.Items.Clear()

        For Each Skladnik In Filtr.Skladniki
            ListItem = Me.ListV.Items.Add(Skladnik.ToText)
            ' The Tag keeps the component Id beside the displayed text.
            ListItem.Tag = New CTag(Skladnik.Id)
        Next

        PVKlawisze()

    End Sub

    Private Sub TBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick
        Dim Filtr As CFiltrCrossDokCzSklInd = CType(Item, CFiltrCrossDokCzSklInd)
        Select Case CStr(e.Button.Tag)
            Case "NEW"
                ' The shared instance from ObjApp is reused and only shown and focused, not
                ' created here.
                Me.fSkladniki = ObjApp.fSkladniki
                Me.fSkladniki.Show()
                Me.fSkladniki.Focus()
            Case "DELETE"
                If Me.ListV.SelectedItems.Count = 1 Then
                    ' Filtr.Skladniki is indexed from 1, so the row at list index 0 is item 1; for
                    ' example, selecting the third row removes item 3.
                    If MsgBox("Usunąć z listy składnik " & Filtr.Skladniki(Me.ListV.SelectedItems(0).Index + 1).ToText & " ?", MsgBoxStyle.YesNo, "Kryteria - usuwanie składnika") = MsgBoxResult.Yes Then
                        ' After Remove, the list is rebuilt so that row indexes line up with the
                        ' collection again.
                        Filtr.Skladniki.Remove(Me.ListV.SelectedItems(0).Index + 1)
                        FillListV()
                    End If
                End If
        End Select
    End Sub

    Private Sub frmPrintCrossDokCzSklInd_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fSkladniki = Nothing
    End Sub

    Private Sub fSkladniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fSkladniki.PVFormEvent
        Dim Filtr As CFiltrCrossDokCzSklInd = CType(Item, CFiltrCrossDokCzSklInd)
        Dim Skladnik, FormSkladnik As CBaseDbObject
        Dim Add As Boolean = True

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                FormSkladnik = CType(e.Item, CBaseDbObject)
                ' Every existing entry is compared by Id; if Id 5 is already in the list, Add
                ' stays False and nothing is added or redrawn.
                For Each Skladnik In Filtr.Skladniki
                    If FormSkladnik.Id = Skladnik.Id Then Add = False
                Next
                If Add = True Then
                    Filtr.Skladniki.Add(FormSkladnik)
                    FillListV()
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' On close, the reference is dropped so that a later NEW fetches the picker again.
                Me.fSkladniki = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Each change handler only calls PVKlawisze, which keeps combo, list and button states in step
    ''' with the checkboxes and radios.
    ''' </summary>
    Private Sub RbAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbAll.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub RbWybrane_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbWybrane.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkOsiedle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOsiedle.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkBudynek_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBudynek.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkNieruchomosc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNieruchomosc.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkTypDokumentu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTypDokumentu.CheckedChanged
        PVKlawisze()
    End Sub
End Class
