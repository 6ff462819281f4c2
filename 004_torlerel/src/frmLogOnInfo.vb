''' <summary>
''' Edit form for a CLogOnInfo item: PVFillForm copies its fields into text boxes, PVFillObject
''' writes them back, and PVKlawisze enables OK and Save only when PVValidateForm finds every
''' required box non-empty.
''' </summary>
Public NotInheritable Class frmLogOnInfo
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()

        Dim dta As CLogOnInfo = Item
        txtComputerName.Text = dta.ComputerName
        txtServerName.Text = dta.ServerName
        txtDatabaseName.Text = dta.DatabaseName
        txtUserName.Text = dta.UserName
        ' The stored password is never shown; this fixed mask fills the box instead.
        txtPassword.Text = "*****************"
    End Sub

    Protected Overrides Sub PVFillObject()

        Dim dta As CLogOnInfo = Item
        dta.ComputerName = txtComputerName.Text
        dta.ServerName = txtServerName.Text
        dta.DatabaseName = txtDatabaseName.Text
        dta.UserName = txtUserName.Text
        ' The password changes only when the box no longer holds the mask, so an untouched box
        ' keeps the existing value.
        If txtPassword.Text <> "*****************" Then dta.Password = txtPassword.Text

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim ok As Boolean = PVValidateForm().BResult

        BtOk.Enabled = ok
        BtSave.Enabled = ok

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim ok As Boolean = True

        If txtComputerName.Text = "" Then ok = False
        If txtDatabaseName.Text = "" Then ok = False
        If txtUserName.Text = "" Then ok = False
        If txtPassword.Text = "" Then ok = False

        Return New CRet(ok)

    End Function

End Class
