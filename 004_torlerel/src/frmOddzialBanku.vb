''' <summary>
''' Edits one branch of a bank: its name and the four-digit branch part of the settlement number.
''' frmBank adds or replaces the branch on OK, and the bank's save writes it.
''' </summary>
Public NotInheritable Class frmOddzialBanku

    Protected Overrides Sub PVFillForm()
        Dim lOddzial As COddzialBanku = CType(Item, COddzialBanku)

        TxtNazwa.Text = lOddzial.Nazwa
        TxtIdentyfikator.Text = lOddzial.Identyfikator
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lOddzial As COddzialBanku = CType(Item, COddzialBanku)

        lOddzial.Nazwa = TxtNazwa.Text
        lOddzial.Identyfikator = Trim(TxtIdentyfikator.Text)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lValid As Boolean = PVValidateForm().BResult

        BtOk.Enabled = lValid
        BtSave.Enabled = lValid
    End Sub

    ''' <summary>
    ''' Same rule as the bank identifier in frmBank: exactly four digits after trimming.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lResult As Boolean = True

        If Trim(TxtNazwa.Text) = "" Then lResult = False
        If Len(Trim(TxtIdentyfikator.Text)) <> 4 Then lResult = False
        If Not IsNumeric(Trim(TxtIdentyfikator.Text)) Then lResult = False

        Return New CRet(lResult)
    End Function

End Class
