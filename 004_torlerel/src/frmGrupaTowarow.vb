''' <summary>
''' Edits a sort-ordered database item: PVFillForm copies name, sort and description into text
''' boxes, PVValidateForm requires a non-blank name and an in-range numeric sort, PVKlawisze enables
''' OK and Save only when valid, and PVFillObject writes the boxes back.
''' </summary>
Public NotInheritable Class frmGrupaTowarow
    Inherits frmBaseDbItem

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Protected Overrides Sub PVFillForm()
        Dim bObiekt As CBaseDbItemSort
        bObiekt = Item
        Text = bObiekt.FriendName()
        TxtNazwa.Text = bObiekt.Nazwa
        TxtSort.Text = bObiekt.Sort
        TxtOpis.Text = bObiekt.Opis
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim bObiekt As CBaseDbItemSort
        bObiekt = Item
        bObiekt.Nazwa = TxtNazwa.Text
        bObiekt.Sort = CInt(TxtSort.Text)
        bObiekt.Opis = TxtOpis.Text
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim bValid As Boolean
        bValid = PVValidateForm.BResult
        BtOk.Enabled = bValid
        BtSave.Enabled = bValid

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bRes As Boolean = True
        If Trim(TxtNazwa.Text) = "" Then bRes = False
        ' The Abs bound keeps the later CInt within Integer range, so an entry such as 3000000000
        ' invalidates the form.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then bRes = False
        Return New CRet(bRes)
    End Function
End Class
