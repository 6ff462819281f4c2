' Formatka użytkownika ( ułatwa edycję obiektu domenowego )
Public NotInheritable Class frmPozycjaSlownikaKonto
    Inherits frmBaseDbItem

    Public Sub New()
       MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim mItem As CPozycjaSlownika = CType(Me.Item, CPozycjaSlownika)

        ' The caption combines the item's FriendName with its parent's Nazwa in parentheses;
        ' DirectCast throws if Parent is not a CBaseDbObjectItem.
        Me.Text = mItem.FriendName() & "  (" & DirectCast(mItem.Parent, CBaseDbObjectItem).Nazwa & ")"
        TxtNrWSlowniku.Text = mItem.NrWSlowniku
        TxtNazwaSlownika.Text = DirectCast(mItem.Parent, CBaseDbObjectItem).Nazwa
        TxtNazwa.Text = mItem.Nazwa
        ' Only CApp.YesNo.Yes checks the box; any other Akt value leaves it unchecked.
        ChkAktywny.Checked = (mItem.Akt = CApp.YesNo.Yes)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim mItem As CPozycjaSlownika = CType(Me.Item, CPozycjaSlownika)
        ' Only Nazwa and Akt are written back, so the number and dictionary name fields are
        ' display-only.
        mItem.Nazwa = TxtNazwa.Text
        mItem.Akt = IIf(ChkAktywny.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim mResult As Boolean = True

        ' Trim makes a whitespace-only name, such as "   ", count as empty and fail validation.
        If Trim(TxtNazwa.Text) = "" Then
            mResult = False
        End If

        Return New CRet(mResult)
    End Function

    Protected Overrides Sub PVKlawisze()
        Dim mItem As CPozycjaSlownika = CType(Me.Item, CPozycjaSlownika)
        Dim bSuccess As Boolean
        bSuccess = PVValidateForm().BResult

        ' Both buttons follow the validation result, so an empty name disables OK and Save
        ' together.
        BtOk.Enabled = bSuccess
        BtSave.Enabled = bSuccess
    End Sub

End Class
