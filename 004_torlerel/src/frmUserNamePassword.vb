''' <summary>
''' Edits a CLogOnInfo held in Item through a user name box and a password box. PVFillForm copies
''' the values into the boxes, PVFillObject writes them back, and PVKlawisze enables OK and Save
''' only while PVValidateForm accepts the input.
''' </summary>
Public NotInheritable Class frmUserNamePassword

    Protected Overrides Sub PVFillForm()
        Dim lObjItem As CLogOnInfo

        lObjItem = Item

        TxtNazwa.Text = lObjItem.UserName
        TxtHaslo01.Text = lObjItem.Password
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjItem As CLogOnInfo

        lObjItem = Item

        lObjItem.UserName = TxtNazwa.Text
        lObjItem.Password = TxtHaslo01.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lBResult As Boolean
        Dim lObjItem As CLogOnInfo

        lObjItem = Item

        lBResult = PVValidateForm.BResult

        BtOk.Enabled = lBResult
        BtSave.Enabled = lBResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBResult As Boolean

        lBResult = True

        ' Trim makes a name of spaces count as blank; an empty password still passes.
        If Trim(TxtNazwa.Text) = "" Then
            lBResult = False
        End If

        Return New CRet(lBResult)
    End Function

End Class
