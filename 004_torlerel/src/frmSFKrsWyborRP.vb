''' <summary>
''' Edits TypRP of the CSFKrsParams held in Item through two radio buttons, one per
''' eMetodaRachunkuPrzeplywow member. PVFillForm reflects the stored value and PVFillObject writes
''' back the checked button. Both CheckedChanged handlers call PVKlawisze, so BtOk follows
''' PVValidateForm.
''' </summary>
Public NotInheritable Class frmSFKrsWyborRP
    Inherits frmBaseItem

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim ksi As SFKrs_1_0.CSFKrsParams = CType(Item, SFKrs_1_0.CSFKrsParams)
        ' If TypRP matches neither member, both buttons stay clear and BtOk stays disabled until
        ' one is picked.
        RbBezposrednia.Checked = (ksi.TypRP = SFKrs_1_0.CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Bezposrednia)
        RbPosrednia.Checked = (ksi.TypRP = SFKrs_1_0.CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Posrednia)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ksi As SFKrs_1_0.CSFKrsParams = CType(Item, SFKrs_1_0.CSFKrsParams)
        If RbBezposrednia.Checked Then
            ksi.TypRP = SFKrs_1_0.CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Bezposrednia
        End If
        ' If neither button is checked, TypRP keeps its earlier value.
        If RbPosrednia.Checked Then
            ksi.TypRP = SFKrs_1_0.CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Posrednia
        End If
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim ok As Boolean = True
        If (RbBezposrednia.Checked = False) And (RbPosrednia.Checked = False) Then
            ok = False
        End If
        Return New CRet(ok)
    End Function

    Protected Overrides Sub PVKlawisze()
        ' The result is recomputed from the buttons on each call, so the form keeps no separate
        ' valid flag.
        BtOk.Enabled = (PVValidateForm().BResult)
    End Sub

    Private Sub RbBezposrednia_CheckedChanged(sender As Object, e As EventArgs) Handles RbBezposrednia.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub RbPosrednia_CheckedChanged(sender As Object, e As EventArgs) Handles RbPosrednia.CheckedChanged
        PVKlawisze()
    End Sub
End Class
