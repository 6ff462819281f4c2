''' <summary>
''' Form for editing a user item's name and description: PVFillForm copies the Item's fields into
''' the text boxes, PVFillObject writes them back, and PVKlawisze enables OK and Save only while
''' PVValidateForm passes.
''' </summary>
Public NotInheritable Class frmSFKrsPozycjaUzytkownika

    Protected Overrides Sub PVFillForm()
        Dim lcItem As torlerel.SFKrs_1_0.CSFKrsBasePozycjaUzytkownika = Me.Item

        Me.Text = "Pozycja użytkownika"

        Me.TxtNazwaPozycji.Text = lcItem.NazwaPozycji
        Me.TxtOpis.Text = lcItem.Opis

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lcItem As torlerel.SFKrs_1_0.CSFKrsBasePozycjaUzytkownika = Me.Item

        lcItem.NazwaPozycji = Me.TxtNazwaPozycji.Text
        lcItem.Opis = Me.TxtOpis.Text

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lcResult As torlerel.CRet = Me.PVValidateForm()

        Me.BtOk.Enabled = lcResult.BResult
        Me.BtSave.Enabled = lcResult.BResult
    End Sub

    Protected Overrides Function PVValidateForm() As torlerel.CRet
        Dim lcResult As Boolean = True

        ' Length is counted after trimming, so " a " becomes "a" (length 1) and fails.
        If Len(Trim(Me.TxtNazwaPozycji.Text)) < 2 Then
            lcResult = False
        End If

        ' The description must contain at least one non-space character.
        If Trim(Me.TxtOpis.Text) = "" Then
            lcResult = False
        End If

        Return New torlerel.CRet(lcResult)
    End Function

End Class
