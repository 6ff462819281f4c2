''' <summary>
''' Dialog that collects an old password and a new one typed twice, enabling OK only while
''' PVValidateForm passes and copying the old value and the first new entry into the COldNewPwd
''' item.
''' </summary>
Public NotInheritable Class frmOldNewPwd
    Inherits frmBaseItem


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjData As COldNewPwd = Me.Item
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjData As COldNewPwd = Me.Item
        lObjData.OldPwd = Me.TxtOldPwd.Text
        lObjData.NewPwd = Me.TxtNewPwd01.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjData As COldNewPwd = Me.Item
        Dim lBlnEnabled As Boolean = Me.PVValidateForm().BResult

        Me.BtOk.Enabled = lBlnEnabled
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBlnRet As Boolean = True
        Dim lObjData As COldNewPwd = Me.Item

        If Trim(Me.TxtOldPwd.Text) = "" Then
            lBlnRet = False
        End If
        ' Emptiness is judged after Trim but the two entries are compared exactly, so a
        ' spaces-only entry fails and differing whitespace counts as a mismatch.
        If Trim(Me.TxtNewPwd01.Text) = "" Or Me.TxtNewPwd01.Text <> Me.TxtNewPwd02.Text Then
            lBlnRet = False
        End If

        PVValidateForm = New CRet(lBlnRet)
    End Function
End Class
