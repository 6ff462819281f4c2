''' <summary>
''' Edits a CFiltrBo2 filter through a team combo, three radio buttons for the account kind, a
''' checkbox for all dictionary accounts and a dictionary-account combo. PVFillForm loads the filter
''' into the controls and PVFillObject writes it back. PVValidateForm requires an account when the
''' dictionary-account option is chosen, and PVKlawisze keeps the enabled controls consistent after
''' each change. Changing the team refills the account combo.
''' </summary>
Public Class frmFiltrBo2
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim LFrm As CFiltrBo2
        Dim I As Integer

        LFrm = Item

        ' Entries 0 to 8 sit at indices equal to their Id, and the all-teams entry with Id -1 is
        ' last, so the index and the team number coincide.
        CboZespol.Items.Clear()
        For I = 0 To 8
            CboZespol.Items.Add(New CListItem(I, "Konta zespołu " & I))
        Next I
        CboZespol.Items.Add(New CListItem(-1, "Wszystkie zespoły kont"))


        ' Zespol is a string: "3" converts to index 3, which is the entry with Id 3, while an
        ' empty Zespol selects the final all-teams entry. Setting SelectedIndex raises
        ' SelectedIndexChanged when the index changes, so the team handler also runs.
        If (LFrm.Zespol <> "") Then
            CboZespol.SelectedIndex = LFrm.Zespol
        Else
            CboZespol.SelectedIndex = CboZespol.Items.Count - 1
        End If


        RbSynt.Checked = LFrm.RodzajKont = CKonto.eRodzajKonta.Syntetyczne
        RbAll.Checked = LFrm.RodzajKont = CKonto.eRodzajKonta.AnalityczneAll
        RbKontoSlownikowe.Checked = LFrm.RodzajKont = CKonto.eRodzajKonta.Slownikowe
        ' The checkbox is ticked only when the all-dictionaries flag is active and its value is
        ' Yes.
        ChkSlownikoweAll.Checked = LFrm.SlownikiAll.Is And LFrm.SlownikiAll.Value = CApp.YesNo.Yes

        If (CType(CboZespol.SelectedItem, CListItem).Id > -1) Then
            LFrm.Zespol = CType(CboZespol.SelectedItem, CListItem).Id
        Else
            LFrm.Zespol = ""
        End If
        ' With Zespol "3" the query keeps accounts whose number starts with "3" and that have an
        ' IdSlownika, and it preselects the filter's current dictionary account.
        MdlMain.ObjApp.FillAnyCbo(CboKontoSlownikowe, "SELECT Id, NrKonta + ' ' + Nazwa As Nazwa FROM tbKonta WHERE LEFT(NrKonta," & Len(LFrm.Zespol) & ") = '" & LFrm.Zespol & "' AND NOT IdSlownika IS NULL ORDER BY NrKontaValue", New CListItem(LFrm.FiltrKontoSl.Konto.Id), Nothing)
        Me.Text = "Kryteria - BO"

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LFrm As CFiltrBo2
        Dim LLItem As CListItem
        LFrm = Item

        If (CType(CboZespol.SelectedItem, CListItem).Id > -1) Then
            LFrm.Zespol = CType(CboZespol.SelectedItem, CListItem).Id
        Else
            LFrm.Zespol = ""
        End If
        ' Each branch clears the flags of the other options, so only the chosen kind of filter
        ' stays active.
        If RbSynt.Checked Then
            LFrm.RodzajKont = CKonto.eRodzajKonta.Syntetyczne
            LFrm.FiltrKontoSl.Is = False
            LFrm.SlownikiAll.Is = False
        ElseIf RbAll.Checked Then
            LFrm.RodzajKont = CKonto.eRodzajKonta.AnalityczneAll
            LFrm.FiltrKontoSl.Is = False
            LFrm.SlownikiAll.Is = ChkSlownikoweAll.Checked
            LFrm.SlownikiAll.Value = IIf(ChkSlownikoweAll.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        ElseIf RbKontoSlownikowe.Checked Then
            LFrm.SlownikiAll.Is = False
            LFrm.RodzajKont = CKonto.eRodzajKonta.Slownikowe
            ' PVValidateForm rejects a negative index when this option is checked.
            LLItem = CboKontoSlownikowe.SelectedItem
            LFrm.FiltrKontoSl.Konto = New CKonto(LLItem.Id, 0)
            LFrm.FiltrKontoSl.Is = True
        End If
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Rv As Boolean
        Dim LFrm As CFiltrBo2
        Rv = True
        LFrm = Item
        If (RbKontoSlownikowe.Checked) Then
            If (CboKontoSlownikowe.SelectedIndex < 0) Then
                Rv = False
            End If
        End If
        Return New CRet(Rv)
    End Function

    Protected Overrides Sub PVKlawisze()
        ' The dictionary-account option can be used only if the team has such accounts, and its
        ' combo only while that option is checked.
        RbKontoSlownikowe.Enabled = (CboKontoSlownikowe.Items.Count > 0)
        CboKontoSlownikowe.Enabled = RbKontoSlownikowe.Enabled And RbKontoSlownikowe.Checked
        ChkSlownikoweAll.Enabled = RbAll.Checked
    End Sub
    Private Sub RbAll_CheckedChanged(sender As Object, e As EventArgs) Handles RbAll.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub RbKontoSlownikowe_Click(sender As Object, e As EventArgs) Handles RbKontoSlownikowe.Click
        PVKlawisze()
    End Sub

    Private Sub RbSynt_Click(sender As Object, e As EventArgs) Handles RbSynt.Click
        PVKlawisze()
    End Sub

    Private Sub ChkKontoSlownikowe_Click(sender As Object, e As EventArgs)
        PVKlawisze()
    End Sub

    Private Sub ChkSlownikoweAll_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSlownikoweAll.CheckedChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Keeps Zespol and the account list in step with the chosen team, then updates which controls
    ''' are enabled, since the list may now be empty.
    ''' </summary>
    Private Sub CboZespol_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboZespol.SelectedIndexChanged
        Dim LFrm As CFiltrBo2
        LFrm = Item
        If (CType(CboZespol.SelectedItem, CListItem).Id > -1) Then
            LFrm.Zespol = CType(CboZespol.SelectedItem, CListItem).Id
        Else
            LFrm.Zespol = ""
        End If
        MdlMain.ObjApp.FillAnyCbo(CboKontoSlownikowe, "SELECT Id, NrKonta + ' ' + Nazwa As Nazwa FROM tbKonta WHERE LEFT(NrKonta," & Len(LFrm.Zespol) & ") = '" & LFrm.Zespol & "' AND NOT IdSlownika IS NULL ORDER BY NrKontaValue", New CListItem(LFrm.FiltrKontoSl.Konto.Id), Nothing)
        PVKlawisze()
    End Sub
End Class
