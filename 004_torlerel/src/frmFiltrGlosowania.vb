''' <summary>
''' Filter of the votes list: an optional range of the vote date. On OK the list takes the edited
''' CFiltrGlosowania and refills itself.
''' </summary>
Public NotInheritable Class frmFiltrGlosowania

    Protected Overrides Sub PVFillForm()
        Dim lObjFiltr As CFiltrGlosowania = CType(Item, CFiltrGlosowania)

        ChkData.Checked = lObjFiltr.Data.Is
        DtDataOd.Value = lObjFiltr.Data.DataOd
        DtDataDo.Value = lObjFiltr.Data.DataDo

        Me.Text = "Kryteria przeglądania - Głosowania"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjFiltr As CFiltrGlosowania = CType(Item, CFiltrGlosowania)

        lObjFiltr.Data.Is = ChkData.Checked
        If ChkData.Checked Then
            lObjFiltr.Data.DataOd = DtDataOd.Value.Date
            lObjFiltr.Data.DataDo = DtDataDo.Value.Date
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        DtDataOd.Enabled = ChkData.Checked
        DtDataDo.Enabled = ChkData.Checked
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lResult As Boolean = True

        If ChkData.Checked And DtDataOd.Value.Date > DtDataDo.Value.Date Then lResult = False

        Return New CRet(lResult)
    End Function

End Class
