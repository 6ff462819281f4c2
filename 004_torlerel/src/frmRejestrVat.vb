' Edits a VAT register: the name, description and kind are copied between the object and the form,
' and OK and Save are enabled only while PVValidateForm passes.
Imports torlerel.CRejestrVat

Public NotInheritable Class frmRejestrVat

#Region "Protected functions that should be overridden to do CRUD"

    Protected Overrides Sub PVFillForm()
        Dim fObjT As CRejestrVat = Item
        Text = fObjT.FriendName
        TxtNazwa.Text = fObjT.Nazwa
        TxtOpis.Text = fObjT.Opis
        FillCboRodzaj(CboRodzaj, fObjT.Rodzaj)
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim fObjT As CRejestrVat = Item
        fObjT.Nazwa = TxtNazwa.Text
        fObjT.Opis = TxtOpis.Text
        fObjT.Rodzaj = CType(CType(CboRodzaj.SelectedItem, CListItem).ID, eRodzajVat)
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim fObjT As CRejestrVat = Item
        ' The kind can be chosen only while the object's ID is 0, and any other ID locks the
        ' combo.
        CboRodzaj.Enabled = (fObjT.ID = 0)
        Dim fResult = PVValidateForm()
        BtOk.Enabled = fResult.BResult
        BtSave.Enabled = fResult.BResult
    End Sub

#End Region

    Protected Overrides Function PVValidateForm() As CRet
        Dim fBValid As Boolean = True
        ' The description is not checked, so it may be left empty; a non-blank name and a chosen
        ' kind are required.
        If Trim(TxtNazwa.Text) = "" Then
            fBValid = False
        End If
        If CboRodzaj.SelectedIndex < 0 Then
            fBValid = False
        End If
        Return New CRet(fBValid)
    End Function

End Class
