''' <summary>
''' Form for editing a CFiltrRaportyKasowe filter. PVFillForm loads the period and cash-register
''' combos and preselects the item's current values. PVValidateForm requires a period, and also a
''' register when ChkKasa is checked. PVFillObject then writes the selections back to the item.
''' PVKlawisze enables the register combo only while ChkKasa is checked.
''' </summary>
Public Class frmFiltrRaportyKasowe
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim itm As CFiltrRaportyKasowe = Item

        ' Lists only rows with a non-zero Miesiac, in Rok then Miesiac order.
        ObjApp.FillAnyCbo(CboOkres, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(itm.OkresKsiegowy.Okres.Id), Nothing)
        ChkKasa.Checked = itm.Kasa.Is
        ' Only registers belonging to the current user are offered.
        ObjApp.FillAnyCbo(CboKasa, "SELECT Id, Nazwa FROM tbKasy WHERE UserId = " & ObjApp.CurrentUser.Id & " ORDER BY Nazwa", New CListItem(itm.Kasa.Kasa.Id), Nothing)

        Me.Text = "Kryteria przeglądania - Raporty kasowe"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim itm As CFiltrRaportyKasowe = Item
        Dim lItem As CListItem

        lItem = CboOkres.SelectedItem
        itm.OkresKsiegowy.Okres = New COkres(lItem.Id)
        itm.Kasa.Is = ChkKasa.Checked

        ' When unchecked, the item's previous Kasa value is kept as it was.
        If ChkKasa.Checked Then
            lItem = CboKasa.SelectedItem
            itm.Kasa.Kasa = New CKasa(lItem.Id)
        End If

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bRetVal As Boolean = True

        ' A cash register is required only when ChkKasa is checked.
        If IsNothing(Me.CboOkres.SelectedItem) Then bRetVal = False
        If ChkKasa.Checked AndAlso IsNothing(Me.CboKasa.SelectedItem) Then bRetVal = False

        Return New CRet(bRetVal)
    End Function

    Protected Overrides Sub PVKlawisze()
        CboKasa.Enabled = ChkKasa.Checked
    End Sub

    ''' <summary>
    ''' Re-runs PVKlawisze so the combo's enabled state follows the checkbox.
    ''' </summary>
    Private Sub ChkKasa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkKasa.CheckedChanged
        PVKlawisze()
    End Sub
End Class
