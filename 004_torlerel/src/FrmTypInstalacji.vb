''' <summary>
''' Edits a CTypInstalacji held in the inherited Item: PVFillForm copies its Nazwa, Sort and Opis
''' into the text boxes and shows its FriendName as the caption, and PVFillObject writes the boxes
''' back. PVKlawisze enables BtOk and BtSave only when PVValidateForm passes: Nazwa must not be
''' blank and Sort must be numeric within Integer range, so "3000000000" fails while "-5" passes.
''' </summary>
Public NotInheritable Class frmTypInstalacji
    Inherits frmBaseDbItem

    Protected Overrides Sub PVFillForm()
        Dim o As CTypInstalacji
        o = Item
        Text = o.FriendName
        TxtNazwa.Text = o.Nazwa
        TxtSort.Text = o.Sort
        TxtOpis.Text = o.Opis
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim o As CTypInstalacji
        o = Item
        o.Nazwa = TxtNazwa.Text
        o.Sort = TxtSort.Text
        o.Opis = TxtOpis.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim bState As Boolean
        bState = PVValidateForm.BResult

        BtOk.Enabled = bState
        BtSave.Enabled = bState

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bRet As Boolean
        bRet = True
        If Trim(TxtNazwa.Text) = "" Then
            bRet = False
        End If
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then
            bRet = False
        End If
        Return New CRet(bRet)
    End Function
End Class
