''' <summary>
''' Dialog that edits a CPrintMagStany item: a date, a RodzajStanow value, and optional CMagazyn,
''' CGrupaTowarow and CTowar filters, each switched on by its own checkbox. PVFillForm copies the
''' item into the controls and PVFillObject copies them back. PVKlawisze runs after each checkbox
''' change and after each list-form event; it enables the controls of checked filters and sets BtOk
''' and BtSave from PVValidateForm. The CTowar is picked in the shared fTowaryList form, and its OK
''' event writes straight to the item.
''' </summary>
Public Class frmPrintMagStany

    Private WithEvents fTowaryList As frmTowaryList

    Protected Overrides Sub PVFillForm()
        Dim OItm As CPrintMagStany = CType(Item, CPrintMagStany)
        DtData.Value = OItm.Data
        OItm.FillCboRodzajStanow(CboRodzajStanow, OItm.RodzajStanow)
        ' Only tbMagazyny rows whose IdTypu equals CMagazyn.eTyp.Lokalny are listed, sorted by
        ' Sort and then Nazwa.
        MdlMain.ObjApp.FillAnyCbo(CboMagazyn, "SELECT Id, Nazwa FROM tbMagazyny WHERE IdTypu = " & CMagazyn.eTyp.Lokalny & _
                "  ORDER BY Sort, Nazwa", Nothing, Nothing)
        MdlMain.ObjApp.FillAnyCbo(CboGrupaTowarow, "SELECT Id, Nazwa FROM tbGrupyTowarow ORDER BY Sort, Nazwa", Nothing, Nothing)
        ' The checkbox is ticked only when the item already holds a Towar, so a saved filter shows
        ' as active again.
        If Not IsNothing(OItm.Towar) Then
            TxtTowar.Text = OItm.Towar.Nazwa
            ChkTowar.Checked = True
        End If
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim OItm As CPrintMagStany = CType(Item, CPrintMagStany)
        OItm.Data = DtData.Value
        OItm.RodzajStanow = CType(CType(CboRodzajStanow.SelectedItem, CListItem).Id, CPrintMagStany.eRodzajStanow)
        ' Each filter is kept only when its box is checked and a row is selected; otherwise it is
        ' reset to Nothing so an earlier choice cannot remain.
        If ChkMagazyn.Checked And Not IsNothing(CboMagazyn.SelectedItem) Then
            OItm.Magazyn = New CMagazyn(CType(CboMagazyn.SelectedItem, CListItem).Id)
        Else
            OItm.Magazyn = Nothing
        End If
        If ChkGrupaTowarow.Checked And Not IsNothing(CboGrupaTowarow.SelectedItem) Then
            OItm.GrupaTowarow = New CGrupaTowarow(CType(CboGrupaTowarow.SelectedItem, CListItem).Id)
        Else
            OItm.GrupaTowarow = Nothing
        End If
        ' Towar is assigned by the list-form event, so here it is only cleared.
        If Not ChkTowar.Checked Then
            OItm.Towar = Nothing
        End If
    End Sub


    Protected Overrides Sub PVKlawisze()
        Dim OItm As CPrintMagStany = CType(Item, CPrintMagStany)
        CboMagazyn.Enabled = ChkMagazyn.Checked
        CboGrupaTowarow.Enabled = ChkGrupaTowarow.Checked
        BtTowar.Enabled = ChkTowar.Checked
        Dim BResult As Boolean = PVValidateForm().BResult
        BtOk.Enabled = BResult
        BtSave.Enabled = BResult
    End Sub


    Protected Overrides Function PVValidateForm() As CRet
        Dim BResult As Boolean = True
        Dim OItm As CPrintMagStany = CType(Item, CPrintMagStany)
        If ChkMagazyn.Checked And IsNothing(CboMagazyn.SelectedItem) Then
            BResult = False
        End If
        If ChkGrupaTowarow.Checked And IsNothing(CboGrupaTowarow.SelectedItem) Then
            BResult = False
        End If
        ' A checked CTowar filter needs a product already picked through fTowaryList.
        If ChkTowar.Checked And IsNothing(OItm.Towar) Then
            BResult = False
        End If
        Return New CRet(BResult)
    End Function

    Private Sub ChkGrupaTowarow_CheckedChanged(sender As Object, e As EventArgs) Handles ChkGrupaTowarow.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkMagazyn_CheckedChanged(sender As Object, e As EventArgs) Handles ChkMagazyn.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkTowar_CheckedChanged(sender As Object, e As EventArgs) Handles ChkTowar.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub BtTowar_Click(sender As Object, e As EventArgs) Handles BtTowar.Click
        ' Holding the shared form in the WithEvents field routes its PVFormEvent to this dialog.
        fTowaryList = MdlMain.ObjApp.fTowaryList
        fTowaryList.Show()
        fTowaryList.SetFocus()
    End Sub

    Private Sub frmPrintMagStany_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Dropping the reference detaches the handler, so later picks no longer reach this closed
        ' dialog.
        fTowaryList = Nothing
    End Sub

    Private Sub fTowaryList_PVFormEvent(sender As Form, e As CFormEvent) Handles fTowaryList.PVFormEvent
        Dim OItm As CPrintMagStany = CType(Item, CPrintMagStany)
        Dim OItem As CTowar = Nothing
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fTowaryList = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                OItem = CType(e.Item, CTowar)
                ' The item gets a new CTowar built from the picked Id rather than the list's own
                ' object.
                OItm.Towar = New CTowar(OItem.Id)
                TxtTowar.Text = OItm.Towar.Nazwa
        End Select
        ' Buttons are re-evaluated because the pick may now pass validation.
        PVKlawisze()
    End Sub
End Class
