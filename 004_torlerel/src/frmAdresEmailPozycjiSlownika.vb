''' <summary>
''' Edits one e-mail address entry by copying its email, name and consent values from the bound Item
''' into the form's controls and back into the same object. Both directions cast Item to
''' CAdresEmailPozycjiSlownika, so any other type fails the cast. OK and Save are enabled only when
''' validation passes.
''' </summary>
Public NotInheritable Class frmAdresEmailPozycjiSlownika

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Protected Overrides Sub PVFillForm()
        Dim lAdrMaila As CAdresEmailPozycjiSlownika
        lAdrMaila = DirectCast(Item, CAdresEmailPozycjiSlownika)

        Text = lAdrMaila.FriendName

        TxtEmail.Text = lAdrMaila.Email
        TxtNazwa.Text = lAdrMaila.Nazwa
        ' Any Zgoda value other than Yes shows unchecked, and saving then stores No.
        ChkZgoda.Checked = (lAdrMaila.Zgoda = CApp.YesNo.Yes)
    End Sub


    Protected Overrides Sub PVFillObject()
        Dim lAdrMaila As CAdresEmailPozycjiSlownika
        lAdrMaila = DirectCast(Item, CAdresEmailPozycjiSlownika)

        lAdrMaila.Email = TxtEmail.Text
        lAdrMaila.Nazwa = TxtNazwa.Text
        If (ChkZgoda.Checked) Then
            lAdrMaila.Zgoda = CApp.YesNo.Yes
        Else
            lAdrMaila.Zgoda = CApp.YesNo.No
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lValid As Boolean = PVValidateForm().BResult

        BtOk.Enabled = lValid
        BtSave.Enabled = lValid
    End Sub


    Protected Overrides Function PVValidateForm() As CRet
        Dim lResult As Boolean = True


        ' Trim makes a whitespace-only entry, such as "  ", count as empty and fail validation.
        If (Trim(TxtEmail.Text) = "") Then
            lResult = False
        End If
        If (Trim(TxtNazwa.Text) = "") Then
            lResult = False
        End If

        Return New CRet(lResult)
    End Function


End Class
