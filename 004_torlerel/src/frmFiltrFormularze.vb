''' <summary>
''' Edits the single period of the CFiltrFormularze held in Item. PVFillForm preselects the current
''' Id from tbOkresy, and PVFillObject stores the chosen Id as a new COkres.
''' </summary>
Public Class frmFiltrFormularze

    Protected Overrides Sub PVFillForm()
        Dim LFiltr As CFiltrFormularze

        LFiltr = Item

        ObjApp.FillAnyCbo(CboOkres, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(LFiltr.OkresKsiegowy.Okres.Id), Nothing)

        Text = "Kryteria - formularze podatkowe"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LFiltr As CFiltrFormularze
        Dim LItem As CListItem

        LFiltr = Item

        ' A selection must exist here, because its Id is read without a check.
        LItem = CboOkres.SelectedItem
        LFiltr.OkresKsiegowy.Okres = New COkres(LItem.Id)
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True

        Return New CRet(Ret)
    End Function

    ''' <summary>
    ''' This is empty, so the CboOkres change handler has no visible effect.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
    End Sub

    Private Sub CboOkres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOkres.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
