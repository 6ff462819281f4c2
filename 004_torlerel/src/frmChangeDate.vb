Public NotInheritable Class frmChangeDate
    Inherits frmBaseItem

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjDateTime As CDateTime = CType(Item, CDateTime)

        With lObjDateTime
            Me.DtData.Value = .Value
            ' Setting MinDate or MaxDate throws when the bound is outside the picker's range or
            ' crosses the other bound. Such failures are ignored and the picker keeps its previous
            ' limit.
            Try
                Me.DtData.MinDate = .MinValue
            Catch ex As Exception

            End Try
            Try
                Me.DtData.MaxDate = .MaxValue
            Catch ex As Exception

            End Try
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjDateTime As CDateTime = CType(Item, CDateTime)

        lObjDateTime.Value = DtData.Value
    End Sub

    ''' <summary>
    ''' Metoda sprawdza czy formatka jest poprawna i ustawia klawisze
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lBoolResult As Boolean = PVValidateForm.BResult

        BtOk.Enabled = lBoolResult
        BtSave.Enabled = lBoolResult
    End Sub

    ''' <summary>
    ''' Metoda sprawdza czy formatka jest poprwana.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBoolResult As Boolean = True

        Dim lObjDateTime As CDateTime = CType(Item, CDateTime)
        ' Validation uses the item's own limits, not the picker's, so a limit the picker rejected
        ' is still enforced here.
        Dim lObjDtTemp As New CDateTime(DtData.Value, lObjDateTime.MinValue, lObjDateTime.MaxValue)

        If lObjDtTemp.Validate = False Then
            lBoolResult = False
        End If

        Return New CRet(lBoolResult)
    End Function

End Class
