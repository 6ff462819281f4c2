''' <summary>
''' Edits the CKsefReadAllParams held in Item. PVFillForm loads the context combo and date pickers,
''' PVFillObject copies them back and sets BtOk from PVValidateForm.
''' </summary>
Public NotInheritable Class FrmKsefReadAllParams : Inherits frmBaseItem
    Protected Overrides Sub PVFillForm()
        Dim LParams As CKsefReadAllParams = CType(Item, CKsefReadAllParams)
        CDokumentKsef.FillCboKontekst(CboKontekst, LParams.Kontekst)
        DtDataOd.Value = LParams.DataOd
        DtDataDo.Value = LParams.DataDo
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LParams As CKsefReadAllParams = CType(Item, CKsefReadAllParams)
        ' Each combo entry is a CListItem whose Id is cast to the EKontekst enum.
        LParams.Kontekst = CType(CType(CboKontekst.SelectedItem, CListItem).Id, CDokumentKsef.EKontekst)
        LParams.DataOd = PVMinDate(DtDataOd.Value)
        LParams.DataDo = PVMinDate(DtDataDo.Value)

        ' Validation runs again on every copy-back, so the OK button follows the current range.
        BtOk.Enabled = PVValidateForm().BResult
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim LParams As CKsefReadAllParams = CType(Item, CKsefReadAllParams)

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        If DtDataOd.Value > DtDataDo.Value Then Return New CRet(False)
        ' DateDiff counts day boundaries: 1 Jan to 1 Feb gives 31 and passes, while 1 Jan to 2 Feb
        ' gives 32 and fails.
        If DateDiff(DateInterval.Day, DtDataOd.Value, DtDataDo.Value) > 31 Then Return New CRet(False)
        If IsNothing(CboKontekst) Then Return New CRet(False)
        Return New CRet()
    End Function

End Class
