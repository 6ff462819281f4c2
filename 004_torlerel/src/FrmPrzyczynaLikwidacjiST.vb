''' <summary>
''' Edits one CPrzyczynaLikwidacjiST item taken from Item: PVFillForm copies its name, sort value
''' and role into the controls, and PVFillObject writes them back, converting the selected
''' CListItem's Id to ERola. PVKlawisze lets the role be chosen only while the item's Id is 0. It
''' also enables OK and Save only when PVValidateForm passes. That needs a non-blank name, a role
''' selected and a numeric sort value whose magnitude is at most Integer.MaxValue, so "3000000000"
''' is rejected.
''' </summary>
Public NotInheritable Class FrmPrzyczynaLikwidacjiST

    Protected Overrides Sub PVFillForm()
        Dim oPrzyczynaLikwidacjiST As CPrzyczynaLikwidacjiST = Item
        Me.Text = oPrzyczynaLikwidacjiST.FriendName()
        Me.TxtNazwa.Text = oPrzyczynaLikwidacjiST.Nazwa
        Me.TxtSort.Text = oPrzyczynaLikwidacjiST.Sort
        oPrzyczynaLikwidacjiST.FillCboRola(Me.CboRola, oPrzyczynaLikwidacjiST.Rola)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim oPrzyczynaLikwidacjiST As CPrzyczynaLikwidacjiST = Item
        oPrzyczynaLikwidacjiST.Nazwa = Me.TxtNazwa.Text
        oPrzyczynaLikwidacjiST.Sort = Me.TxtSort.Text
        oPrzyczynaLikwidacjiST.Rola = CType(CType(Me.CboRola.SelectedItem, CListItem).Id, CPrzyczynaLikwidacjiST.ERola)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim oPrzyczynaLikwidacjiST As CPrzyczynaLikwidacjiST = Item
        Me.CboRola.Enabled = oPrzyczynaLikwidacjiST.Id = 0

        Dim oRet As CRet = PVValidateForm()
        Me.BtOk.Enabled = oRet.BResult
        Me.BtSave.Enabled = oRet.BResult

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim oOrginalPrzyczynaLikwidacjiST As CPrzyczynaLikwidacjiST = Item

        Dim bRet As Boolean = True

        If Trim(Me.TxtNazwa.Text) = "" Then bRet = False
        If Not IsNumeric(Me.TxtSort.Text) OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then bRet = False
        If IsNothing(Me.CboRola.SelectedItem) Then bRet = False

        Return New CRet(bRet)

    End Function

End Class
