''' <summary>
''' Edits two yes/no print options for voting cards. Each checkbox is mapped to a CApp.YesNo field
''' on the CPrintGlosowania item, in both directions.
''' </summary>
Public NotInheritable Class FrmPrintGlosowaniaKartyZb
    Protected Overrides Sub PVFillForm()
        Dim LCImel = CType(Item, CPrintGlosowania)
        Me.ChkTresc.Checked = LCImel.TrescUchwaly = CApp.YesNo.Yes
        Me.ChkTylkoOdbiorcyWydrukow.Checked = LCImel.TylkoOdbiorcyWydrukow = CApp.YesNo.Yes

    End Sub
    Protected Overrides Sub PVFillObject()
        Dim LCImel = CType(Item, CPrintGlosowania)
        ' IIf returns Object, so the chosen YesNo value is converted back to the field's type when
        ' assigned.
        LCImel.TrescUchwaly = IIf(Me.ChkTresc.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
        LCImel.TylkoOdbiorcyWydrukow = IIf(Me.ChkTylkoOdbiorcyWydrukow.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim LResult = Me.PVValidateForm.BResult
        Me.BtOk.Enabled = LResult
        Me.BtSave.Enabled = LResult
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        ' Validation always succeeds, so PVKlawisze keeps both OK and Save enabled.
        Dim LResult As Boolean = True
        Return New CRet(LResult)
    End Function

End Class
