''' <summary>
''' Edits a CFiltrKartotekaKonta held in the base form's Item. PVFillForm copies the filter's
''' account, accounting-period range, document-date range and grouping type into the controls, and
''' PVFillObject writes them back. PVValidateForm accepts the input only when a non-empty account
''' number resolves to an account with a positive Id. PVKlawisze enables the period combos and date
''' pickers to match their radio buttons and reruns whenever either radio button changes. An account
''' can also be picked on the shared chart-of-accounts form, whose OK event writes the chosen
''' account into the filter and text boxes.
''' </summary>
Public NotInheritable Class frmFiltrKartotekaKonta
    Inherits frmBaseItem

#Region " Zmienne lokalne dla formularza"

    ''' <summary>
    ''' Declared WithEvents so the picker's PVFormEvent reaches this form; it is cleared when either
    ''' form closes.
    ''' </summary>
    Private WithEvents fPlanKont As frmPlanKont

#End Region

#Region " Obsluga formularza "

    Protected Overrides Sub PVFillForm()
        Dim cFiltr As CFiltrKartotekaKonta = Item

        'konto
        If cFiltr.FiltrKonto.Konto.Id > 0 Then
            Me.TxtNrKonta.Text = cFiltr.FiltrKonto.Konto.NrKonta
            Me.TxtNazwaKonta.Text = cFiltr.FiltrKonto.Konto.Nazwa
        Else
            Me.TxtNrKonta.Text = ""
            Me.TxtNazwaKonta.Text = "<- Wpisz nr konta " & " " _
                & " lub " & " " & " Wybierz z planu kont ->"
        End If

        'okres
        Me.RbOkres.Checked = cFiltr.FiltrOkres.Is
        ' Both combos list only periods with a nonzero Miesiac, ordered by year then month, and
        ' preselect the filter's stored period Id.
        ObjApp.FillAnyCbo(Me.CboOkresOd, _
                        "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", _
                        New CListItem(cFiltr.FiltrOkres.OkresOd.Id), Nothing)
        ObjApp.FillAnyCbo(Me.CboOkresDo, _
                        "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", _
                        New CListItem(cFiltr.FiltrOkres.OkresDo.Id), Nothing)

        ' The picker limits are set before their values, so the stored dates are checked against
        ' the opening-balance period's MinDate and the last period's MaxDate.
        Me.DtDataOd.MinDate = ObjApp.Okresy.ItemBo.MinDate
        Me.DtDataDo.MinDate = ObjApp.Okresy.ItemBo.MinDate
        Me.DtDataOd.MaxDate = CType(ObjApp.Okresy.LastItem, COkres).MaxDate
        Me.DtDataDo.MaxDate = CType(ObjApp.Okresy.LastItem, COkres).MaxDate

        'data_dok
        Me.RbData.Checked = cFiltr.FiltrDataOdDo.Is
        ' A date outside the picker's limits throws and is ignored here; if DataOd fails, DataDo
        ' is not assigned either, and both pickers keep their earlier values.
        Try
            Me.DtDataOd.Value = cFiltr.FiltrDataOdDo.DataOd
            Me.DtDataDo.Value = cFiltr.FiltrDataOdDo.DataDo
        Catch ex As Exception
        End Try

        'radiobuttony typu grupowania
        Me.RbTypDokumenty.Checked = (cFiltr.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Dokumenty)
        Me.RbTypZapisy.Checked = (cFiltr.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Zapisy)
        Me.RbTypOkresy.Checked = (cFiltr.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Okresy)

        'tytul okna
        Me.Text = "Kryteria - kartoteka konta"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim cFiltr As CFiltrKartotekaKonta = Item

        'konto
        cFiltr.FiltrKonto.Konto = _
            New CKonto(Trim(Me.TxtNrKonta.Text), "")

        'okres ksiegowy
        cFiltr.FiltrOkres.Is = Me.RbOkres.Checked
        ' When the period radio is off, OkresOd and OkresDo keep their previous values and only
        ' the Is flag changes.
        If Me.RbOkres.Checked Then
            Dim lItem As CListItem
            lItem = CType(CboOkresOd.SelectedItem, CListItem)
            cFiltr.FiltrOkres.OkresOd = New COkres(lItem.Id)

            lItem = CType(CboOkresDo.SelectedItem, CListItem)
            cFiltr.FiltrOkres.OkresDo = New COkres(lItem.Id)
        End If

        'data dokumentu
        cFiltr.FiltrDataOdDo.Is = Me.RbData.Checked
        If Me.RbData.Checked Then
            cFiltr.FiltrDataOdDo.DataOd = Me.DtDataOd.Value
            cFiltr.FiltrDataOdDo.DataDo = Me.DtDataDo.Value
        End If

        'sposob grupowania
        If Me.RbTypDokumenty.Checked Then
            ' If no grouping radio is checked, TypGrupowania keeps its previous value.
            cFiltr.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Dokumenty
        ElseIf Me.RbTypZapisy.Checked Then
            cFiltr.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Zapisy
        ElseIf Me.RbTypOkresy.Checked Then
            cFiltr.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Okresy
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        'okres
        Me.CboOkresOd.Enabled = Me.RbOkres.Checked
        Me.CboOkresDo.Enabled = Me.RbOkres.Checked

        'data
        Me.DtDataOd.Enabled = Me.RbData.Checked
        Me.DtDataDo.Enabled = Me.RbData.Checked
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bRet As Boolean = True

        ' Text that is only spaces passes this check, but it is trimmed before lookup; any account
        ' whose Id is zero or less fails validation.
        If Me.TxtNrKonta.Text <> "" Then
            Dim objKonto As CKonto = New CKonto(Trim(Me.TxtNrKonta.Text), "")
            If objKonto.Id <= 0 Then
                bRet = False
            End If
        Else
            bRet = False
        End If

        Return New CRet(bRet)
    End Function

#End Region

#Region " Obsluga zdarzen "

    Private Sub frmFiltrKartotekaKonta_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKont.PVFormEvent
        Dim cFiltr As CFiltrKartotekaKonta = Item

        Select Case e.Event

            ' Dropping the reference stops further events from the closed picker being handled
            ' here.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPlanKont = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                'konto
                cFiltr.FiltrKonto.Konto = e.Item
                Me.TxtNrKonta.Text = cFiltr.FiltrKonto.Konto.NrKonta
                Me.TxtNazwaKonta.Text = cFiltr.FiltrKonto.Konto.Nazwa

        End Select
    End Sub

    Private Sub BtPlanKont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtPlanKont.Click
        ' The same shared instance from ObjApp is reused, so reopening it reconnects the event
        ' handler to the existing form.
        Me.fPlanKont = ObjApp.FrmPlanKont
        Me.fPlanKont.Show()
        Me.fPlanKont.PVSetFocus()
    End Sub

    ''' <summary>
    ''' Each radio change reruns PVKlawisze so that only the chosen criterion's controls are
    ''' editable.
    ''' </summary>
    Private Sub RbOkres_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbOkres.CheckedChanged
        Me.PVKlawisze()
    End Sub
    Private Sub RbData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbData.CheckedChanged
        Me.PVKlawisze()
    End Sub

#End Region

End Class
