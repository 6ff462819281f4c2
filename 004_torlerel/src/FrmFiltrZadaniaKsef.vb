''' <summary>
''' Edits the date range of the CFiltrZadaniaKsef held in Item. PVFillForm copies the filter's dates
''' into the pickers, PVFillObject writes them back, and PVValidateForm rejects a start later than
''' the end.
''' </summary>
Public NotInheritable Class FrmFiltrZadaniaKsef
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim LFiltr As CFiltrZadaniaKsef = CType(Item, CFiltrZadaniaKsef)
        Text = "Kryteria przeglądania - dziennik komunikacji Ksef"
        ChkData.Checked = LFiltr.Data.Is
        DtDataOd.Value = LFiltr.Data.DataOd.Date
        DtDataDo.Value = LFiltr.Data.DataDo.Date
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LFiltr As CFiltrZadaniaKsef = CType(Item, CFiltrZadaniaKsef)
        ' Only the date parts are stored, passed through PVMinDate and PVMaxDate; ChkData's state
        ' is never copied back.
        LFiltr.Data.DataOd = PVMinDate(DtDataOd.Value.Date)
        LFiltr.Data.DataDo = PVMaxDate(DtDataDo.Value.Date)
    End Sub

    Protected Overrides Sub PVKlawisze()
        ' The checkbox only shows whether the date criterion is on and cannot be changed here.
        ChkData.Enabled = False
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim LOk As Boolean = True
        If DtDataOd.Value > DtDataDo.Value Then Return New CRet(False)
        Return New CRet(LOk)
    End Function
End Class
