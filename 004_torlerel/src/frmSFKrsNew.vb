''' <summary>
''' A form where the user picks one of three statement types and one of two currency units, each
''' with radio buttons, and writes the choice into the `CSFKrsParams` item. Load attaches the same
''' handler to all five buttons, so any change re-runs `PVKlawisze`, which enables OK only while
''' `PVValidateForm` passes. `PVFillObject` then copies the checked buttons into `TypSprawozdania`
''' and `Waluta`.
''' </summary>
Public NotInheritable Class frmSFKrsNew
    Inherits frmBaseItem

    Private Sub frmSFKrsNew_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each button in both groups shares `Rb_CheckedChanged`, so ticking or unticking any of
        ' them refreshes the OK button.
        AddHandler RbJednostkaInna.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbJednostkaMala.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbJednostkaMikro.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbWTysiacach.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbWZlotych.CheckedChanged, AddressOf Rb_CheckedChanged
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim ti As SFKrs_1_0.CSFKrsParams = Me.Item
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ti As SFKrs_1_0.CSFKrsParams = Me.Item
        ' The `If` lines run in order, so if more than one button were checked the last one wins;
        ' if none is checked, the property keeps its earlier value.
        If (RbJednostkaInna.Checked) Then ti.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
        If (RbJednostkaMala.Checked) Then ti.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
        If (RbJednostkaMikro.Checked) Then ti.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
        If (RbWZlotych.Checked) Then ti.Waluta = SFKrs_1_0.CSFKrsSprawozdanie.eWaluta.Zlote
        If (RbWTysiacach.Checked) Then ti.Waluta = SFKrs_1_0.CSFKrsSprawozdanie.eWaluta.Tysiace
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim bret As Boolean = True
        Dim ti As SFKrs_1_0.CSFKrsParams = Me.Item
        ' `And` here evaluates every operand; the form is invalid when no statement type is
        ' chosen, and likewise below when no currency unit is chosen.
        If (RbJednostkaInna.Checked = False And RbJednostkaMala.Checked = False And RbJednostkaMikro.Checked = False) Then bret = False
        If (RbWZlotych.Checked = False And RbWTysiacach.Checked = False) Then bret = False
        Return New CRet(bret)
    End Function

    Protected Overrides Sub PVKlawisze()
        Dim ti As SFKrs_1_0.CSFKrsParams = Me.Item
        BtOk.Enabled = Me.PVValidateForm.BResult
    End Sub
    Private Sub Rb_CheckedChanged(sender As System.Object, e As System.EventArgs)
        Me.PVKlawisze()
    End Sub
End Class
