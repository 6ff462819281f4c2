''' <summary>
''' Edit form that shows a CJpk3VatParams item's CelZlozenia in a combo box and writes the chosen
''' entry back as an eCelZlozenia value. Validation always passes, so the OK button is enabled each
''' time PVKlawisze runs.
''' </summary>
Public NotInheritable Class frmJpk3Params
    Inherits frmBaseItem

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()

        Dim mItem As CJpk3VatParams

        mItem = Item()
        Text = "JPK_VAT (3)"

        ' The combo list is filled by the item itself, with its current CelZlozenia passed in as
        ' the entry to select.
        mItem.FillCboCelZlozenia(cboCelZlozenia, mItem.CelZlozenia)

        PVKlawisze()

    End Sub
    Protected Overrides Sub PVFillObject()

        Dim mItem As CJpk3VatParams

        mItem = Item()
        ' Precondition: an entry must be selected, and each entry is a CListItem whose Id converts
        ' to eCelZlozenia.
        mItem.CelZlozenia = CType(CType(cboCelZlozenia.SelectedItem, CListItem).Id, CJpk3VatParams.eCelZlozenia)

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim mResult As Boolean

        mResult = PVValidateForm.BResult
        BtOk.Enabled = mResult
    End Sub
    Protected Overrides Function PVValidateForm() As CRet

        Dim bRet As Boolean

        bRet = True
        Return New CRet(bRet)
    End Function
End Class
