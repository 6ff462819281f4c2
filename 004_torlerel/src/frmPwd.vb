' Edits a single string item through one text box: PVFillForm copies the item into TxtPwd,
' PVFillObject writes the box text back as the new item, and PVKlawisze enables OK and Save only
' while PVValidateForm accepts the text.
Partial Public NotInheritable Class frmPwd
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim itemText As String = CType(Me.Item, String)
        Me.TxtPwd.Text = itemText
        Me.BtClose.Text = "Anuluj"
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim itemText As String = CType(Me.Item, String)
        Me.Item = Me.TxtPwd.Text
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim bValidate As Boolean = PVValidateForm().BResult
        Me.BtOk.Enabled = bValidate
        Me.BtSave.Enabled = bValidate
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BVal As Boolean = True
        Dim itemText As String = CType(Me.Item, String)
        ' Whitespace-only input such as three spaces trims to empty and fails validation, although
        ' PVFillObject stores the untrimmed text.
        If Trim(Me.TxtPwd.Text) = "" Then
            BVal = False
        End If
        Return New CRet(BVal)
    End Function
    Private Sub frmPwd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Validated

    End Sub
    Private Sub frmPwd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Validating

    End Sub

End Class
