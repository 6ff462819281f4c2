Option Strict On
Option Explicit On 

Partial Public NotInheritable Class frmStopaOdsetek

    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Procedura wprowadza dane ze struktury do formularza
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub PVFillForm()
        With CType(Item, CStopaOdsetek)
            DtDataOd.Value = .DataOd
            DtDataDo.Value = .DataDo
            TxtStopa.Text = Format(.Stopa, "0.0000")
        End With
    End Sub
    ''' <summary>
    ''' Procedura wprowadza dane z kontrolek do struktury
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub PVFillObject()
        With CType(Item, CStopaOdsetek)
            .DataOd = DtDataOd.Value
            .DataDo = DtDataDo.Value
            .Stopa = PVToDecimal(TxtStopa.Text, 4)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lBRet As Boolean

        ' Both buttons follow the same validation result, so neither can save an invalid range or
        ' rate.
        lBRet = PVValidateForm().BResult
        BtOk.Enabled = lBRet
        BtSave.Enabled = lBRet
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBRet As Boolean

        lBRet = True
        ' Only the date parts are compared, so an end date equal to the start date passes even
        ' when the pickers hold different times.
        If DtDataDo.Value.Date < DtDataOd.Value.Date Then lBRet = False
        If Not PVIsDecimal(TxtStopa.Text) Then lBRet = False

        PVValidateForm = New CRet(lBRet)
    End Function

End Class
