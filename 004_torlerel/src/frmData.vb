''' <summary>
''' Edits a CDateTime item with one date picker: PVFillForm loads the item's range and value into
''' the picker, PVFillObject writes back the chosen date, and PVKlawisze enables OK and Save from
''' PVValidateForm.
''' </summary>
Public NotInheritable Class frmData
    Inherits frmBaseItem

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim Obj As CDateTime = Item
        DtData.MaxDate = Obj.MaxValue
        DtData.MinDate = Obj.MinValue
        ' Bounds are set before the value, so the picker checks the item's value against the
        ' item's own range.
        DtData.Value = Obj.Value
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim Obj As CDateTime = Item
        ' Date drops the time of day, so the stored value always has a midnight time.
        Obj.Value = DtData.Value.Date
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Ret As Boolean = PVValidateForm().BResult
        BtOk.Enabled = Ret
        BtSave.Enabled = Ret
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True

        Dim Obj As CDateTime = Item

        ' Validation always succeeds, so both buttons stay enabled.
        Return New CRet(Ret)
    End Function

End Class
