''' <summary>
''' Edit form for a CPlatnikLokalu item, which is the payer, owner and optional receiver of a unit,
''' plus an optional alternative debit account. PVFillForm copies the item into the controls and
''' into private selection fields. Child picker forms raise PVFormEvent, and their OK handlers
''' replace those fields. After every change PVKlawisze runs PVValidateForm, and OK/Save are enabled
''' only when it passes. PVFillObject writes the fields back to the item. Each picker reference is
''' cleared when its form closes, so the matching button can open a new picker.
''' </summary>
Public NotInheritable Class frmPlatnikLokalu

	''' <summary>
	''' Selections are held as new objects built from the chosen Id, not as the picker's own object;
	''' Nothing means nothing chosen yet, and validation fails for payer and owner.
	''' </summary>
	Private mvarWlasciciel As CPozycjaSlownika = Nothing
	Private mvarPlatnik As CPozycjaSlownika = Nothing
	Private mvarOdbiorca As CPozycjaSlownika = Nothing
	Private mvarKontoWn As CKonto = Nothing

#Region "PV Form obligatory functions"

	'Form Sub/Functions	
	Protected Overrides Sub PVFillForm()
		Dim item As CPlatnikLokalu = CType(Me.Item, CPlatnikLokalu)

		Me.Text = item.FriendName

		Me.DtDataOd.Value = item.DataOd

		' A DateTimePicker throws if Value is set above MaxDate, so an open-ended or far-future
		' end date is clamped to MaxDate.
		If item.DataDo > Me.DtDataDo.MaxDate Then
			Me.DtDataDo.Value = Me.DtDataDo.MaxDate
		Else
			Me.DtDataDo.Value = item.DataDo
		End If


		Me.TxtPlatnik.Text = item.Platnik.Nazwa
		Me.TxtWlasciciel.Text = item.Wlasciciel.Nazwa

		' An Id of 0 or less leaves the field Nothing, so the form stays invalid until the user
		' picks a valid entry.
		If item.Platnik.Id > 0 Then Me.mvarPlatnik = New CPozycjaSlownika(item.Platnik.Id)
		If item.Wlasciciel.Id > 0 Then Me.mvarWlasciciel = New CPozycjaSlownika(item.Wlasciciel.Id)

		If Not IsNothing(item.Odbiorca) Then
			Me.mvarOdbiorca = New CPozycjaSlownika(item.Odbiorca.Id)
			Me.TxtOdbiorca.Text = item.Odbiorca.Nazwa
			' Setting Checked raises ChkOdbiorca_CheckedChanged; when there is no receiver the box
			' is not touched.
			Me.ChkOdbiorca.Checked = True
		Else
			Me.TxtOdbiorca.Text = ""
		End If

		Me.ChkInneKontoWn.Checked = (item.InneKontoWn = CApp.YesNo.Yes)

		If (item.InneKontoWn = CApp.YesNo.Yes And item.NrKontaWn <> "") Then
			Me.mvarKontoWn = New CKonto(item.NrKontaWn, "")
			' An account number that resolves to Id 0 counts as not found; with the checkbox still
			' set, validation then fails until a valid account is picked.
			If Me.mvarKontoWn.Id = 0 Then Me.mvarKontoWn = Nothing
		End If

		Me.FillNrKontaWn()
	End Sub

	Private Sub FillNrKontaWn()
		Dim item As CPlatnikLokalu = CType(Me.Item, CPlatnikLokalu)

		If Not IsNothing(Me.mvarKontoWn) Then
			Me.LblKontoWn.Text = Me.mvarKontoWn.NrKonta & " " & Me.mvarKontoWn.Nazwa
		Else
			Me.LblKontoWn.Text = ""
		End If

		' Both the label and the button states are refreshed, so every caller of this method also
		' revalidates.
		Me.PVKlawisze()
	End Sub

	Protected Overrides Sub PVFillObject()
		Dim item As CPlatnikLokalu = CType(Me.Item, CPlatnikLokalu)

		item.DataOd = Me.DtDataOd.Value.Date
		item.DataDo = Me.DtDataDo.Value.Date

		' This relies on validation having passed: with mvarPlatnik or mvarWlasciciel still
		' Nothing, reading Id throws a NullReferenceException.
		item.Platnik = New CPozycjaSlownika(Me.mvarPlatnik.Id)
		item.Wlasciciel = New CPozycjaSlownika(Me.mvarWlasciciel.Id)

		If Not IsNothing(Me.mvarOdbiorca) Then
			item.Odbiorca = New CPozycjaSlownika(Me.mvarOdbiorca.Id)
		Else
			item.Odbiorca = Nothing
		End If

		' The account is saved only when the box is checked and an account is chosen. An account
		' picked and then unchecked is dropped: InneKontoWn becomes No and NrKontaWn becomes "".
		If Me.ChkInneKontoWn.Checked And Not IsNothing(Me.mvarKontoWn) Then
			item.InneKontoWn = CApp.YesNo.Yes
		Else
			item.InneKontoWn = CApp.YesNo.No
		End If

		If Me.ChkInneKontoWn.Checked And Not IsNothing(Me.mvarKontoWn) Then
			item.NrKontaWn = Me.mvarKontoWn.NrKonta
		Else
			item.NrKontaWn = ""
		End If
	End Sub

	Protected Overrides Sub PVKlawisze()
		Me.TxtOdbiorca.Enabled = Me.ChkOdbiorca.Checked
		Me.BtOdbiorca.Enabled = Me.ChkOdbiorca.Checked
		Me.BtKontoWn.Enabled = Me.ChkInneKontoWn.Checked

		' Validation runs on every refresh, so button states always follow the current selections.
		Dim Result As Boolean = Me.PVValidateForm.BResult

		Me.BtOk.Enabled = Result
		Me.BtSave.Enabled = Result
	End Sub

	Protected Overrides Function PVValidateForm() As CRet
		Dim item As CPlatnikLokalu = CType(Me.Item, CPlatnikLokalu)
		Dim bResult As Boolean = True

		' This compares the full DateTime values, including their time parts, while PVFillObject
		' stores only the dates.
		If DtDataOd.Value > DtDataDo.Value Then bResult = False

		If IsNothing(Me.mvarPlatnik) OrElse IsNothing(Me.mvarPlatnik.Slownik) Then
			bResult = False
		Else
			' Payer and owner must come from the dictionary of the parent unit's building, which
			' is also the dictionary the pickers are opened on.
			If CType(item.Parent, CLokal).Budynek.Slownik.Id <> Me.mvarPlatnik.Slownik.Id Then bResult = False
		End If

		If IsNothing(Me.mvarWlasciciel) OrElse IsNothing(Me.mvarWlasciciel.Slownik) Then
			bResult = False
		Else
			If CType(item.Parent, CLokal).Budynek.Slownik.Id <> Me.mvarWlasciciel.Slownik.Id Then bResult = False
		End If

		' Returns at once, which has the same effect as setting bResult to False.
		If Me.ChkOdbiorca.Checked AndAlso IsNothing(Me.mvarOdbiorca) Then Return New CRet(False)

		If Me.ChkInneKontoWn.Checked AndAlso IsNothing(Me.mvarKontoWn) Then bResult = False

		Return New CRet(bResult)
	End Function

	'Form controls events
	Private Sub BtPlatnik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPlatnik.Click
		Dim item As CPlatnikLokalu = CType(Me.Item, CPlatnikLokalu)

		' Only one payer picker can be open at a time, so a click while it is open does nothing.
		If IsNothing(Me.fPozycjeSlownikaPlatnik) Then
			' Clearing the owner picker reference unhooks its WithEvents handler, so an owner
			' picker still open on screen can no longer change the owner.
			Me.fPozycjeSlownikaWlasciciel = Nothing
			Me.fPozycjeSlownikaPlatnik = ObjApp.fPozycjeSlownika(CType(item.Parent, CLokal).Budynek.Slownik)
			Me.fPozycjeSlownikaPlatnik.Show()
			Me.fPozycjeSlownikaPlatnik.SetFocus()
		End If
	End Sub

	Private Sub BtWlasciciel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtWlasciciel.Click
		Dim item As CPlatnikLokalu = CType(Me.Item, CPlatnikLokalu)

		If IsNothing(Me.fPozycjeSlownikaWlasciciel) Then
			Me.fPozycjeSlownikaPlatnik = Nothing
			Me.fPozycjeSlownikaWlasciciel = ObjApp.fPozycjeSlownika(CType(item.Parent, CLokal).Budynek.Slownik)
			Me.fPozycjeSlownikaWlasciciel.Show()
			Me.fPozycjeSlownikaWlasciciel.SetFocus()
		End If
	End Sub

	Private Sub BtOdbiorca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOdbiorca.Click
		Dim item As CPlatnikLokalu = CType(Me.Item, CPlatnikLokalu)

		' Without the view role on dictionaries the click silently does nothing.
		If (ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)) Then
			If IsNothing(Me.fPozycjeSlownikow) Then
				Me.fPozycjeSlownikow = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
				Me.fPozycjeSlownikow.Show()
				Me.fPozycjeSlownikow.PVSetFocus()
			End If
		End If
	End Sub

	Private Sub frmPlatnikLokalu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' Assigning Nothing to WithEvents fields detaches their handlers, so pickers left open
		' cannot update this closed form.
		fPozycjeSlownikaWlasciciel = Nothing
		fPozycjeSlownikaPlatnik = Nothing
		fPozycjeSlownikow = Nothing
		fPlanKont = Nothing
	End Sub

	Private WithEvents fPozycjeSlownikaWlasciciel As frmPozycjeSlownika

	Private Sub fPozycjeSlownikaWlasciciel_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjeSlownikaWlasciciel.PVFormEvent
		Select Case e.Event
			Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
				Dim pozycja As CPozycjaSlownika = CType(e.Item, CPozycjaSlownika)
				mvarWlasciciel = New CPozycjaSlownika(pozycja.Id)
				Me.TxtWlasciciel.Text = Me.mvarWlasciciel.Nazwa

			Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
				Me.fPozycjeSlownikaWlasciciel = Nothing
		End Select

		Me.PVKlawisze()
	End Sub

	Private WithEvents fPozycjeSlownikaPlatnik As frmPozycjeSlownika

	Private Sub fPozycjeSlownikPlatnik_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjeSlownikaPlatnik.PVFormEvent
		Select Case e.Event
			Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
				Dim pozycja As CPozycjaSlownika = CType(e.Item, CPozycjaSlownika)
				mvarPlatnik = New CPozycjaSlownika(pozycja.Id)
				Me.TxtPlatnik.Text = Me.mvarPlatnik.Nazwa

				' Picking a payer also fills an empty owner with the same entry. For example, with
				' the owner unset, choosing payer Id 7 sets both the payer and the owner to Id 7.
				If IsNothing(mvarWlasciciel) Then
					mvarWlasciciel = New CPozycjaSlownika(pozycja.Id)
					Me.TxtWlasciciel.Text = Me.mvarWlasciciel.Nazwa
				End If

			Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
				Me.fPozycjeSlownikaPlatnik = Nothing
		End Select

		Me.PVKlawisze()
	End Sub

	Private WithEvents fPozycjeSlownikow As frmPozycjeSlownikow

	Private Sub fPozycjeSlownikow_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPozycjeSlownikow.PVFormEvent
		Select Case e.Event
			Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
				Dim pozycja As CPozycjaSlownika = CType(e.Item, CPozycjaSlownika)
				mvarOdbiorca = New CPozycjaSlownika(pozycja.Id)
				Me.TxtOdbiorca.Text = Me.mvarOdbiorca.Nazwa

			Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
				Me.fPozycjeSlownikow = Nothing
		End Select

		Me.PVKlawisze()
	End Sub

	Private Sub ChkOdbiorca_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOdbiorca.CheckedChanged
		' Unchecking the box discards the receiver; checking it again requires a new pick before
		' the form can validate.
		If Not Me.ChkOdbiorca.Checked Then
			Me.mvarOdbiorca = Nothing
			Me.TxtOdbiorca.Text = ""
		End If
		Me.PVKlawisze()
	End Sub

	'Form controls events
	Private Sub BtKontoWn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKontoWn.Click
		Dim item As CPlatnikLokalu = CType(Me.Item, CPlatnikLokalu)

		If IsNothing(Me.fPlanKont) Then
			Me.fPlanKont = ObjApp.FrmPlanKont
			Me.fPlanKont.Show()
			Me.fPlanKont.PVSetFocus()
		End If
	End Sub

	Private WithEvents fPlanKont As frmPlanKont

	Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPlanKont.PVFormEvent
		Dim item As CPlatnikLokalu = CType(Me.Item, CPlatnikLokalu)

		Select Case e.Event
			Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
				Dim Konto As CKonto = CType(e.Item, CKonto)

				' Only dictionary-entry accounts are accepted. Any other choice clears a
				' previously chosen account and shows a warning, leaving the form invalid while
				' the box is checked.
				If Konto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
					mvarKontoWn = New CKonto(Konto.NrKonta, "")
				Else
					mvarKontoWn = Nothing
					MsgBox("Wskazane konto nie jest kontem słownikowym osoby/kontrahenta!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Wybór konta WN")
				End If

				Me.FillNrKontaWn()

			Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
				Me.fPlanKont = Nothing
		End Select

		Me.PVKlawisze()
	End Sub

	Private Sub ChkInneKontoWn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkInneKontoWn.CheckedChanged
		' Toggling the box keeps mvarKontoWn unchanged; PVFillObject ignores the account while the
		' box is unchecked.
		Me.PVKlawisze()
	End Sub

#End Region

End Class
