''' <summary>
''' Edits a filter for turnover and balances of entry features: a period, a feature group, an
''' optional subgroup and two yes/no flags. PVFillForm fills the combos from database tables and
''' preselects the ids stored in the filter, and changing the group reloads the subgroup list for
''' that group's id. PVFillObject writes the selections back and drops the subgroup when it is
''' switched off or not chosen. Each control change goes through PVKlawisze, which reruns
''' PVValidateForm to decide whether OK is enabled.
''' </summary>
Public NotInheritable Class frmFiltrObrotyCechZapisow
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim oCakt As CFiltrObrotyCechZapisow
        oCakt = Me.Item

        ' Only monthly periods are listed, because Miesiac 0 rows are excluded; ordering by Rok,
        ' then Miesiac, keeps them in calendar order.
        MdlMain.ObjApp.FillAnyCbo(Me.CboOkres, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(oCakt.Okres.Id))
        ' A stored group id is passed so the combo can preselect it; with no stored group the list
        ' is filled with nothing preselected.
        If Not IsNothing(oCakt.FiltrGrupaCechy.Item) Then
            MdlMain.ObjApp.FillAnyCbo(Me.CboGrupa, "SELECT Id, Nazwa As Nazwa FROM tbGrupyCechZapisow ORDER BY Nazwa", New CListItem(oCakt.FiltrGrupaCechy.Item.Id))
        Else
            MdlMain.ObjApp.FillAnyCbo(Me.CboGrupa, "SELECT Id, Nazwa As Nazwa FROM tbGrupyCechZapisow ORDER BY Nazwa")
        End If
        Me.ChkPodgrupa.Checked = oCakt.FiltrPodgrupaCechy.Is
        ' The subgroup list depends on the selected group's id, so it is only loaded when there is
        ' both a stored group and a selected group.
        If Not IsNothing(oCakt.FiltrGrupaCechy.Item) And Not IsNothing(Me.CboGrupa.SelectedItem) Then
            If Not IsNothing(oCakt.FiltrPodgrupaCechy.Item) Then
                MdlMain.ObjApp.FillAnyCbo(Me.CboPodgrupa, "SELECT Id, Nazwa As Nazwa FROM tbPodgrupyCechZapisow WHERE IdGrupy = " & CType(Me.CboGrupa.SelectedItem, CListItem).Id & " ORDER BY Nazwa", New CListItem(oCakt.FiltrPodgrupaCechy.Item.Id))
            Else
                MdlMain.ObjApp.FillAnyCbo(Me.CboPodgrupa, "SELECT Id, Nazwa As Nazwa FROM tbPodgrupyCechZapisow WHERE IdGrupy = " & CType(Me.CboGrupa.SelectedItem, CListItem).Id & " ORDER BY Nazwa")
            End If
        End If
        Me.ChkZapisy.Checked = oCakt.Zapisy = CApp.YesNo.Yes
        Me.ChkSalda.Checked = oCakt.Salda = CApp.YesNo.Yes
        Me.Text = "Kryteria - obroty i salda cech zapisów"

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim oCakt As CFiltrObrotyCechZapisow

        oCakt = Me.Item
        Dim OCboOkres As CListItem = CType(Me.CboOkres.SelectedItem, CListItem)
        oCakt.Okres = New COkres(OCboOkres.Id)

        ' The group is always stored, with no null check here; PVValidateForm marks the form
        ' invalid while no group is selected.
        oCakt.FiltrGrupaCechy.Item = New CCechaZapisu.CGrupaCechyZapisu(CType(Me.CboGrupa.SelectedItem, CListItem).Id)
        ' The flag is stored as true only when a subgroup is actually picked, so a checked box
        ' with an empty selection is saved as no subgroup filter.
        If Me.ChkPodgrupa.Checked And Not IsNothing(Me.CboPodgrupa.SelectedItem) Then
            oCakt.FiltrPodgrupaCechy.Is = True
            oCakt.FiltrPodgrupaCechy.Item = New CCechaZapisu.CPodgrupaCechyZapisu(CType(Me.CboPodgrupa.SelectedItem, CListItem).Id)
        Else
            oCakt.FiltrPodgrupaCechy.Is = False
            oCakt.FiltrPodgrupaCechy.Item = Nothing
        End If

        If Me.ChkZapisy.Checked Then
            oCakt.Zapisy = CApp.YesNo.Yes
        Else
            oCakt.Zapisy = CApp.YesNo.No
        End If
        If Me.ChkSalda.Checked Then
            oCakt.Salda = CApp.YesNo.Yes
        Else
            oCakt.Salda = CApp.YesNo.No
        End If
    End Sub


    ''' <summary>
    ''' Requires a period and a group; a subgroup is required only while its checkbox is ticked, so
    ''' ticked with none picked gives False.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim bret As Boolean = True
        Dim oCakt As CFiltrObrotyCechZapisow
        oCakt = Me.Item

        If IsNothing(Me.CboOkres.SelectedItem) Then bret = False

        If IsNothing(Me.CboGrupa.SelectedItem) Then bret = False

        If Me.ChkPodgrupa.Checked And IsNothing(Me.CboPodgrupa.SelectedItem) Then bret = False

        Return New CRet(bret)
    End Function

    ''' <summary>
    ''' The subgroup combo is usable only while its checkbox is ticked, and OK follows the
    ''' validation result on every call.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Me.CboPodgrupa.Enabled = Me.ChkPodgrupa.Checked

        Me.BtOk.Enabled = Me.PVValidateForm.BResult
    End Sub

    Private Sub ChkPodgrupa_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkPodgrupa.CheckedChanged
        Me.PVKlawisze()
    End Sub

    Private Sub CboPodgrupa_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CboPodgrupa.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub


    Private Sub ChkZapisy_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkZapisy.CheckedChanged
        Me.PVKlawisze()
    End Sub

    Private Sub ChkSalda_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkSalda.CheckedChanged
        Me.PVKlawisze()
    End Sub

    Private Sub CboGrupa_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CboGrupa.SelectedIndexChanged
        Dim oCakt As CFiltrObrotyCechZapisow
        oCakt = Me.Item

        ' When no group is selected the subgroup list is emptied, so it never shows subgroups of
        ' an earlier group.
        If Not IsNothing(Me.CboGrupa.SelectedItem) Then
            MdlMain.ObjApp.FillAnyCbo(Me.CboPodgrupa, "SELECT Id, Nazwa As Nazwa FROM tbPodgrupyCechZapisow WHERE IdGrupy = " & CType(Me.CboGrupa.SelectedItem, CListItem).Id & " ORDER BY Nazwa")
        Else
            Me.CboPodgrupa.Items.Clear()
        End If

        Me.PVKlawisze()
    End Sub
End Class
