''' <summary>
''' Edits a CFiltrZasoby filter in which each criterion has a check box that switches it on and a
''' combo, text box or radio pair that holds its value. PVFillForm copies the filter into the
''' controls, PVFillObject writes them back, and PVKlawisze enables each value control only while
''' its check box is on. Every check, combo, radio or button change calls PVKlawisze again. Payer
''' and owner are picked in a separate dictionary form opened from a button, and that form's OK
''' event writes the pick straight into the filter and its text box.
''' </summary>
Public Class frmFiltrZasoby
	Inherits frmBaseItem

    ' OBIEKTY

	Private WithEvents fPlatnicy As frmPozycjeSlownikow
	''' <summary>
	''' Same as fPlatnicy but for the owner; opening either picker sets the other field to Nothing,
	''' so only the most recently opened one stays attached.
	''' </summary>
	Private WithEvents fWlasciciele As frmPozycjeSlownikow

    ' PRIVATE

    Protected Overrides Sub PVFillForm()

        Dim Obj As CFiltrZasoby
        Dim Cbo As ComboBox

        Obj = CType(Item, CFiltrZasoby)

        ' The check box shows whether the criterion is active, and the combo is filled either way,
        ' so an inactive criterion still shows its stored value.
        ChkTypDokumentow.Checked = Obj.TypDokumentu.Is
        ' The combo goes through the local Cbo and is assigned back; each combo below uses the
        ' same pattern, passing the stored Id wrapped in a CListItem.
        Cbo = CboTypDokumentow
        ObjApp.FillAnyCbo(Cbo, "SELECT Id, Nazwa FROM tbTypyDokumentowCzynszowych ORDER BY Nazwa", New CListItem(Obj.TypDokumentu.Typ.Id), Nothing)
        CboTypDokumentow = Cbo

        ChkOsiedle.Checked = Obj.Osiedle.Is
        Cbo = CboOsiedle
        ObjApp.FillAnyCbo(Cbo, "SELECT Id, Nazwa FROM tbOsiedla ORDER BY Nazwa", New CListItem(Obj.Osiedle.Item.Id), Nothing)
        CboOsiedle = Cbo

        ChkBudynek.Checked = Obj.Budynek.Is
        Cbo = CboBudynek
        ObjApp.FillAnyCbo(Cbo, "SELECT Id, Nazwa FROM tbBudynki ORDER BY Nazwa", New CListItem(Obj.Budynek.Item.Id), Nothing)
        CboBudynek = Cbo

        ChkNieruchomosc.Checked = Obj.Nieruchomosc.Is
        Cbo = CboNieruchomosc
        ObjApp.FillAnyCbo(Cbo, "SELECT Id, Nazwa FROM tbNieruchomosci ORDER BY Nazwa", New CListItem(Obj.Nieruchomosc.Item.Id), Nothing)
        CboNieruchomosc = Cbo

        ChkTypLokalu.Checked = Obj.TypLokalu.Is
        Cbo = CboTypLokalu
        ObjApp.FillAnyCbo(Cbo, "SELECT Id, Nazwa FROM tbTypyLokali ORDER BY Nazwa", New CListItem(Obj.TypLokalu.Item.Id), Nothing)
        CboTypLokalu = Cbo

        ChkStatusLokalu.Checked = Obj.StatusLokalu.Is
        Cbo = CboStatusLokalu
        ObjApp.FillAnyCbo(Cbo, "SELECT Id, Nazwa FROM tbStatusyLokali ORDER BY Nazwa", New CListItem(Obj.StatusLokalu.Item.Id), Nothing)
        CboStatusLokalu = Cbo

        ChkCecha.Checked = Obj.Cecha.Is
        ' The trait is stored as text rather than an Id, so it is restored through Text after the
        ' list is filled.
        ObjApp.FillCboCechyLokalu(CboCecha)
        CboCecha.Text = Obj.Cecha.Value

        ChkPlatnik.Checked = Obj.PlatnikWlasciciel.Platnik.Is
        ' Payer and owner have no list; their text boxes show ToText of the stored item and change
        ' only through the picker handlers.
        TxtPlatnik.Text = Obj.PlatnikWlasciciel.Platnik.Item.ToText

        ChkWlasciciel.Checked = Obj.PlatnikWlasciciel.Wlasciciel.Is
        TxtWlasciciel.Text = Obj.PlatnikWlasciciel.Wlasciciel.Item.ToText

        ChkTekst.Checked = Obj.Tekst.Is
        Cbo = CboTekst
        ' The enum value is concatenated into the query, so only texts of the WezwanieDoZaplaty
        ' type are listed.
        ObjApp.FillAnyCbo(Cbo, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.WezwanieDoZaplaty, New CListItem(Obj.Tekst.Tekst.Id), Nothing)
        CboTekst = Cbo

        ChkEmailSendOplaty.Checked = Obj.EmailSendOplaty.Is
        ' A value that is neither Yes nor No sets neither radio button here.
        Select Case Obj.EmailSendOplaty.Value
            Case CApp.YesNo.Yes
                RbEmailSendOplatyTak.Checked = True
            Case CApp.YesNo.No
                RbEmailSendOplatyNie.Checked = True
        End Select

    End Sub
	Protected Overrides Sub PVFillObject()

		Dim Obj As CFiltrZasoby
		Dim LstItem As CListItem

        Obj = CType(Item, CFiltrZasoby)

        ' Each Is flag is always written, but the item only when checked, so unchecking keeps the
        ' previous item in the filter; PVValidateForm fails for these six combos when they are
        ' checked with nothing selected.
        Obj.TypDokumentu.Is = ChkTypDokumentow.Checked
        If ChkTypDokumentow.Checked Then
            LstItem = CType(CboTypDokumentow.SelectedItem, CListItem)
            Obj.TypDokumentu.Typ = New CTypDokumentuCzynszowego(LstItem.Id)
        End If

        Obj.Osiedle.Is = ChkOsiedle.Checked
        If ChkOsiedle.Checked Then
            LstItem = CType(CboOsiedle.SelectedItem, CListItem)
            Obj.Osiedle.Item = New COsiedle(LstItem.Id)
        End If

        Obj.Budynek.Is = ChkBudynek.Checked
        If ChkBudynek.Checked Then
            LstItem = CType(CboBudynek.SelectedItem, CListItem)
            Obj.Budynek.Item = New CBudynek(LstItem.Id)
        End If

        Obj.Nieruchomosc.Is = ChkNieruchomosc.Checked
        If ChkNieruchomosc.Checked Then
            LstItem = CType(CboNieruchomosc.SelectedItem, CListItem)
            Obj.Nieruchomosc.Item = New CNieruchomosc(LstItem.Id)
        End If

        Obj.TypLokalu.Is = ChkTypLokalu.Checked
        If ChkTypLokalu.Checked Then
            LstItem = CType(CboTypLokalu.SelectedItem, CListItem)
            Obj.TypLokalu.Item = New CTypLokalu(LstItem.Id)
        End If

        Obj.Cecha.Is = ChkCecha.Checked
        If ChkCecha.Checked Then
            ' The value is taken from the combo's Text, so typed text that is not in the list is
            ' stored as it stands.
            Obj.Cecha.Value = CboCecha.Text
        End If

        Obj.StatusLokalu.Is = ChkStatusLokalu.Checked
        If ChkStatusLokalu.Checked Then
            LstItem = CType(CboStatusLokalu.SelectedItem, CListItem)
            Obj.StatusLokalu.Item = New CStatusLokalu(LstItem.Id)
        End If

        ' Only the flags are written here; the payer and owner items were already stored by the
        ' picker handlers at the moment of OK.
        Obj.PlatnikWlasciciel.Platnik.Is = ChkPlatnik.Checked
        Obj.PlatnikWlasciciel.Wlasciciel.Is = ChkWlasciciel.Checked

        ' Tekst.Is follows the check box; the text is written only when the box is checked and an
        ' entry is selected; otherwise it keeps the value loaded into the filter.
        Obj.Tekst.Is = ChkTekst.Checked
        If ChkTekst.Checked And CboTekst.SelectedIndex >= 0 Then
            LstItem = CType(CboTekst.SelectedItem, CListItem)
            Obj.Tekst.Tekst = New CTekst(LstItem.Id)
        End If

        Obj.EmailSendOplaty.Is = ChkEmailSendOplaty.Checked
        If ChkEmailSendOplaty.Checked Then
            ' Any state other than Tak checked, including neither radio being checked, stores No.
            If RbEmailSendOplatyTak.Checked Then
                Obj.EmailSendOplaty.Value = CApp.YesNo.Yes
            Else
                Obj.EmailSendOplaty.Value = CApp.YesNo.No
            End If
        End If

    End Sub
	Protected Overrides Sub PVKlawisze()

		MyBase.PVKlawisze()

		' Value controls follow their check boxes; the payer and owner buttons are disabled too,
		' so a picker cannot be opened for an inactive criterion.
		CboTypDokumentow.Enabled = ChkTypDokumentow.Checked

		CboOsiedle.Enabled = ChkOsiedle.Checked
		CboBudynek.Enabled = ChkBudynek.Checked
		CboNieruchomosc.Enabled = ChkNieruchomosc.Checked
		CboTypLokalu.Enabled = ChkTypLokalu.Checked

		CboCecha.Enabled = ChkCecha.Checked
		CboStatusLokalu.Enabled = ChkStatusLokalu.Checked

		TxtPlatnik.Enabled = ChkPlatnik.Checked
		BtPlatnik.Enabled = ChkPlatnik.Checked

		TxtWlasciciel.Enabled = ChkWlasciciel.Checked
		BtWlasciciel.Enabled = ChkWlasciciel.Checked

		CboTekst.Enabled = ChkTekst.Checked

        RbEmailSendOplatyTak.Enabled = ChkEmailSendOplaty.Checked
        RbEmailSendOplatyNie.Enabled = ChkEmailSendOplaty.Checked

    End Sub
	Protected Overrides Function PVValidateForm() As CRet

		' Check starts True and any failing test clears it; the trait, payer, owner, text and
		' e-mail criteria are not tested.
		Dim Check As Boolean = True

        ' A combo criterion switched on with nothing selected fails validation.
        If ChkStatusLokalu.Checked And IsNothing(CboStatusLokalu.SelectedItem) Then Check = False
        If ChkTypDokumentow.Checked And IsNothing(CboTypDokumentow.SelectedItem) Then Check = False
        If ChkOsiedle.Checked And IsNothing(CboOsiedle.SelectedItem) Then Check = False
        If ChkBudynek.Checked And IsNothing(CboBudynek.SelectedItem) Then Check = False
        If ChkNieruchomosc.Checked And IsNothing(CboNieruchomosc.SelectedItem) Then Check = False
        If ChkTypLokalu.Checked And IsNothing(CboTypLokalu.SelectedItem) Then Check = False

        ' The CRet carries only the flag and does not say which criterion failed.
        Return New CRet(Check)

    End Function

    ' PROTECTED

    Protected Overrides Sub PVOnCboBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        MyBase.PVOnCboBoxChanged(sender, e)

        ' The base handler runs first, then enabling is refreshed to match the new control state.
        PVKlawisze()

    End Sub
	Protected Overrides Sub PVOnChkBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)

		MyBase.PVOnChkBoxChanged(sender, e)

		PVKlawisze()

	End Sub
	Protected Overrides Sub PVOnButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

		' The button's Tag chooses the branch; any other tag only reaches the base handler.
		Select Case CStr(CType(sender, Button).Tag)

			Case "PLATNIK"

                ' A picker opens only when none is attached for this role, so clicking again while
                ' it is open does not open a second one; clearing fWlasciciele detaches the owner
                ' picker so its events stop arriving here.
                If IsNothing(fPlatnicy) Then
                    fWlasciciele = Nothing
                    ' Payer and owner are both picked from the Wlasciciele dictionary.
                    fPlatnicy = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
                    fPlatnicy.Show()
                    fPlatnicy.PVSetFocus()
                End If

            Case "WLASCICIEL"

                If IsNothing(fWlasciciele) Then
                    fPlatnicy = Nothing
                    fWlasciciele = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
                    fWlasciciele.Show()
                    fWlasciciele.PVSetFocus()
                End If

        End Select

		MyBase.PVOnButtonClick(sender, e)

		PVKlawisze()

	End Sub
	Protected Overrides Sub PVOnRbChanged(ByVal sender As Object, ByVal e As System.EventArgs)

		MyBase.PVOnRbChanged(sender, e)

		PVKlawisze()

	End Sub

    ' PRIVATE EVENTS

    Private Sub frmFiltrZasoby_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlatnicy = Nothing
        fWlasciciele = Nothing
    End Sub

    Private Sub fPlatnicy_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlatnicy.PVFormEvent

        Dim ObjP As CFiltrZasoby

        ' The handler updates the filter directly rather than waiting for PVFillObject.
        ObjP = CType(Item, CFiltrZasoby)

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                ' Clearing the field on close lets the next PLATNIK click open a new picker.
                fPlatnicy = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                ' The picker stays attached after OK, so each further pick overwrites the payer in
                ' the filter and the text box.
                ObjP.PlatnikWlasciciel.Platnik.Item = CType(e.Item, CBaseDbObject)

                TxtPlatnik.Text = ObjP.PlatnikWlasciciel.Platnik.Item.ToText

        End Select

    End Sub
	Private Sub fWlasciciele_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fWlasciciele.PVFormEvent

        Dim Obj As CFiltrZasoby

        Obj = CType(Item, CFiltrZasoby)

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                ' Clearing the field on close lets the next WLASCICIEL click open a new picker.
                fWlasciciele = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                ' e.Item is cast to CBaseDbObject and stored at once; later picks overwrite it.
                Obj.PlatnikWlasciciel.Wlasciciel.Item = CType(e.Item, CBaseDbObject)

                TxtWlasciciel.Text = Obj.PlatnikWlasciciel.Wlasciciel.Item.ToText

        End Select

    End Sub

End Class
