''' <summary>
''' Edits the name and description of a CBaseDbObjectItem and titles the window with its FriendName.
''' PVFillForm and PVFillObject copy the same fields in opposite directions, and PVKlawisze enables
''' OK and Save only while PVValidateForm passes.
''' </summary>
Public Class frmDbItem
    Inherits frmBaseDbItem

    Public Sub New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub PVFillForm()
        Dim Obj As CBaseDbObjectItem = Item
        Text = Obj.FriendName
        TxtNazwa.Text = Obj.Nazwa
        TxtOpis.Text = Obj.Opis
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim Obj As CBaseDbObjectItem = Item
        Obj.Nazwa = TxtNazwa.Text
        Obj.Opis = TxtOpis.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Ret As Boolean = PVValidateForm().BResult
        BtOk.Enabled = Ret
        BtSave.Enabled = Ret
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True
        ' Trim makes a name of only spaces count as empty, which disables saving.
        If Trim(TxtNazwa.Text) = "" Then Ret = False
        Return New CRet(Ret)
    End Function

End Class
