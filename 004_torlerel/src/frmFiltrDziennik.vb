''' <summary>
''' Edits the CFiltrDziennik held in Item. PVFillForm fills the two period combos and the document
''' register combo from the database, preselecting the filter's current Ids. PVFillObject copies the
''' selections back as new COkres and CRejestrDokumentow objects, and the checkbox controls both the
''' register combo's Enabled state and whether the register is copied back.
''' </summary>
Public Class frmFiltrDziennik

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim LFiltr As CFiltrDziennik

        LFiltr = Item

        ObjApp.FillAnyCbo(CboOkresOd, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(LFiltr.OkresOdDo.OkresOd.Id), Nothing)
        ObjApp.FillAnyCbo(CboOkresDo, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(LFiltr.OkresOdDo.OkresDo.Id), Nothing)
        ChkRejestrDokumentow.Enabled = True
        ' Setting Checked raises CheckedChanged only when the value actually changes, and that
        ' event calls PVKlawisze to enable or disable the register combo.
        ChkRejestrDokumentow.Checked = LFiltr.RejestrDokumentow.Is
        ObjApp.FillAnyCbo(CboRejestrDokumentow, "SELECT Id, Nazwa FROM tbRejestryDokumentow ORDER BY Nazwa", New CListItem(LFiltr.RejestrDokumentow.Rejestr.Id), Nothing)

        Text = "Kryteria - dziennik"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LFiltr As CFiltrDziennik
        Dim LItem As CListItem

        LFiltr = Item

        LItem = CboOkresOd.SelectedItem
        LFiltr.OkresOdDo.OkresOd = New COkres(LItem.Id)
        LItem = CboOkresDo.SelectedItem
        LFiltr.OkresOdDo.OkresDo = New COkres(LItem.Id)
        LFiltr.RejestrDokumentow.Is = ChkRejestrDokumentow.Checked

        ' If unchecked, the filter keeps its existing Rejestr object, and only the Is flag
        ' changes.
        If ChkRejestrDokumentow.Checked Then
            LItem = CboRejestrDokumentow.SelectedItem
            LFiltr.RejestrDokumentow.Rejestr = New CRejestrDokumentow(LItem.Id)
        End If
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True

        Return New CRet(Ret)
    End Function

    Protected Overrides Sub PVKlawisze()
        CboRejestrDokumentow.Enabled = ChkRejestrDokumentow.Checked
    End Sub

    Private Sub ChkRejestrDokumentow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRejestrDokumentow.CheckedChanged
        PVKlawisze()
    End Sub
End Class
