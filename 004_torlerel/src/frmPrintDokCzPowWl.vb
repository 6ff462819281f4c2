''' <summary>
''' Edits the print options held in Item: PVFillForm copies them into the radio buttons, title box,
''' balance controls and text combo, and PVFillObject writes the controls back into the same object.
''' PVKlawisze decides which controls are enabled and whether OK and Save may be pressed. The change
''' handlers call it after each relevant edit. The balance checkbox and its date apply only to the
''' document print type.
''' </summary>
Public Class frmPrintDokCzPowWl

    Protected Overrides Sub PVFillForm()
        Dim O As CPrintDokCzPowWl = Item
        SummaryTypeRadio.Checked = (O.PrintType = CPrintDokCzPowWl.PrintKind.Summary)
        RbTypDokumenty.Checked = (O.PrintType = CPrintDokCzPowWl.PrintKind.Dokumenty)
        ' The stored title is shown; this fixed text is used only when O.Tytul is empty.
        TxtTytul.Text = If(String.IsNullOrEmpty(O.Tytul), "Zbiorcze zestawienie opłat", O.Tytul)
        ChkSalda.Checked = (O.Salda = CApp.YesNo.Yes)
        DtDataSalda.Value = O.DataSalda
        RBVatYes.Checked = (O.Vat = CApp.YesNo.Yes)
        NoVatRadio.Checked = (O.Vat = CApp.YesNo.No)
        RBWlasciciel.Checked = (O.PlatnikWlasciciel = CPrintDokCzPowWl.ePlatnikWlasciciel.Wlasciciel)
        RBPlatnik.Checked = (O.PlatnikWlasciciel = CPrintDokCzPowWl.ePlatnikWlasciciel.Platnik)

        ' Fills the combo with texts of type 0, passing the stored text's Id and an extra item
        ' with Id 0 labelled Brak.
        ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & 0, New CListItem(O.Tekst.Id), New CListItem(0I, "Brak"))
    End Sub
    
    Protected Overrides Sub PVFillObject()
        Dim O As CPrintDokCzPowWl = Item
        ' Any state other than Summary is saved as Dokumenty.
        If SummaryTypeRadio.Checked Then
            O.PrintType = CPrintDokCzPowWl.PrintKind.Summary
        Else
            O.PrintType = CPrintDokCzPowWl.PrintKind.Dokumenty
        End If
        O.Tytul = TxtTytul.Text
        ' Assumes an item is selected; PVValidateForm keeps OK and Save disabled while none is.
        O.Tekst = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
        O.Salda = IIf(ChkSalda.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        O.DataSalda = DtDataSalda.Value
        O.Vat = IIf(RBVatYes.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        O.PlatnikWlasciciel = IIf(RBWlasciciel.Checked, CPrintDokCzPowWl.ePlatnikWlasciciel.Wlasciciel, CPrintDokCzPowWl.ePlatnikWlasciciel.Platnik)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim O As CPrintDokCzPowWl = Item
        ChkSalda.Enabled = RbTypDokumenty.Checked
        ' The date is editable only when balances are requested and the document type is chosen;
        ' with Summary checked, both controls are disabled.
        DtDataSalda.Enabled = ChkSalda.Checked And RbTypDokumenty.Checked
        Dim Valid As Boolean = PVValidateForm().BResult
        BtOk.Enabled = Valid
        BtSave.Enabled = Valid
    End Sub

    Protected Overrides Function PVValidateForm() As OperationResult
        Dim ResultOK As Boolean = True
        ' This is the only check: some text item, Brak included, must be selected.
        If IsNothing(CboTekst.SelectedItem) Then ResultOK = False
        Return New OperationResult(ResultOK)
    End Function

    Private Sub CboTekst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTekst.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkSalda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSalda.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub SummaryTypeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryTypeRadio.CheckedChanged
        ' Switching to Summary clears the balance flag, so a disabled Yes is not saved with a
        ' summary print.
        If SummaryTypeRadio.Checked Then ChkSalda.Checked = False
        PVKlawisze()
    End Sub

End Class
