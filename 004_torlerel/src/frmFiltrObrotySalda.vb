''' <summary>
''' A criteria window that edits the CFiltrObrotySalda held in Item. PVFillForm copies the filter
''' into the controls, PVValidateForm checks that the chosen account filter is complete, and
''' PVFillObject writes the controls back. One of three radio buttons picks the account kind, and
''' the three account filters can be ticked only under RbAnal; ticking one of them clears the other
''' two. The range accounts and the pattern are picked in a shared plan form, and its OK event
''' writes them straight into Item, so KontoOd and KontoDo live in the filter rather than in the
''' text boxes.
''' </summary>
Public NotInheritable Class frmFiltrObrotySalda
    Inherits torlerel.frmBaseItem

    ''' <summary>
    ''' All three fields receive the same MdlMain.ObjApp.FrmPlanKont instance, so whichever field
    ''' currently holds it decides which handler gets its PVFormEvent.
    ''' </summary>
    Private WithEvents fPlanKontOd As frmPlanKont
    Private WithEvents fPlanKontDo As frmPlanKont
    Private WithEvents fPlanKontPattern As frmPlanKont

    ''' <summary>
    ''' Each radio button is checked only when RodzajKont equals its kind, so a value outside the
    ''' three leaves none checked.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim Filtr As CFiltrObrotySalda = CType(Item, CFiltrObrotySalda)

        ' Offers only rows with a nonzero Miesiac, ordered by Rok then Miesiac, and passes a
        ' CListItem carrying the filter's current period Id.
        MdlMain.ObjApp.FillAnyCbo(CboOkres, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(Filtr.Okres.Id), Nothing)

        RbSynt.Checked = (Filtr.RodzajKont = CKonto.eRodzajKonta.Syntetyczne)
        RbAnal.Checked = (Filtr.RodzajKont = CKonto.eRodzajKonta.Analityczne)
        RbAll.Checked = (Filtr.RodzajKont = CKonto.eRodzajKonta.AnalityczneAll)
        ChkKontoSlownikowe.Checked = Filtr.FiltrKontoSl.Is
        ChkKontoOdDo.Checked = Filtr.FiltrKontoOdDo.Is
        ChkKontoPattern.Checked = Filtr.FiltrKontoPattern.Is

        ' Ticked only when SlownikiAll.Is is set and Value is Yes; Is with Value No leaves it
        ' clear.
        ChkSlownikoweAll.Checked = Filtr.SlownikiAll.Is And Filtr.SlownikiAll.Value = CApp.YesNo.Yes

        ' Keyed on the filter rather than on the check box, unlike FillTxtKontoOdDo.
        If Filtr.FiltrKontoOdDo.Is = True Then
            TxtKontoOd.Text = Filtr.FiltrKontoOdDo.KontoOd.NrKonta
            TxtKontoDo.Text = Filtr.FiltrKontoOdDo.KontoDo.NrKonta
        Else
            TxtKontoOd.Text = ""
            TxtKontoDo.Text = ""
        End If
        If Filtr.FiltrKontoPattern.Is Then
            TxtNrKontaPattern.Text = Filtr.FiltrKontoPattern.NrKonta
        Else
            TxtNrKontaPattern.Text = ""
        End If

        ' Lists only accounts whose IdSlownika is not null, in NrKontaValue order, each shown as
        ' number plus name.
        MdlMain.ObjApp.FillAnyCbo(CboKontoSlownikowe, "SELECT Id, NrKonta + ' ' + Nazwa As Nazwa FROM tbKonta WHERE NOT IdSlownika IS NULL ORDER BY NrKontaValue", New CListItem(Filtr.FiltrKontoSl.Konto.Id), Nothing)
        ChkBoSaldami.Checked = Filtr.BoSaldami
        Me.Text = "Kryteria - obroty i salda"
    End Sub

    ''' <summary>
    ''' Under RbSynt every account filter and SlownikiAll is switched off. Under RbAll only
    ''' SlownikiAll follows its check box. Otherwise the kind is Analityczne and each of the three
    ''' account filters follows its own check box.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim Filtr As CFiltrObrotySalda = CType(Item, CFiltrObrotySalda)
        Dim CBoItem As CListItem

        ' Requires a selected period, because CBoItem.Id is read without a null check.
        CBoItem = CType(CboOkres.SelectedItem, CListItem)
        Filtr.Okres = New COkres(CBoItem.Id)

        If RbSynt.Checked = True Then
            Filtr.RodzajKont = CKonto.eRodzajKonta.Syntetyczne
            Filtr.FiltrKontoSl.Is = False
            Filtr.FiltrKontoOdDo.Is = False
            Filtr.FiltrKontoPattern.Is = False
            Filtr.SlownikiAll.Is = False
        ElseIf RbAll.Checked = True Then
            Filtr.RodzajKont = CKonto.eRodzajKonta.AnalityczneAll
            Filtr.FiltrKontoSl.Is = False
            Filtr.FiltrKontoOdDo.Is = False
            Filtr.FiltrKontoPattern.Is = False
            Filtr.SlownikiAll.Is = ChkSlownikoweAll.Checked
            ' IIf returns Object, so the Yes/No choice is cast back to CApp.YesNo.
            Filtr.SlownikiAll.Value = CType(IIf(ChkSlownikoweAll.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
        Else
            Filtr.SlownikiAll.Is = False
            Filtr.RodzajKont = CKonto.eRodzajKonta.Analityczne
            If ChkKontoSlownikowe.Checked = True Then
                CBoItem = CType(CboKontoSlownikowe.SelectedItem, CListItem)
                ' Only the Id of the selected list item is carried into the new CKonto.
                Filtr.FiltrKontoSl.Konto = New CKonto(CBoItem.Id, 0)
                Filtr.FiltrKontoSl.Is = True
            Else
                Filtr.FiltrKontoSl.Is = False
            End If
            ' Only Is is stored here, because the picker handlers already wrote KontoOd and
            ' KontoDo into the filter when they were chosen.
            If ChkKontoOdDo.Checked = True Then
                Filtr.FiltrKontoOdDo.Is = True
            Else
                Filtr.FiltrKontoOdDo.Is = False
            End If
            If ChkKontoPattern.Checked = True Then
                Filtr.FiltrKontoPattern.Is = True
                ' Taken from the text box and trimmed, so a number typed by hand replaces one
                ' picked in the plan form.
                Filtr.FiltrKontoPattern.NrKonta = Trim(TxtNrKontaPattern.Text)
            Else
                Filtr.FiltrKontoPattern.Is = False
            End If
        End If
        ' Set whichever radio button is checked.
        Filtr.BoSaldami = ChkBoSaldami.Checked
    End Sub

    ''' <summary>
    ''' Only RbAnal is validated. For example, if the range is ticked and KontoOd has been picked
    ''' but KontoDo still has Id 0, the result is CRet(False). The pattern check reads NrKonta from
    ''' the filter, which the picker handler sets, not the text box.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim _Ret As Boolean = True
        Dim Filtr As CFiltrObrotySalda = CType(Item, CFiltrObrotySalda)

        If RbAnal.Checked Then
            If ChkKontoSlownikowe.Checked Then
                ' A ticked box with nothing selected in the combo (index -1) fails.
                If CboKontoSlownikowe.SelectedIndex < 0 Then _Ret = False
            End If
            If ChkKontoOdDo.Checked Then
                If (Filtr.FiltrKontoOdDo.KontoOd.Id = 0) Or (Filtr.FiltrKontoOdDo.KontoDo.Id = 0) Then _Ret = False
            End If
            If ChkKontoPattern.Checked Then
                If Trim(Filtr.FiltrKontoPattern.NrKonta) = "" Then _Ret = False
            End If
        End If

        Return New CRet(_Ret)
    End Function

    ''' <summary>
    ''' Enables the three filter boxes only under RbAnal, each box's inputs only while that box is
    ''' ticked, and ChkSlownikoweAll only under RbAll. The handlers call it after every change.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        ChkKontoSlownikowe.Enabled = RbAnal.Checked
        CboKontoSlownikowe.Enabled = ChkKontoSlownikowe.Checked
        ChkKontoOdDo.Enabled = RbAnal.Checked
        BtKontoOd.Enabled = ChkKontoOdDo.Checked
        BtKontoDo.Enabled = ChkKontoOdDo.Checked
        ChkKontoPattern.Enabled = RbAnal.Checked
        BtKontoPattern.Enabled = ChkKontoPattern.Checked
        TxtNrKontaPattern.Enabled = ChkKontoPattern.Checked
        ChkSlownikoweAll.Enabled = RbAll.Checked
    End Sub


    ''' <summary>
    ''' CheckedChanged fires both when RbAll becomes checked and when it is cleared, so either
    ''' switch refreshes enablement.
    ''' </summary>
    Private Sub RbAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbAll.CheckedChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Clicking RbAnal clears all three account filters, so none starts chosen; Item itself changes
    ''' only in PVFillObject.
    ''' </summary>
    Private Sub RbAnal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RbAnal.Click
        If ChkKontoOdDo.Checked = True Then ChkKontoOdDo.Checked = False
        If ChkKontoPattern.Checked = True Then ChkKontoPattern.Checked = False
        If ChkKontoSlownikowe.Checked = True Then ChkKontoSlownikowe.Checked = False

        PVKlawisze()
    End Sub

    Private Sub RbSynt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RbSynt.Click
        If ChkKontoOdDo.Checked = True Then ChkKontoOdDo.Checked = False
        If ChkKontoPattern.Checked = True Then ChkKontoPattern.Checked = False
        If ChkKontoSlownikowe.Checked = True Then ChkKontoSlownikowe.Checked = False

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' As a Click handler it runs only on user action, not when PVFillForm sets Checked. It clears
    ''' the other two whether this box is being ticked or cleared.
    ''' </summary>
    Private Sub ChkKontoSlownikowe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChkKontoSlownikowe.Click
        If ChkKontoOdDo.Checked = True Then ChkKontoOdDo.Checked = False
        If ChkKontoPattern.Checked = True Then ChkKontoPattern.Checked = False
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Clears the other two only when this box becomes ticked; clearing it leaves them alone.
    ''' </summary>
    Private Sub ChkKontoOdDo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkKontoOdDo.CheckedChanged
        If ChkKontoOdDo.Checked AndAlso ChkKontoSlownikowe.Checked = True Then ChkKontoSlownikowe.Checked = False
        If ChkKontoOdDo.Checked AndAlso ChkKontoPattern.Checked = True Then ChkKontoPattern.Checked = False
        PVKlawisze()
    End Sub

    Private Sub ChkKontoPattern_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkKontoPattern.CheckedChanged
        If ChkKontoPattern.Checked AndAlso ChkKontoSlownikowe.Checked = True Then ChkKontoSlownikowe.Checked = False
        If ChkKontoPattern.Checked AndAlso ChkKontoOdDo.Checked = True Then ChkKontoOdDo.Checked = False
        PVKlawisze()
    End Sub

    Private Sub ChkSlownikoweAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSlownikoweAll.CheckedChanged

    End Sub

    ''' <summary>
    ''' Runs after each pick so the boxes show the numbers now stored in the filter.
    ''' </summary>
    Private Sub FillTxtKontoOdDo()
        'uzupełnia pola z nazw kont
        Dim Filtr As CFiltrObrotySalda = CType(Item, CFiltrObrotySalda)

        If ChkKontoOdDo.Checked = True Then
            TxtKontoOd.Text = Filtr.FiltrKontoOdDo.KontoOd.NrKonta
            TxtKontoDo.Text = Filtr.FiltrKontoOdDo.KontoDo.NrKonta
        Else
            TxtKontoOd.Text = ""
            TxtKontoDo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' ClearPlanKont runs first to detach the other fields, so only fPlanKontOd_PVFormEvent sees
    ''' the next OK. For example, pressing BtKontoOd and then BtKontoDo leaves the form bound to
    ''' fPlanKontDo, so the next pick sets KontoDo.
    ''' </summary>
    Private Sub BtKontoOd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtKontoOd.Click
        ClearPlanKont()
        fPlanKontOd = MdlMain.ObjApp.FrmPlanKont
        fPlanKontOd.Show()
        fPlanKontOd.PVSetFocus()
    End Sub


    Private Sub BtKontoDo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtKontoDo.Click
        ClearPlanKont()
        fPlanKontDo = MdlMain.ObjApp.FrmPlanKont
        fPlanKontDo.Show()
        fPlanKontDo.PVSetFocus()
    End Sub

    Private Sub BtKontoPattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKontoPattern.Click
        ClearPlanKont()
        fPlanKontPattern = MdlMain.ObjApp.FrmPlanKont
        fPlanKontPattern.Show()
        fPlanKontPattern.PVSetFocus()
    End Sub


    Private Sub frmFiltrObrotySalda_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        ClearPlanKont()
    End Sub

    ''' <summary>
    ''' Setting a WithEvents field to Nothing drops its Handles subscription.
    ''' </summary>
    Private Sub ClearPlanKont()
        fPlanKontOd = Nothing
        fPlanKontDo = Nothing
        fPlanKontPattern = Nothing
    End Sub

    ''' <summary>
    ''' On OK the picked CKonto becomes KontoOd in Item and the text boxes are refreshed. On CLOSE
    ''' the field is released so the form no longer reports here.
    ''' </summary>
    Private Sub fPlanKontOd_PVFormEvent(ByVal sender As Object, ByVal FormEvent As CFormEvent) Handles fPlanKontOd.PVFormEvent
        Dim Filtr As CFiltrObrotySalda = CType(Item, CFiltrObrotySalda)

        Select Case FormEvent.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim FEItem As CKonto = CType(FormEvent.Item, CKonto)
                Filtr.FiltrKontoOdDo.KontoOd = FEItem
                FillTxtKontoOdDo()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontOd = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the KontoOd handler for KontoDo.
    ''' </summary>
    Private Sub fPlanKontDo_PVFormEvent(ByVal sender As Object, ByVal FormEvent As CFormEvent) Handles fPlanKontDo.PVFormEvent
        Dim Filtr As CFiltrObrotySalda = CType(Item, CFiltrObrotySalda)

        Select Case FormEvent.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim FEItem As CKonto = CType(FormEvent.Item, CKonto)
                Filtr.FiltrKontoOdDo.KontoDo = FEItem
                FillTxtKontoOdDo()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontDo = Nothing
        End Select
    End Sub

    Private Sub fPlanKontPattern_PVFormEvent(ByVal sender As Object, ByVal FormEvent As CFormEvent) Handles fPlanKontPattern.PVFormEvent
        Dim Filtr As CFiltrObrotySalda = CType(Item, CFiltrObrotySalda)

        Select Case FormEvent.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim FEItem As CKonto = CType(FormEvent.Item, CKonto)
                ' Keeps only the picked account's number as pattern text, which the user can still
                ' edit before PVFillObject trims and saves it.
                Filtr.FiltrKontoPattern.NrKonta = FEItem.NrKonta
                TxtNrKontaPattern.Text = Filtr.FiltrKontoPattern.NrKonta

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontPattern = Nothing
        End Select
    End Sub

End Class
