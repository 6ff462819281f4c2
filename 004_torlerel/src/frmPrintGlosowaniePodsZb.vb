''' <summary>
''' A form that edits the voting-summary text and the TrescUchwaly flag of a CPrintGlosowania item.
''' PVFillForm fills CboTekst from tbTeksty rows of the PodsumowanieGlosowan type and preselects the
''' item's current text. PVFillObject stores a text only when ChkTekst is ticked and a row is
''' selected. PVKlawisze enables the combo only while ChkTekst is ticked, and enables OK and Save
''' only when a ticked box has a selection.
''' </summary>
Public NotInheritable Class frmPrintGlosowaniePodsZb

    Protected Overrides Sub PVFillForm()
        Dim ItemLocal As CPrintGlosowania
        ItemLocal = CType(Item, CPrintGlosowania)
        ' The box is ticked exactly when the item already has a text.
        ChkTekst.Checked = Not IsNothing(ItemLocal.Tekst)
        ' The enum's numeric value is put into the SQL filter, and the preselection matches on Id
        ' alone. Nothing is passed when the item has no text.
        MdlMain.ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CStr(CTekst.eTypTekstu.PodsumowanieGlosowan) & " ORDER BY Nazwa", If(IsNothing(ItemLocal.Tekst), Nothing, New CListItem(ItemLocal.Tekst.Id)), Nothing)
        ChkTrescUchwaly.Checked = ItemLocal.TrescUchwaly = CApp.YesNo.Yes
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ItemLocal As CPrintGlosowania
        ItemLocal = CType(Item, CPrintGlosowania)
        If ChkTekst.Checked And Not IsNothing(CboTekst.SelectedItem) Then
            ' Only the selected Id is kept, wrapped in a new CTekst.
            ItemLocal.Tekst = New CTekst((CType(CboTekst.SelectedItem, CListItem)).Id)
        Else
            ' An unticked box clears any earlier text.
            ItemLocal.Tekst = Nothing
        End If
        If ChkTrescUchwaly.Checked Then
            ItemLocal.TrescUchwaly = CApp.YesNo.Yes
        Else
            ItemLocal.TrescUchwaly = CApp.YesNo.No
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim BTest As Boolean
        Dim ItemLocal As CPrintGlosowania
        ItemLocal = CType(Item, CPrintGlosowania)
        ' The combo follows the checkbox on each key refresh.
        CboTekst.Enabled = ChkTekst.Checked
        BTest = PVValidateForm.BResult
        BtOk.Enabled = BTest
        BtSave.Enabled = BTest
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BOk As Boolean = True
        Dim ItemLocal As CPrintGlosowania
        ItemLocal = CType(Item, CPrintGlosowania)
        ' A ticked box with no selection fails validation, so the buttons stay off.
        If ChkTekst.Checked And IsNothing(Me.CboTekst.SelectedItem) Then
            BOk = False
        End If
        Return New CRet(BOk)
    End Function
End Class
