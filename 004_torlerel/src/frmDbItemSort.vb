''' <summary>
''' Edits the name, sort key and description of a CBaseDbItemSort by copying them between the item
''' and text boxes. PVKlawisze enables OK and Save only while PVValidateForm accepts the input.
''' </summary>
Public Class frmDbItemSort
    Inherits frmBaseDbItem
    Public Sub New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub PVFillForm()
        Dim Obj As CBaseDbItemSort = Item
        Text = Obj.FriendName
        TxtNazwa.Text = Obj.Nazwa
        TxtSort.Text = Obj.Sort
        TxtOpis.Text = Obj.Opis
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim Obj As CBaseDbItemSort = Item
        Obj.Nazwa = TxtNazwa.Text
        ' The raw text is assigned here, and PVValidateForm is what keeps it numeric and in range.
        Obj.Sort = TxtSort.Text
        Obj.Opis = TxtOpis.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Ret As Boolean = PVValidateForm().BResult
        BtOk.Enabled = Ret
        BtSave.Enabled = Ret
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True
        If Trim(TxtNazwa.Text) = "" Then Ret = False
        ' OrElse keeps CDbl from running on non-numeric text, where it would throw. The magnitude
        ' check rejects 3000000000 and also -2147483648, whose absolute value is one above
        ' Integer.MaxValue.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then Ret = False
        Return New CRet(Ret)
    End Function

End Class
