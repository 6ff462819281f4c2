''' <summary>
''' Edits the name of one entry attribute. The group form adds or replaces it in its subgroup on
''' OK, and the group's save writes it.
''' </summary>
Public NotInheritable Class frmCechaZapisu

    Protected Overrides Sub PVFillForm()
        Dim lObjItem As CCechaZapisu = CType(Item, CCechaZapisu)

        Me.Text = lObjItem.FriendName
        TxtNazwa.Text = lObjItem.Nazwa
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjItem As CCechaZapisu = CType(Item, CCechaZapisu)

        lObjItem.Nazwa = TxtNazwa.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lValid As Boolean = PVValidateForm().BResult

        BtOk.Enabled = lValid
        BtSave.Enabled = lValid
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lResult As Boolean = True

        If Trim(TxtNazwa.Text) = "" Then lResult = False

        Return New CRet(lResult)
    End Function

End Class
