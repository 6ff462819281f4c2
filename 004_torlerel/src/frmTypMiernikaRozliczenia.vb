''' <summary>
''' Edits one CTypMiernikaRozliczenia whose Parent is a CRozliczenie, letting it keep its own date
''' range inside the parent's range. When the check box is cleared, the item takes the parent's
''' DataOd and DataDo. When it is checked, the two pickers supply the dates. PVFillForm bounds both
''' pickers by the parent's range, and PVKlawisze enables the pickers with the check box and gates
''' OK and Save on PVValidateForm.
''' </summary>
Public NotInheritable Class frmTypMiernikaRozliczenia
    Inherits torlerel.frmBaseItem

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjItem As CTypMiernikaRozliczenia = CType(Item, CTypMiernikaRozliczenia)

        Me.Text = lObjItem.FriendName()

        TxtNazwa.Text = lObjItem.TypMiernika.Nazwa
        ChkInnaDataOdDo.Checked = lObjItem.InnaDataOdDo = CApp.YesNo.Yes

        ' The bounds are set before Value, so the item's stored dates must lie within the parent's
        ' range, or the DateTimePicker rejects the value.
        DtDataOd.MinDate = CType(lObjItem.Parent, CRozliczenie).DataOd
        DtDataOd.MaxDate = CType(lObjItem.Parent, CRozliczenie).DataDo
        DtDataOd.Value = lObjItem.DataOd.Date

        DtDataDo.MinDate = CType(lObjItem.Parent, CRozliczenie).DataOd
        DtDataDo.MaxDate = CType(lObjItem.Parent, CRozliczenie).DataDo
        DtDataDo.Value = lObjItem.DataDo.Date

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjItem As CTypMiernikaRozliczenia = CType(Item, CTypMiernikaRozliczenia)

        If ChkInnaDataOdDo.Checked Then
            lObjItem.InnaDataOdDo = CApp.YesNo.Yes
            lObjItem.DataOd = DtDataOd.Value.Date
            lObjItem.DataDo = DtDataDo.Value.Date
        Else
            lObjItem.InnaDataOdDo = CApp.YesNo.No
            ' With the box cleared, the picker values are ignored and the parent's range is
            ' copied.
            lObjItem.DataOd = CType(lObjItem.Parent, CRozliczenie).DataOd
            lObjItem.DataDo = CType(lObjItem.Parent, CRozliczenie).DataDo
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjItem As CTypMiernikaRozliczenia = CType(Item, CTypMiernikaRozliczenia)

        Dim lBCanSave As Boolean = PVValidateForm().BResult

        DtDataOd.Enabled = ChkInnaDataOdDo.Checked
        DtDataDo.Enabled = ChkInnaDataOdDo.Checked

        Me.BtOk.Enabled = lBCanSave
        Me.BtSave.Enabled = lBCanSave

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBCanSave As Boolean = True

        ' A start later than the end blocks saving only when the box is checked. When it is
        ' unchecked, PVFillObject uses the parent's dates anyway.
        If ChkInnaDataOdDo.Checked And DtDataOd.Value > DtDataDo.Value Then lBCanSave = False

        Return New CRet(lBCanSave)
    End Function

    Protected Overrides Sub PVOnChkBoxChanged(sender As Object, e As EventArgs)
        Dim lObjItem As CTypMiernikaRozliczenia = CType(Item, CTypMiernikaRozliczenia)

        If sender Is ChkInnaDataOdDo Then
            If Not ChkInnaDataOdDo.Checked Then
                ' Clearing the box resets the pickers to the parent's range, so checking it again
                ' starts from that range.
                DtDataOd.Value = CType(lObjItem.Parent, CRozliczenie).DataOd
                DtDataDo.Value = CType(lObjItem.Parent, CRozliczenie).DataDo
            End If
        End If

        ' The base handling runs for every check box, after the reset above.
        MyBase.PVOnChkBoxChanged(sender, e)
    End Sub

End Class
