''' <summary>
''' Edits a CRozrachunkiNotyAutoParams item, showing its date and formatted amount. The amount is
''' required to be numeric only while ChkKwota is checked, and is stored as zero otherwise.
''' </summary>
Public NotInheritable Class frmRozrachunkiNotyAuto

    Protected Overrides Sub PVFillForm()
        Dim it As CRozrachunkiNotyAutoParams = Item
        lblData.Text = Format(it.Data, "yyyy-MM-dd") & "?"
        TxtKwota.Text = Format(it.Kwota, "### ### ##0.00")
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim it As CRozrachunkiNotyAutoParams = Item
        If ChkKwota.Checked Then
            it.Kwota = PVToDecimal(TxtKwota.Text, 2)
        Else
            ' An unchecked box discards any text typed in TxtKwota.
            it.Kwota = 0
        End If
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim rRet As Boolean = True

        If ChkKwota.Checked Then
            If Not IsNumeric(TxtKwota.Text) Then
                rRet = False
            End If
        End If

        Return New CRet(rRet)
    End Function

    Protected Overrides Sub PVKlawisze()
        ' The amount box is editable only while the checkbox is ticked.
        TxtKwota.Enabled = ChkKwota.Checked
    End Sub

    Private Sub ChkKwota_CheckedChanged(sender As Object, e As EventArgs) Handles ChkKwota.CheckedChanged
        PVKlawisze()
    End Sub
End Class
