''' <summary>
''' Edits one CSekcjaSprFinPoza item. PVFillForm copies the item's fields into the text boxes and
''' check box, and PVFillObject copies them back. PVKlawisze re-runs PVValidateForm to enable or
''' disable the OK and Save buttons, and it lets the two result-text boxes be edited only while
''' ChkSuma is checked. Toggling ChkSuma calls PVKlawisze again.
''' </summary>
Public NotInheritable Class frmSekcjaSprFinPoza
    Inherits frmBaseDbItem

    Protected Overrides Sub PVFillForm()
        Dim lObjSekcjaSprFinPoza As CSekcjaSprFinPoza

        lObjSekcjaSprFinPoza = Item

        Text = lObjSekcjaSprFinPoza.FriendName()

        TxtNazwa.Text = lObjSekcjaSprFinPoza.Nazwa
        TxtSort.Text = lObjSekcjaSprFinPoza.Sort
        TxtTekstWynikDod.Text = lObjSekcjaSprFinPoza.TekstWynikDod
        TxtTekstWynikUj.Text = lObjSekcjaSprFinPoza.TekstWynikUj
        ' Suma holds a CApp.YesNo value, so only Yes ticks the box and any other stored value
        ' shows it unticked.
        ChkSuma.Checked = (lObjSekcjaSprFinPoza.Suma = CApp.YesNo.Yes)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjSekcjaSprFinPoza As CSekcjaSprFinPoza

        lObjSekcjaSprFinPoza = Item

        lObjSekcjaSprFinPoza.Nazwa = TxtNazwa.Text
        lObjSekcjaSprFinPoza.Sort = TxtSort.Text
        lObjSekcjaSprFinPoza.TekstWynikDod = TxtTekstWynikDod.Text
        lObjSekcjaSprFinPoza.TekstWynikUj = TxtTekstWynikUj.Text
        ' The check box is written back as the integer value of Yes or No.
        lObjSekcjaSprFinPoza.Suma = CInt(IIf(ChkSuma.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lFValid As Boolean

        ' Disabling the result-text boxes does not clear them, so PVFillObject still saves
        ' whatever text they hold.
        TxtTekstWynikUj.Enabled = ChkSuma.Checked
        TxtTekstWynikDod.Enabled = ChkSuma.Checked

        lFValid = PVValidateForm().BResult
        BtOk.Enabled = lFValid
        BtSave.Enabled = lFValid
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lFValid As Boolean

        lFValid = True

        If Trim(TxtNazwa.Text) = "" Then lFValid = False
        ' Sort must parse as a number no larger than Integer.MaxValue in magnitude, so "12" passes
        ' while "abc" or "3000000000" fail.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then lFValid = False

        PVValidateForm = New CRet(lFValid)
    End Function

    Private Sub ChkSuma_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkSuma.CheckedChanged
        PVKlawisze()
    End Sub
End Class
