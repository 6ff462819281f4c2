' A form for editing one position with a name and two amounts, `KwotaRP` and `KwotaRB`.
' `PVFillForm` shows the amounts grouped with spaces to two decimals, and `PVFillObject` parses
' them back with `PVToDecimal`. For optional positions, a name is needed only when some amount is
' nonzero, and the name is cleared when both amounts are zero. `PVKlawisze` makes the name
' editable only for optional positions and enables OK from validation.
Imports System.Windows.Forms
Public NotInheritable Class frmSFKrsPozycjaBRZR
    Inherits frmBaseItem
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Protected Overrides Sub PVFillForm()
        Dim ti As SFKrs_1_0.CSFKrsBasePozycjaBRZR = Me.Item
        Me.TxtNazwa.Text = ti.Nazwa
        Me.TxtKwotaRP.Text = Format(ti.KwotaRP, "### ### ##0.00")
        Me.TxtKwotaRB.Text = Format(ti.KwotaRB, "### ### ##0.00")
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ti As SFKrs_1_0.CSFKrsBasePozycjaBRZR = Me.Item
        ti.Nazwa = Me.TxtNazwa.Text
        ti.KwotaRP = PVToDecimal(Me.TxtKwotaRP.Text, 2)
        ti.KwotaRB = PVToDecimal(Me.TxtKwotaRB.Text, 2)
        If (ti.TypPozycji = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna) Then
            ' An optional position with no amounts is stored with an empty name.
            If ti.KwotaRP = 0 And ti.KwotaRB = 0 Then ti.Nazwa = ""
        End If

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bret As Boolean = True
        Dim ti As SFKrs_1_0.CSFKrsBasePozycjaBRZR = Me.Item
        If (IsNumeric(Me.TxtKwotaRB.Text) = False) Then bret = False
        If (IsNumeric(Me.TxtKwotaRP.Text) = False) Then bret = False
        Select Case ti.TypPozycji
            Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna
                ' `bret = True AndAlso` keeps `PVToDecimal` from running on non-numeric text. For
                ' example, RB "0", RP "12.50" and name "A" give a nonzero amount with a
                ' one-character name, so validation fails.
                If (bret = True AndAlso (PVToDecimal(Me.TxtKwotaRB.Text, 2) <> 0 Or PVToDecimal(Me.TxtKwotaRP.Text, 2) <> 0) And Len(Trim(TxtNazwa.Text)) < 2) Then bret = False
            Case Else
                ' Non-optional positions always need a trimmed name of at least two characters,
                ' even though the name box is disabled for them.
                If (Len(Trim(TxtNazwa.Text)) < 2) Then bret = False
        End Select
        Return New CRet(bret)
    End Function

    Protected Overrides Sub PVKlawisze()
        Dim ti As SFKrs_1_0.CSFKrsBasePozycjaBRZR = Me.Item
        Me.TxtNazwa.Enabled = (ti.TypPozycji = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        BtOk.Enabled = Me.PVValidateForm.BResult
    End Sub

End Class
