''' <summary>
''' Edits the CFiltrDokumentyVat held in Item: PVFillForm loads both period combos and the VAT
''' register combo and preselects the filter's current Ids, and PVFillObject writes the chosen Ids
''' back as new COkres and CRejestrVat objects. The two period combos keep each other consistent at
''' index 0, and the checkbox controls both whether the register combo is enabled and whether the
''' register is copied back.
''' </summary>
Public Class frmFiltrDokumentyVat

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim LFiltr As CFiltrDokumentyVat
        Dim LStr As String
        Dim LItemZero As CListItem

        LFiltr = Item

        ' Passed to both period combos, so Id 0 with this text is an extra choice besides the
        ' tbOkresy rows; the register combo gets Nothing instead.
        LItemZero = New CListItem(0, "Nie przypis.")

        LStr = "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac"
        ObjApp.FillAnyCbo(CboOkresOd, LStr, New CListItem(LFiltr.OkresKsiegowy.OkresOd.Id), LItemZero)
        LStr = "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac"
        ObjApp.FillAnyCbo(CboOkresDo, LStr, New CListItem(LFiltr.OkresKsiegowy.OkresDo.Id), LItemZero)
        ChkRejestrVat.Checked = LFiltr.RejestrVat.Is
        ObjApp.FillAnyCbo(CboRejestrVat, "SELECT Id, Nazwa FROM tbRejestryVat ORDER BY Nazwa", New CListItem(LFiltr.RejestrVat.RejestrVat.Id), Nothing)

        Text = "Kryteria - dokumenty vat"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LFiltr As CFiltrDokumentyVat
        Dim LItem As CListItem

        LFiltr = Item

        LItem = CboOkresOd.SelectedItem
        LFiltr.OkresKsiegowy.OkresOd = New COkres(LItem.Id)
        LItem = CboOkresDo.SelectedItem
        LFiltr.OkresKsiegowy.OkresDo = New COkres(LItem.Id)
        LFiltr.RejestrVat.Is = ChkRejestrVat.Checked

        ' When unchecked, the RejestrVat object already on the filter is left untouched, and only
        ' the Is flag records that it is off.
        If ChkRejestrVat.Checked Then
            LItem = CboRejestrVat.SelectedItem
            LFiltr.RejestrVat.RejestrVat = New CRejestrVat(LItem.Id)
        End If
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True

        Return New CRet(Ret)
    End Function

    Protected Overrides Sub PVKlawisze()
        CboRejestrVat.Enabled = ChkRejestrVat.Checked
    End Sub

    Private Sub ChkRejestrVat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRejestrVat.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub CboOkresOd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOkresOd.SelectedIndexChanged
        ' Index 0 in either combo stays paired with index 0 in the other. For example, choosing
        ' index 3 here while CboOkresDo is at 0 sets CboOkresDo to 3; that assignment fires
        ' CboOkresDo's handler, which sees both values as non-zero and changes nothing, so the two
        ' handlers do not loop.
        If CboOkresOd.Items.Count > 0 And CboOkresDo.Items.Count > 0 Then
            If CboOkresOd.SelectedIndex = 0 And CboOkresDo.SelectedIndex <> 0 Then
                CboOkresDo.SelectedIndex = 0
            ElseIf CboOkresOd.SelectedIndex <> 0 And CboOkresDo.SelectedIndex = 0 Then
                CboOkresDo.SelectedIndex = CboOkresOd.SelectedIndex
            End If
        End If
    End Sub

    Private Sub CboOkresDo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOkresDo.SelectedIndexChanged
        If CboOkresOd.Items.Count > 0 And CboOkresDo.Items.Count > 0 Then
            ' This mirrors the CboOkresOd rule, so the pairing holds whichever combo the user
            ' changes.
            If CboOkresDo.SelectedIndex = 0 And CboOkresOd.SelectedIndex <> 0 Then
                CboOkresOd.SelectedIndex = 0
            ElseIf CboOkresDo.SelectedIndex <> 0 And CboOkresOd.SelectedIndex = 0 Then
                CboOkresOd.SelectedIndex = CboOkresDo.SelectedIndex
            End If
        End If
    End Sub

End Class
