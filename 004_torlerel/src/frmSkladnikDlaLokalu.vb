''' <summary>
''' An edit form for the CSkladnikDlaLokalu held in the base class's Item: PVFillForm copies the
''' object into text boxes, combos and check boxes, and PVFillObject writes them back.
''' PVValidateForm decides whether the inputs are complete, and PVKlawisze applies that result to OK
''' and Save, enables the ledger group only for users with the PlanKont role, and refreshes the
''' computed values. Net and gross prices fill each other in when one of them is empty, and
''' FillTxtWr computes line values on a separate object built from the box contents. The
''' KontoMaNetto account comes from a non-modal chart-of-accounts form through its PVFormEvent,
''' while the record feature is picked in a modal dialog.
''' </summary>
Public NotInheritable Class frmSkladnikDlaLokalu
    Inherits frmBaseItem
#Region " Constructor "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Holds the open chart-of-accounts form while a KontoMaNetto choice is pending; Nothing means
    ''' none is open, which lets BtNrKontaMaNetto_Click open one. It is cleared when that form
    ''' reports closing or when this form closes. WithEvents lets its PVFormEvent be handled below.
    ''' </summary>
    Private WithEvents fPlanKontMaNetto As frmPlanKont = Nothing
#End Region
    Protected Overrides Sub PVFillForm()
        Dim lObjSldlk As CSkladnikDlaLokalu = DirectCast(Item, CSkladnikDlaLokalu)

        Text = lObjSldlk.FriendName

        TxtNazwa.Text = lObjSldlk.Skladnik.Nazwa

        ' Prices and values are shown with two decimals and the quantity with four, matching the
        ' precision PVToDecimal is given when they are read back.
        TxtCenaNetto.Text = Format(lObjSldlk.CenaNetto, "### ### ##0.00")
        TxtCenaBrutto.Text = Format(lObjSldlk.CenaBrutto, "### ### ##0.00")

        TxtIlosc.Text = Format(lObjSldlk.Ilosc, "### ##0.0000")
        TxtWrNetto.Text = Format(lObjSldlk.WrNetto, "### ### ##0.00")
        TxtWrBrutto.Text = Format(lObjSldlk.WrBrutto, "### ### ##0.00")

        ObjApp.FillAnyCbo(CboJm, "SELECT * FROM tbJm", New CListItem(lObjSldlk.Jm.Id), Nothing)

        ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(lObjSldlk.StawkaVat.Id), Nothing)
        ChkAkt.Checked = lObjSldlk.Akt = CApp.YesNo.Yes
        ' Only document types with Zaliczka set to Yes are listed, ordered by Sort and then Nazwa.
        ObjApp.FillAnyCbo(CboTypDokumentuCzynszowego, "SELECT * FROM tbTypyDokumentowCzynszowych WHERE Zaliczka = " & CApp.YesNo.Yes & " ORDER BY Sort, Nazwa", New CListItem(lObjSldlk.TypDokumentuCzynszowego.Id), Nothing)
        ChkInnyTypDokumentuCzynszowego.Checked = lObjSldlk.InnyTypDokumentuCzynszowego = CApp.YesNo.Yes
        ChkInneKontoMaNetto.Checked = lObjSldlk.InneKontoMaNetto = CApp.YesNo.Yes
        FillTxtKontoMaNettoCecha()

        ' FillTxtWr recomputes the value boxes from the box contents, so the stored WrNetto and
        ' WrBrutto shown above are replaced, or set to 0.00 if validation fails.
        FillTxtWr()
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim lObjSldlk As CSkladnikDlaLokalu = DirectCast(Item, CSkladnikDlaLokalu)

        lObjSldlk.Ilosc = PVToDecimal(TxtIlosc.Text, 4)
        lObjSldlk.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
        lObjSldlk.CenaBrutto = PVToDecimal(TxtCenaBrutto.Text, 2)
        ' The DirectCast of SelectedItem needs a selection in each combo; PVValidateForm checks
        ' each of these three combos for one.
        lObjSldlk.Jm = New CJm(DirectCast(CboJm.SelectedItem, CListItem).Id)
        lObjSldlk.StawkaVat = New CStawkaVat(DirectCast(CboStawkaVat.SelectedItem, CListItem).Id)
        lObjSldlk.Akt = IIf(ChkAkt.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        lObjSldlk.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(DirectCast(CboTypDokumentuCzynszowego.SelectedItem, CListItem).Id)
        lObjSldlk.InnyTypDokumentuCzynszowego = IIf(ChkInnyTypDokumentuCzynszowego.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        lObjSldlk.InneKontoMaNetto = IIf(ChkInneKontoMaNetto.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        ' With the checkbox off, any account picked earlier is dropped so the item does not keep
        ' an account its flag says is unused; CechaZapisu is not touched here.
        If lObjSldlk.InneKontoMaNetto = CApp.YesNo.No Then lObjSldlk.KontoMaNetto = Nothing
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim lObjSldlk As CSkladnikDlaLokalu = DirectCast(Item, CSkladnikDlaLokalu)
        ' Validation runs first, and its result is applied to OK and Save only after the other
        ' enable states are set.
        Dim lStrValid As Boolean = PVValidateForm.BResult

        ' The document type can only be changed while the override box is checked.
        CboTypDokumentuCzynszowego.Enabled = ChkInnyTypDokumentuCzynszowego.Checked

        ' Without the PlanKont role the whole group is disabled; the inner controls then keep
        ' whatever state they last had.
        If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.PlanKont, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then
            GBoxKsiegi.Enabled = True

            ' The account override is possible only when the ledger type is Ksiegi, and the
            ' account button needs the box both checked and enabled.
            ChkInneKontoMaNetto.Enabled = ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Ksiegi
            BtNrKontaMaNetto.Enabled = ChkInneKontoMaNetto.Checked And ChkInneKontoMaNetto.Enabled
            ' BtCechaZapisu_Click dereferences KontoMaNetto without a check, so the button is
            ' enabled only when an account with a feature group exists.
            BtCechaZapisu.Enabled = Not IsNothing(lObjSldlk.KontoMaNetto) AndAlso Not IsNothing(lObjSldlk.KontoMaNetto.GrupaCechyZapisu)
        Else
            GBoxKsiegi.Enabled = False
        End If

        FillTxtWr()

        BtOk.Enabled = lStrValid
        BtSave.Enabled = lStrValid
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim lObjSldlk As CSkladnikDlaLokalu = DirectCast(Item, CSkladnikDlaLokalu)
        Dim lResult As Boolean = True

        'ilosc
        If Not IsNumeric(TxtIlosc.Text) Then lResult = False
        'cena netto
        If Not IsNumeric(TxtCenaNetto.Text) Then lResult = False
        'cena brutto
        If Not IsNumeric(TxtCenaBrutto.Text) Then lResult = False
        'jm
        If IsNothing(CboJm.SelectedItem) Then lResult = False
        'stawka vat
        If IsNothing(CboStawkaVat.SelectedItem) Then lResult = False
        'dokument czynszowy
        If IsNothing(CboTypDokumentuCzynszowego.SelectedItem) Then lResult = False

        'konto ma netto
        If (ChkInneKontoMaNetto.Checked And (IsNothing(lObjSldlk.KontoMaNetto) OrElse lObjSldlk.KontoMaNetto.Id = 0)) Then lResult = False
        ' Any account with Id 0 invalidates the form, even when the override box is unchecked.
        If (Not IsNothing(lObjSldlk.KontoMaNetto)) AndAlso (lObjSldlk.KontoMaNetto.Id = 0) Then lResult = False
        'cecha zapisu
        If Not IsNothing(lObjSldlk.KontoMaNetto) Then
            ' A required feature missing blocks saving: an account with a group,
            ' WymagajCechZapisow Yes and no CechaZapisu gives False, and FillTxtKontoMaNettoCecha
            ' shows the red prompt for the same case.
            If Not IsNothing(lObjSldlk.KontoMaNetto.GrupaCechyZapisu) AndAlso (lObjSldlk.KontoMaNetto.WymagajCechZapisow = CApp.YesNo.Yes And IsNothing(lObjSldlk.CechaZapisu)) Then lResult = False
        End If

        Return New CRet(lResult)
    End Function

    ''' <summary>
    ''' Shows the account as number plus name and the feature as full symbol plus name; when there
    ''' is no feature but the account requires one, a red prompt stands in the box instead.
    ''' </summary>
    Private Sub FillTxtKontoMaNettoCecha()
        Dim lObjSldlk As CSkladnikDlaLokalu = DirectCast(Item, CSkladnikDlaLokalu)

        If Not IsNothing(lObjSldlk.KontoMaNetto) Then
            TxtNrKontaMaNetto.Text = lObjSldlk.KontoMaNetto.NrKonta & " " & lObjSldlk.KontoMaNetto.Nazwa
        Else
            TxtNrKontaMaNetto.Text = ""
        End If

        If Not IsNothing(lObjSldlk.CechaZapisu) Then
            TxtCechaZapisu.Text = lObjSldlk.CechaZapisu.PelnySymbol & " " & lObjSldlk.CechaZapisu.Nazwa
            TxtCechaZapisu.ForeColor = SystemColors.ControlText
        Else
            If Not IsNothing(lObjSldlk.KontoMaNetto) AndAlso lObjSldlk.KontoMaNetto.WymagajCechZapisow = CApp.YesNo.Yes Then
                TxtCechaZapisu.Text = "Wybierz cechę zapisu (wymagane)"
                TxtCechaZapisu.ForeColor = Color.Red
            Else
                TxtCechaZapisu.Text = ""
                TxtCechaZapisu.ForeColor = SystemColors.ControlText
            End If
        End If
    End Sub
    ''' <summary>
    ''' Because the check is the whole PVValidateForm, an unfinished account or feature choice also
    ''' shows both values as 0.00.
    ''' </summary>
    Private Sub FillTxtWr()
        Dim lObjBuff As CSkladnikDlaLokalu
        Dim lObjSldlk As CSkladnikDlaLokalu = DirectCast(Item, CSkladnikDlaLokalu)

        If PVValidateForm.BResult Then
            ' A new object under the same CLokal parent receives the typed quantity, prices and
            ' VAT rate, so WrNetto and WrBrutto are computed by CSkladnikDlaLokalu without
            ' changing the edited item.
            lObjBuff = New CSkladnikDlaLokalu(DirectCast(lObjSldlk.Parent, CLokal))
            lObjBuff.Ilosc = PVToDecimal(TxtIlosc.Text, 4)
            lObjBuff.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
            lObjBuff.CenaBrutto = PVToDecimal(TxtCenaBrutto.Text, 2)
            lObjBuff.StawkaVat = New CStawkaVat(DirectCast(CboStawkaVat.SelectedItem, CListItem).Id)

            TxtWrNetto.Text = Format(lObjBuff.WrNetto, "### ### ##0.00")
            TxtWrBrutto.Text = Format(lObjBuff.WrBrutto, "### ### ##0.00")
        Else
            TxtWrNetto.Text = Format(0, "### ### ##0.00")
            TxtWrBrutto.Text = Format(0, "### ### ##0.00")
        End If
    End Sub

    Private Sub CboJm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboJm.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboStawkaVat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboStawkaVat.SelectedIndexChanged
        ' PVKlawisze calls FillTxtWr too, so the values are recomputed twice here.
        FillTxtWr()
        PVKlawisze()
    End Sub

    Private Sub TxtCenaNetto_Leave(sender As Object, e As EventArgs) Handles TxtCenaNetto.Leave
        Dim lObjToolsKwota As New CToolsKwota

        ' Gross is derived only when it is empty, non-numeric or zero, and only from a positive
        ' net with a VAT rate selected. Example: gross 0 and net 100 fills gross; gross 120 with
        ' net changed to 200 leaves gross at 120.
        If Not IsNumeric(TxtCenaBrutto.Text) OrElse PVToDecimal(TxtCenaBrutto.Text, 2) = 0 Then 'jeżeli pole cena brutto nie jest ustawione wyliczamy je od nowa
            If ((IsNumeric(TxtCenaNetto.Text) AndAlso PVToDecimal(TxtCenaNetto.Text, 2) > 0) And Not IsNothing(CboStawkaVat.SelectedItem)) Then 'tylko jeżeli cena netto jest ustawiona
                Dim lObjStawkaVat As New CStawkaVat(DirectCast(CboStawkaVat.SelectedItem, CListItem).Id)
                TxtCenaBrutto.Text = Format(lObjToolsKwota.GetKwotaBrutto(PVToDecimal(TxtCenaNetto.Text, 2), lObjStawkaVat.Stawka), "### ### ##0.00")
            End If
        End If

        FillTxtWr()
    End Sub

    Private Sub TxtCenaBrutto_Leave(sender As Object, e As EventArgs) Handles TxtCenaBrutto.Leave
        Dim lObjToolsKwota As New CToolsKwota

        ' Mirrors the net handler: net is derived from a positive gross only while net is empty,
        ' non-numeric or zero.
        If Not IsNumeric(TxtCenaNetto.Text) OrElse PVToDecimal(TxtCenaNetto.Text, 2) = 0 Then 'jeżeli pole cena netto nie jest ustawione wyliczamy je od nowa
            If ((IsNumeric(TxtCenaBrutto.Text) AndAlso PVToDecimal(TxtCenaBrutto.Text, 2) > 0) And Not IsNothing(CboStawkaVat.SelectedItem)) Then 'tylko jeżeli cena brutto jest ustawiona
                Dim lObjStawkaVat As New CStawkaVat(DirectCast(CboStawkaVat.SelectedItem, CListItem).Id)
                TxtCenaNetto.Text = Format(lObjToolsKwota.GetKwotaNetto(PVToDecimal(TxtCenaBrutto.Text, 2), lObjStawkaVat.Stawka), "### ### ##0.00")
            End If
        End If

        FillTxtWr()
    End Sub

    Private Sub TxtIlosc_Leave(sender As Object, e As EventArgs) Handles TxtIlosc.Leave
        FillTxtWr()
    End Sub

    Private Sub CboTypDokumentuCzynszowego_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTypDokumentuCzynszowego.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkInnyTypDokumentuCzynszowego_CheckedChanged(sender As Object, e As EventArgs) Handles ChkInnyTypDokumentuCzynszowego.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub frmSkladnikDlaLokalu_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Dropping the reference lets a chart form be opened again if this form is reused.
        fPlanKontMaNetto = Nothing
    End Sub

    Private Sub fPlanKontMaNetto_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontMaNetto.PVFormEvent
        Dim lObjSldlk As CSkladnikDlaLokalu = DirectCast(Item, CSkladnikDlaLokalu)

        Select Case e.Event
            ' The chart form reports closing, so the reference is cleared and the button can open
            ' a new one; on OK the reference stays set.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontMaNetto = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjKonto As CKonto = DirectCast(e.Item, CKonto)
                ' An account is accepted only if it is analytic and either Zwykle,
                ' PozycjaSlownika, or Slownikowe with a Wlasciciele dictionary whose Id matches
                ' the dictionary of the building that owns this lokal (item Parent, then its
                ' Parent).
                If lObjKonto.Analityczne And (lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Or lObjKonto.TypKonta = CBaseKonto.eTypKonta.Zwykle Or (lObjKonto.TypKonta = CBaseKonto.eTypKonta.Slownikowe AndAlso lObjKonto.Slownik.Typ = CSlownik.eTypSlownika.Wlasciciele AndAlso lObjKonto.Slownik.Id = DirectCast(DirectCast(lObjSldlk.Parent, CLokal).Parent, CBudynek).Slownik.Id)) Then
                    ' The account is stored in the item at once, not only in PVFillObject; the
                    ' existing CechaZapisu is left as it is.
                    lObjSldlk.KontoMaNetto = lObjKonto
                    FillTxtKontoMaNettoCecha()
                Else
                    MsgBox("Wybrane konto nie jest prawidłowym kontem.", vbOKOnly, "Wybór konta")
                End If
                PVKlawisze()
        End Select
    End Sub
    ''' <summary>
    ''' Returns the chosen feature, the current one if the dialog is not confirmed, or Nothing when
    ''' GetCecha finds nothing for the group, in which case the caller clears CechaZapisu. The
    ''' dialog is disposed after use.
    ''' </summary>
    Private Function ShowAndGetCechaZapisu(lObjGrupa As CCechaZapisu.CGrupaCechyZapisu, Optional lObjAktCechaZapisu As CCechaZapisu = Nothing) As CCechaZapisu
        Dim lObjCecha As CCechaZapisu = Nothing
        Dim lObjDkRp As CCechaZapisu = lObjGrupa.GetCecha(lObjAktCechaZapisu)

        If Not IsNothing(lObjDkRp) Then
            Dim lFrmDkRp As New frmCechyZapisow
            lFrmDkRp.Item = lObjDkRp
            If lFrmDkRp.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                lObjCecha = DirectCast(lFrmDkRp.Item, CCechaZapisu)
            Else
                lObjCecha = lObjAktCechaZapisu
            End If
            lFrmDkRp.Dispose()
            lFrmDkRp = Nothing
        Else
            MsgBox("Brak cech dla grupy " & lObjGrupa.Nazwa & "!",
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wybór cechy zapisu")
        End If

        Return lObjCecha
    End Function

    Private Sub BtCechaZapisu_Click(sender As Object, e As EventArgs) Handles BtCechaZapisu.Click
        Dim lObjSldlk As CSkladnikDlaLokalu = DirectCast(Item, CSkladnikDlaLokalu)

        ' KontoMaNetto is assumed present here because PVKlawisze enables the button only when it
        ' is.
        If Not IsNothing(lObjSldlk.KontoMaNetto.GrupaCechyZapisu) Then
            lObjSldlk.CechaZapisu = ShowAndGetCechaZapisu(lObjSldlk.KontoMaNetto.GrupaCechyZapisu, lObjSldlk.CechaZapisu)
        End If
        FillTxtKontoMaNettoCecha()
        PVKlawisze()
    End Sub

    Private Sub ChkInneKontoMaNetto_CheckedChanged1(sender As Object, e As EventArgs) Handles ChkInneKontoMaNetto.CheckedChanged
        Dim lObjSldlk As CSkladnikDlaLokalu = DirectCast(Item, CSkladnikDlaLokalu)

        ' Unchecking clears the account and flag in the item at once; checking changes nothing in
        ' the item, and the flag becomes Yes only in PVFillObject.
        If Not ChkInneKontoMaNetto.Checked Then
            lObjSldlk.KontoMaNetto = Nothing
            lObjSldlk.InneKontoMaNetto = CApp.YesNo.No
            FillTxtKontoMaNettoCecha()
        End If
        PVKlawisze()
    End Sub
    Private Sub BtNrKontaMaNetto_Click(sender As Object, e As EventArgs) Handles BtNrKontaMaNetto.Click
        ' Only one chart form is opened; clicking again while it is open does nothing.
        If IsNothing(fPlanKontMaNetto) Then
            fPlanKontMaNetto = ObjApp.FrmPlanKont
            fPlanKontMaNetto.Show()
            fPlanKontMaNetto.PVSetFocus()
        End If
    End Sub
End Class
