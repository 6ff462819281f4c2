''' <summary>
''' Edit form for a CJpkParams item that maps its CelZlozenia onto two radio buttons and back.
''' PVFillForm checks the button matching V_JPK_CELZLOZENIA_ZLOZENIE or V_JPK_CELZLOZENIA_KOREKTA.
''' PVFillObject writes the constant for whichever button is checked. Validation always succeeds, so
''' PVKlawisze enables OK.
''' </summary>
Public NotInheritable Class frmJpkParams
    Inherits frmBaseItem

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()

        Dim mItem As CJpkParams

        mItem = Item()
        Text = "JPK_VAT"

        ' If CelZlozenia equals neither constant, both buttons are left unchecked.
        RbCelZlozeniaZlozenie.Checked = (mItem.CelZlozenia = CJpkParams.V_JPK_CELZLOZENIA_ZLOZENIE)
        RbCelZlozeniaKorekta.Checked = (mItem.CelZlozenia = CJpkParams.V_JPK_CELZLOZENIA_KOREKTA)

        PVKlawisze()

    End Sub
    Protected Overrides Sub PVFillObject()

        Dim mItem As CJpkParams

        mItem = Item()

        ' Anything other than the first button being checked saves KOREKTA, including the case
        ' where neither button is checked.
        If (RbCelZlozeniaZlozenie.Checked) Then
            mItem.CelZlozenia = CJpkParams.V_JPK_CELZLOZENIA_ZLOZENIE
        Else
            mItem.CelZlozenia = CJpkParams.V_JPK_CELZLOZENIA_KOREKTA
        End If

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
