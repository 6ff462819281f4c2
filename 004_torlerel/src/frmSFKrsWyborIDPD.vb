''' <summary>
''' Edits the WariantIDPD setting of the CSFKrsParams held in Item through two radio buttons.
''' PVFillForm maps the stored enum onto the buttons and PVFillObject writes the checked one back.
''' Each CheckedChanged handler calls PVKlawisze, which enables BtOk only while PVValidateForm finds
''' a choice.
''' </summary>
Public NotInheritable Class frmSFKrsWyborIDPD
    Inherits frmBaseItem

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim ksi As SFKrs_1_0.CSFKrsParams = CType(Item, SFKrs_1_0.CSFKrsParams)
        ' Each button is set by its own comparison, so a stored value matching neither member
        ' leaves both unchecked. Validation then fails and BtOk stays disabled until the user
        ' picks one.
        RbProsty.Checked = (ksi.WariantIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eWariantIDPD.Prosty)
        RbRozszerzony.Checked = (ksi.WariantIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eWariantIDPD.Rozszerzony)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ksi As SFKrs_1_0.CSFKrsParams = CType(Item, SFKrs_1_0.CSFKrsParams)
        ' If neither button is checked, WariantIDPD keeps its previous value.
        If RbProsty.Checked Then
            ksi.WariantIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eWariantIDPD.Prosty
        End If
        If RbRozszerzony.Checked Then
            ksi.WariantIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eWariantIDPD.Rozszerzony
        End If
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim ok As Boolean = True
        If (RbProsty.Checked = False) And (RbRozszerzony.Checked = False) Then
            ok = False
        End If
        Return New CRet(ok)
    End Function

    Protected Overrides Sub PVKlawisze()
        BtOk.Enabled = (PVValidateForm().BResult)
        ' The label is tied to the extended option and is refreshed along with BtOk on every
        ' change.
        LblRozszerzony.Visible = RbRozszerzony.Checked
    End Sub

    Private Sub RbProsty_CheckedChanged(sender As Object, e As EventArgs) Handles RbProsty.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub RbRozszerzony_CheckedChanged(sender As Object, e As EventArgs) Handles RbRozszerzony.CheckedChanged
        PVKlawisze()
    End Sub
End Class
