' Edits a filter for transfer-order batches, made of a date range and a bank, each switched on by
' its own checkbox. The filter object is copied into the controls on load and copied back on save,
' with control enabling kept in step with the two checkboxes.
Partial Public NotInheritable Class frmFiltrPaczkiPolecenPrzelewu
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        With DirectCast(Item, CFiltrPaczkiPolecenPrzelewu)
            ChkData.Checked = .Data.Is
            DtDataOd.Value = .Data.DataOd
            DtDataDo.Value = .Data.DataDo
            ChkBank.Checked = .Bank.Is
            ' Lists banks from tbBanki sorted by name and preselects the entry whose Id matches
            ' the filter's current bank.
            ObjApp.FillAnyCbo(CboBank, "SELECT Id, Nazwa FROM tbBanki ORDER BY Nazwa", New CListItem(.Bank.Item.Id), Nothing)
        End With
        Text = "Kryteria przeglądania - paczki poleceń przelewu"
    End Sub

    Protected Overrides Sub PVFillObject()
        With DirectCast(Item, CFiltrPaczkiPolecenPrzelewu)
            .Data.Is = ChkData.Checked
            ' When the date criterion is off, the previously stored dates are left unchanged in
            ' the object.
            If ChkData.Checked Then
                .Data.DataOd = DtDataOd.Value
                .Data.DataDo = DtDataDo.Value
            End If
            .Bank.Is = ChkBank.Checked
            If ChkBank.Checked Then
                Dim ob As CListItem = CboBank.SelectedItem
                .Bank.Item = New CBank(ob.Id)

            End If
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim ret As Boolean = True
        ' Fails only when bank filtering is on with nothing chosen; the dates are not checked
        ' here.
        If ChkBank.Checked And IsNothing(CboBank.SelectedItem) Then ret = False

        Return New CRet(ret)
    End Function

    Protected Overrides Sub PVKlawisze()
        ' Both checkbox handlers call this, so each input is editable only while its criterion is
        ' active.
        CboBank.Enabled = ChkBank.Checked

        DtDataOd.Enabled = ChkData.Checked
        DtDataDo.Enabled = ChkData.Checked

    End Sub

    Private Sub ChkBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBank.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkData.CheckedChanged
        PVKlawisze()
    End Sub
End Class
