''' <summary>
''' Edits a date-kind setting object through the RbDataOperacjiWPliku and RbDataInna radio buttons
''' and the DtDataInna picker. PVFillForm copies the object into the controls and PVFillObject
''' copies them back. PVKlawisze reruns validation to enable OK and Save, and enables the picker
''' only for the RbDataInna option.
''' </summary>
Public Class FrmWbAutoBankPocztowyZbRodzajDaty

    Protected Overrides Sub PVFillForm()
        Dim ItemX As CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty
        ItemX = Item
        Me.RbDataOperacjiWPliku.Checked = (ItemX.RodzajDaty = CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty.ERodzajDaty.DataOperacjiWPliku)
        Me.RbDataInna.Checked = (ItemX.RodzajDaty = CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty.ERodzajDaty.InnaData)
        ' DataInna is loaded whatever the kind, so the picker keeps a value while disabled.
        Me.DtDataInna.Value = ItemX.DataInna

    End Sub


    Protected Overrides Sub PVFillObject()
        Dim ItemX As CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty
        ItemX = Item

        ' If neither button is checked, RodzajDaty keeps its previous value.
        If (Me.RbDataOperacjiWPliku.Checked) Then
            ItemX.RodzajDaty = CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty.ERodzajDaty.DataOperacjiWPliku
        End If

        If (Me.RbDataInna.Checked) Then
            ItemX.RodzajDaty = CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty.ERodzajDaty.InnaData
        End If

        ' DataInna is stored even when the file option is chosen.
        ItemX.DataInna = Me.DtDataInna.Value
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim BResult As Boolean
        BResult = PVValidateForm().BResult

        Me.DtDataInna.Enabled = Me.RbDataInna.Checked

        Me.BtOk.Enabled = BResult
        Me.BtSave.Enabled = BResult
    End Sub


    Protected Overrides Function PVValidateForm() As CRet

        Dim BResult As Boolean = True
        Dim ItemX As CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty
        ItemX = Item

        ' Fails only when neither option is checked. The date itself is never validated.
        If (Not Me.RbDataOperacjiWPliku.Checked And Not Me.RbDataInna.Checked) Then
            BResult = False
        End If

        Return New CRet(BResult)
    End Function
End Class
