''' <summary>
''' Edits a CFiltrOkresOdDo period range through two combo boxes. Both are filled with the same
''' tbOkresy rows whose Miesiac is nonzero, ordered by Rok and then Miesiac, and each preselects the
''' object's current period Id. Every selection change re-runs validation, which enables OK and Save
''' only while both combos have a selection. PVFillObject then writes the chosen Ids back as new
''' COkres objects.
''' </summary>
Public Class frmPrintDokRozlOdczOdDo

    Protected Overrides Sub PVFillForm()
        Dim Obj As CFiltrOkresOdDo = CType(Item, CFiltrOkresOdDo)
        '
        ObjApp.FillAnyCbo(Me.CboOkresOd, _
                          "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 " & _
                          "ORDER BY Rok, Miesiac", New CListItem(Obj.OkresOd.Id), Nothing)
        ObjApp.FillAnyCbo(Me.CboOkresDo, _
                          "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 " & _
                          "ORDER BY Rok, Miesiac", New CListItem(Obj.OkresDo.Id), Nothing)

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Obj As CFiltrOkresOdDo = CType(Item, CFiltrOkresOdDo)
        Dim LI As CListItem
        '
        LI = CType(Me.CboOkresOd.SelectedItem, CListItem)
        ' The period is rebuilt from the list item's Id alone, so any other data held by the
        ' previous COkres is not carried over.
        Obj.OkresOd = New COkres(LI.Id)
        '
        LI = CType(Me.CboOkresDo.SelectedItem, CListItem)
        Obj.OkresDo = New COkres(LI.Id)
    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim Res As Boolean
        '
        Res = PVValidateForm().BResult
        Me.BtOk.Enabled = Res
        Me.BtSave.Enabled = Res
    End Sub

    ''' <summary>
    ''' Only checks that both boxes have a selection; a "from" period later than the "to" period
    ''' still passes.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim Res As Boolean = True
        '
        If IsNothing(Me.CboOkresOd.SelectedItem) Then Res = False
        If IsNothing(Me.CboOkresDo.SelectedItem) Then Res = False
        '
        PVValidateForm = New CRet(Res)
    End Function

    Private Sub CboOkresOd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOkresOd.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboOkresDo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOkresDo.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
