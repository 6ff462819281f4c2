''' <summary>
''' Edits a CPrintMagRuchTow held in the base form's Item. PVFillForm copies its dates, Magazyn,
''' RodzajDokumentu, Towar and Kontrahent into controls, and PVFillObject copies them back. Towar
''' and Kontrahent have no editable control here: separate picker forms raise PVFormEvent, and its
''' handlers write the chosen entry straight into the item. Every checkbox change and picker event
''' calls PVKlawisze, which enables the matching inputs and gates BtOk and BtSave on PVValidateForm.
''' Picker references are cleared when a picker or this form closes.
''' </summary>
Public Class frmPrintMagRuchTow
    Inherits torlerel.frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim oP As CPrintMagRuchTow = Item

        ' Towar is not optional: PVValidateForm rejects a missing Towar whatever this box shows,
        ' so the box is locked on.
        ChkTowar.Checked = True
        ChkTowar.Enabled = False
        DtDataOd.Value = oP.DataOd
        DtDataDo.Value = oP.DataDo
        If Not IsNothing(oP.Magazyn) Then
            ' Passing the current Magazyn as a CListItem lets FillAnyCbo preselect it; the query
            ' lists only rows whose IdTypu equals CMagazyn.eTyp.Lokalny.
            Call ObjApp.FillAnyCbo(CboMagazyn, "SELECT Id, Nazwa FROM tbMagazyny WHERE IdTypu = " & CMagazyn.eTyp.Lokalny & "  ORDER BY Sort, Nazwa", New CListItem(oP.Magazyn.Id, oP.Magazyn.Nazwa), Nothing)
        Else
            Call ObjApp.FillAnyCbo(CboMagazyn, "SELECT Id, Nazwa FROM tbMagazyny WHERE IdTypu = " & CMagazyn.eTyp.Lokalny & "  ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If
        If Not IsNothing(oP.RodzajDokumentu) Then
            Call ObjApp.FillAnyCbo(CboRodzajDokumentu, "SELECT Id, Nazwa FROM tbRodzajeDokumentowMagazynowych ORDER BY Sort, Nazwa", New CListItem(oP.RodzajDokumentu.Id, oP.RodzajDokumentu.Nazwa), Nothing)
        Else
            Call ObjApp.FillAnyCbo(CboRodzajDokumentu, "SELECT Id, Nazwa FROM tbRodzajeDokumentowMagazynowych ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        ' Each filter box is checked only when the item already holds that reference, so reopening
        ' a saved item restores which filters were active.
        ChkMagazyn.Checked = Not IsNothing(oP.Magazyn)
        ChkDodzajDokumentu.Checked = Not IsNothing(oP.RodzajDokumentu)
        ChkKontrahent.Checked = Not IsNothing(oP.Kontrahent)
        If Not IsNothing(oP.Towar) Then
            TxtTowar.Text = oP.Towar.Nazwa
        End If
        If Not IsNothing(oP.Towar) Then
            TxtTowar.Text = oP.Towar.Nazwa
        End If
        If Not IsNothing(oP.Kontrahent) Then
            TxtKontrahent.Text = oP.Kontrahent.Nazwa
        End If
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim oP As CPrintMagRuchTow = Item

        oP.DataOd = DtDataOd.Value
        oP.DataDo = DtDataDo.Value
        ' Only the selected Id is kept, in a new CMagazyn; an unchecked box or an empty selection
        ' stores Nothing, so the filter is dropped.
        If ChkMagazyn.Checked And Not IsNothing(CboMagazyn.SelectedItem) Then oP.Magazyn = New CMagazyn(CType(CboMagazyn.SelectedItem, CListItem).Id) Else oP.Magazyn = Nothing
        If ChkDodzajDokumentu.Checked And Not IsNothing(CboRodzajDokumentu.SelectedItem) Then oP.RodzajDokumentu = New CRodzajDokumentuMagazynowego(CType(CboRodzajDokumentu.SelectedItem, CListItem).Id) Else oP.RodzajDokumentu = Nothing
        ' Kontrahent is set only by fKontrahenci_PVFormEvent, so here the checkbox can only clear
        ' it, never assign it.
        If Not ChkKontrahent.Checked Then oP.Kontrahent = Nothing
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim b As Boolean
        Dim oP As CPrintMagRuchTow = Item

        CboMagazyn.Enabled = ChkMagazyn.Checked
        CboRodzajDokumentu.Enabled = ChkDodzajDokumentu.Checked
        BtKontrahent.Enabled = ChkKontrahent.Checked
        ' BtOk and BtSave follow validation, so they are re-evaluated on every call.
        b = PVValidateForm().BResult
        BtOk.Enabled = b
        BtSave.Enabled = b
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim b As Boolean = True
        Dim oP As CPrintMagRuchTow = Item

        ' Each checked filter needs a value; for example, ChkKontrahent checked with no Kontrahent
        ' picked gives b = False and disables both buttons.
        If IsNothing(oP.Towar) Then b = False
        If ChkMagazyn.Checked And IsNothing(CboMagazyn.SelectedItem) Then b = False
        If ChkDodzajDokumentu.Checked And IsNothing(CboRodzajDokumentu.SelectedItem) Then b = False
        If ChkKontrahent.Checked And IsNothing(oP.Kontrahent) Then b = False

        Return New CRet(b)
    End Function

    Private Sub ChkDodzajDokumentu_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDodzajDokumentu.CheckedChanged
        Call PVKlawisze()
    End Sub

    Private Sub ChkMagazyn_CheckedChanged(sender As Object, e As EventArgs) Handles ChkMagazyn.CheckedChanged
        Call PVKlawisze()
    End Sub

    Private WithEvents fTowaryList As frmTowaryList

    Private Sub BtTowar_Click(sender As Object, e As EventArgs) Handles BtTowar.Click
        ' Assigning the shared picker to the WithEvents field subscribes fTowaryList_PVFormEvent
        ' to it.
        fTowaryList = ObjApp.fTowaryList

        fTowaryList.Show()
        fTowaryList.SetFocus()
    End Sub

    Private Sub frmPrintMagRuchTow_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fTowaryList = Nothing
        fKontrahenci = Nothing
    End Sub

    ''' <summary>
    ''' CLOSE drops the reference; OK rebuilds the Towar from the picked item's Id and shows its
    ''' Nazwa.
    ''' </summary>
    Private Sub fTowaryList_PVFormEvent(sender As Form, e As CFormEvent) Handles fTowaryList.PVFormEvent
        Dim oP As CPrintMagRuchTow = Item
        Dim oTowary As CTowar = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fTowaryList = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                oTowary = e.Item

                oP.Towar = New CTowar(oTowary.Id)
                TxtTowar.Text = oP.Towar.Nazwa

        End Select

        ' Runs for every event kind, so the buttons pick up a newly chosen Towar.
        Call PVKlawisze()
    End Sub

    Private WithEvents fKontrahenci As frmPozycjeSlownikow

    Private Sub BtKontrahent_Click(sender As Object, e As EventArgs) Handles BtKontrahent.Click

        ' A picker is opened only when none is held, so repeated clicks reuse the open one.
        If IsNothing(fKontrahenci) Then
            fKontrahenci = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.PracownicyTechn, CSlownik.eTypSlownika.Any)

            fKontrahenci.Show()
            fKontrahenci.PVSetFocus()
        End If
    End Sub

    Private Sub ChkKontrahent_CheckedChanged(sender As Object, e As EventArgs) Handles ChkKontrahent.CheckedChanged
        Call PVKlawisze()
    End Sub

    ''' <summary>
    ''' Mirrors the Towar handler: OK stores a new CPozycjaSlownika built from the chosen Id, then
    ''' PVKlawisze re-validates.
    ''' </summary>
    Private Sub fKontrahenci_PVFormEvent(sender As Object, e As CFormEvent) Handles fKontrahenci.PVFormEvent

        Dim oP As CPrintMagRuchTow = Item
        Dim oKontrahent As CPozycjaSlownika = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fKontrahenci = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                oKontrahent = e.Item

                oP.Kontrahent = New CPozycjaSlownika(oKontrahent.Id)
                TxtKontrahent.Text = oP.Kontrahent.Nazwa

        End Select

        Call PVKlawisze()
    End Sub
End Class
