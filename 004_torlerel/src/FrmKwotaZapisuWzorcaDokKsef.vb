''' <summary>
''' Edits an item holding two multipliers and an amount type: PVFillForm copies the item's values
''' into the text boxes and combo box, and PVFillObject writes the edited values back.
''' PVValidateForm checks the controls, and PVKlawisze uses its result to enable or disable the OK
''' and Save buttons.
''' </summary>
Public NotInheritable Class FrmKwotaZapisuWzorcaDokKsef
    Protected Overrides Sub PVFillForm()
        Dim Item As CKwotaZapisuWzorcaDokKsef = DirectCast(Me.Item, CKwotaZapisuWzorcaDokKsef)
        ' Shows six decimal places, the same precision used when PVFillObject reads the text back.
        TxtMnoznik1.Text =Format(Item.Mnoznik1,"0.000000")
        TxtMnoznik2.Text =Format(Item.Mnoznik2,"0.000000")
        CKwotaZapisuWzorcaDokKsef.FillCboTypKwoty(CboTypKwoty, Item.TypKwoty)

    End Sub

       Protected Overrides Sub PVFillObject()
        Dim Item As CKwotaZapisuWzorcaDokKsef = DirectCast(Me.Item, CKwotaZapisuWzorcaDokKsef)

        Item.Mnoznik1 = PVToDecimal(TxtMnoznik1.Text,6)
        Item.Mnoznik2 = PVToDecimal(TxtMnoznik2.Text,6)
        ' The selected list item's Id is cast to the amount-type enum, so a combo selection is
        ' required.
        Item.TypKwoty = CType(DirectCast(CboTypKwoty.SelectedItem, CListItem).Id, CKwotaZapisuWzorcaDokKsef.ETypKwoty)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Item As CKwotaZapisuWzorcaDokKsef = DirectCast(Me.Item, CKwotaZapisuWzorcaDokKsef)
        ' OK and Save are enabled only when validation passes.
        Dim Ret As Boolean = Me.PVValidateForm().BResult
        BtOk.Enabled = Ret
        BtSave.Enabled = Ret
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Bool As Boolean = True

        ' OrElse skips the conversion for non-numeric text; the value must lie between 0 and 2
        ' inclusive, so "2" passes and "2.5" fails.
        If IsNumeric(TxtMnoznik1.Text) = False OrElse (PVToDecimal(TxtMnoznik1.Text, 6) < 0 Or PVToDecimal(TxtMnoznik1.Text, 6) > 2) Then Bool = False
        If IsNumeric(TxtMnoznik2.Text) = False OrElse (PVToDecimal(TxtMnoznik2.Text, 6) < 0 Or PVToDecimal(TxtMnoznik2.Text, 6) > 2) Then Bool = False

        If IsNothing(CboTypKwoty.SelectedItem) Then Bool = False

        Return New CRet(Bool)
    End Function


End Class
