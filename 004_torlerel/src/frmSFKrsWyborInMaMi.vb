''' <summary>
''' Edits TypSprawozdania of the CSFKrsParams held in Item through three radio buttons, one per
''' eTypSprawozdania member used. PVFillForm checks the button matching the stored value and
''' PVFillObject copies the checked one back. All three CheckedChanged handlers call PVKlawisze, so
''' BtOk is enabled only while PVValidateForm finds a selection.
''' </summary>
Public NotInheritable Class frmSFKrsWyborInMaMi
    Inherits frmBaseItem

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        ' CType throws InvalidCastException when Item holds another type, so this form works only
        ' with a CSFKrsParams.
        Dim ksi As SFKrs_1_0.CSFKrsParams = CType(Item, SFKrs_1_0.CSFKrsParams)
        ' Each button gets its own comparison, so a stored value outside these three members
        ' leaves all of them unchecked.
        RbInna.Checked = (ksi.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna)
        RbMala.Checked = (ksi.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala)
        RbMikro.Checked = (ksi.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ksi As SFKrs_1_0.CSFKrsParams = CType(Item, SFKrs_1_0.CSFKrsParams)
        ' The checks are independent Ifs, so with no button checked TypSprawozdania is left
        ' unchanged.
        If RbInna.Checked Then
            ksi.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
        End If
        If RbMala.Checked Then
            ksi.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
        End If
        If RbMikro.Checked Then
            ksi.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
        End If
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim ok As Boolean = True


        ' The form is invalid only when nothing is selected. For example, RbMala checked alone
        ' gives ok = True.
        If RbInna.Checked = False And RbMala.Checked = False And RbMikro.Checked = False Then
            ok = False
        End If

        Return New CRet(ok)
    End Function

    Protected Overrides Sub PVKlawisze()
        BtOk.Enabled = (PVValidateForm().BResult)
    End Sub

    Private Sub RbInna_CheckedChanged(sender As Object, e As EventArgs) Handles RbInna.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub RbMala_CheckedChanged(sender As Object, e As EventArgs) Handles RbMala.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub RbMikro_CheckedChanged(sender As Object, e As EventArgs) Handles RbMikro.CheckedChanged
        PVKlawisze()
    End Sub
End Class
