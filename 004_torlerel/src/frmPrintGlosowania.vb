''' <summary>
''' A form that edits three yes/no print options of a CPrintGlosowania item through checkboxes.
''' PVFillForm copies the item's values into the boxes and PVFillObject writes them back. PVKlawisze
''' enables OK and Save from PVValidateForm, which has no rule here and returns success.
''' </summary>
Public NotInheritable Class frmPrintGlosowania

    Protected Overrides Sub PVFillForm()
        Dim ItemLocal As CPrintGlosowania
        ItemLocal = CType(Item, CPrintGlosowania)
        ' Only CApp.YesNo.Yes ticks the box, so any other stored value shows as unticked.
        ChkBrakGlosu.Checked = ItemLocal.BrakGlosu = CApp.YesNo.Yes
        ChkAdres.Checked = ItemLocal.Adres = CApp.YesNo.Yes
        ChkTylkoOdbiorcyWydrukow.Checked = ItemLocal.TylkoOdbiorcyWydrukow = CApp.YesNo.Yes
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ItemLocal As CPrintGlosowania
        ItemLocal = CType(Item, CPrintGlosowania)
        ' IIf evaluates both branches and returns Object, so the result is cast back to
        ' CApp.YesNo.
        ItemLocal.BrakGlosu = CType(IIf(ChkBrakGlosu.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
        ItemLocal.Adres = CType(IIf(ChkAdres.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
        ItemLocal.TylkoOdbiorcyWydrukow = CType(IIf(ChkTylkoOdbiorcyWydrukow.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim BTest As Boolean
        BTest = PVValidateForm.BResult
        BtOk.Enabled = BTest
        BtSave.Enabled = BTest
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BOk As Boolean = True
        Return New CRet(BOk)
    End Function
End Class
