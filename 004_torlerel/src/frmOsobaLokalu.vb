''' <summary>
''' Edits one person linked to a premises: the person type and the share in the premises. The
''' person itself is chosen in frmLokal before this form opens, so it is only shown here.
''' </summary>
Public NotInheritable Class frmOsobaLokalu

    Protected Overrides Sub PVFillForm()
        Dim lOsobaLokalu As COsobaLokalu = CType(Item, COsobaLokalu)

        Me.Text = lOsobaLokalu.FriendName
        LblOsobaNazwa.Text = lOsobaLokalu.Osoba.Nazwa
        ObjApp.FillAnyCbo(CboRodzajOsoby, "SELECT Id, Nazwa FROM tbRodzajeOsobLokali ORDER BY Id", New CListItem(lOsobaLokalu.RodzajOsoby.Id), Nothing)
        TxtUdzialWLokalu.Text = Format(lOsobaLokalu.UdzialWLokalu, "0.0000")
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lOsobaLokalu As COsobaLokalu = CType(Item, COsobaLokalu)

        lOsobaLokalu.RodzajOsoby = New CRodzajOsobyLokalu(CType(CboRodzajOsoby.SelectedItem, CListItem).Id)
        lOsobaLokalu.UdzialWLokalu = PVToDecimal(TxtUdzialWLokalu.Text, 4)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lValid As Boolean = PVValidateForm().BResult

        BtOk.Enabled = lValid
        BtSave.Enabled = lValid
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lResult As Boolean = True

        If IsNothing(CboRodzajOsoby.SelectedItem) Then lResult = False
        If Not PVIsDecimal(TxtUdzialWLokalu.Text) Then lResult = False

        Return New CRet(lResult)
    End Function

End Class
