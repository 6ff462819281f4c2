''' <summary>
''' Asks for the date range of the printout of cash operations from all ledgers. The range goes
''' back to frmRaportyKasowe in the item on OK, and that form builds the report.
''' </summary>
Public NotInheritable Class frmPrintDokKasAllEw

    Protected Overrides Sub PVFillForm()
        Dim lObjFiltr As CFiltrDataOdDo = CType(Item, CFiltrDataOdDo)

        DtDataOd.Value = lObjFiltr.DataOd
        DtDataDo.Value = lObjFiltr.DataDo
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjFiltr As CFiltrDataOdDo = CType(Item, CFiltrDataOdDo)

        lObjFiltr.DataOd = DtDataOd.Value.Date
        lObjFiltr.DataDo = DtDataDo.Value.Date
    End Sub

    Protected Overrides Sub PVKlawisze()
        BtOk.Enabled = PVValidateForm().BResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Return New CRet(DtDataOd.Value.Date <= DtDataDo.Value.Date)
    End Function

End Class
