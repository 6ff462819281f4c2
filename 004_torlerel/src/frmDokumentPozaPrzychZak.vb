''' <summary>
''' Edits one off-balance document of CDokumentPozaksiegowy held in Item. PVFillForm copies the
''' object into the controls, PVFillObject copies them back, and PVKlawisze sets which controls are
''' enabled from the document's state and from PVValidateForm. Two child windows report back through
''' their PVFormEvent: the VAT document form attaches, updates or releases the linked VAT document,
''' and the account picker sets the counterparty entry. Each handler ends in PVKlawisze so the
''' buttons follow the new state.
''' </summary>
Public Class frmDokumentPozaPrzychZak
	Inherits frmBaseDbItem

#Region "Zmienne lokalne"

	''' <summary>
	''' Set only while a VAT form opened from here is alive and cleared on its close event, so the
	''' VAT buttons never open a second one.
	''' </summary>
	Private WithEvents fDokumentVat As frmDokumentVat
	''' <summary>
	''' The picker comes from ObjApp.fPlanKontPoza and is cleared on its close event and on this
	''' form's close, which ends delivery of its events here.
	''' </summary>
	Private WithEvents fKontaPoza As frmPlanKontPoza

#End Region

	Protected Overrides Sub PVFillForm()
		Dim lObjDokument As CDokumentPozaksiegowy
		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		' The VAT document is loaded first so that FillTxtVat at the end sees it.
		lObjDokument.FillDokumentVat()
		'Okres
		With lObjDokument
			' The Id clause keeps the document's own period in the list even when it fails the
			' status and month filter, so the current value can still be preselected; otherwise
			' only rows with Status 0 and Miesiac above zero appear.
			ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Id = " & .Okres.Id & " OR (Status = 0 AND Miesiac > 0) ORDER BY Rok, Miesiac", New CListItem(.Okres.Id), Nothing)

			'Status = 0 -> Rok zwykly
			Text = lObjDokument.FriendName() & " - " & lObjDokument.TypDokumentu.Nazwa
			DtDataDokumentu.Value = .DataDokumentu
			DtDataZdarzenia.Value = .DataZdarzenia
			DtTerminPlatnosci.Value = .TerminPlatnosci
			TxtNrDokumentu.Text = .NrDokumentu
			TxtTresc.Text = .Tresc
			FillTxtKontrahent()
			TxtKwota.Text = Format(.ZapisP.Kwota, "### ### ##0.00")
			' The account list depends on the document role, and each query filters on a different
			' type value. The current account is always included by Id. For any other role the
			' combo is not filled.
			Select Case .TypDokumentu.Rola
				Case CTypDokumentuPozaksiegowego.eRole.Koszty
					ObjApp.FillAnyCbo(CboKonto, "SELECT tbKontaPozaksiegowe.Id, tbKontaPozaksiegowe.NrKonta + '  ' + tbKontaPozaksiegowe.Nazwa AS Nazwa FROM tbKontaPozaksiegowe INNER JOIN tbTypyKontPoza ON tbKontaPozaksiegowe.IdTypu = tbTypyKontPoza.Id WHERE tbKontaPozaksiegowe.Id = " & .ZapisP.Konto.Id & " OR (tbTypyKontPoza.Typ = 3) ORDER BY tbKontaPozaksiegowe.NrKontaValue", New CListItem(.ZapisP.Konto.Id), Nothing)
				Case CTypDokumentuPozaksiegowego.eRole.Przychody
					ObjApp.FillAnyCbo(CboKonto, "SELECT tbKontaPozaksiegowe.Id, tbKontaPozaksiegowe.NrKonta + '  ' + tbKontaPozaksiegowe.Nazwa AS Nazwa FROM tbKontaPozaksiegowe INNER JOIN tbTypyKontPoza ON tbKontaPozaksiegowe.IdTypu = tbTypyKontPoza.Id WHERE tbKontaPozaksiegowe.Id = " & .ZapisP.Konto.Id & " OR (tbTypyKontPoza.Typ = 4) ORDER BY tbKontaPozaksiegowe.NrKontaValue", New CListItem(.ZapisP.Konto.Id), Nothing)
			End Select
			FillTxtVat()
		End With
	End Sub

	''' <summary>
	''' Describes the counterparty entry: name, street and post office come from its dictionary
	''' position when the account is of that kind, otherwise a prompt pointing at the button.
	''' </summary>
	Private Sub FillTxtKontrahent()
		Dim lObjDokument As CDokumentPozaksiegowy
		Dim lObjZapis As CZapisPozaksiegowy

		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		lObjZapis = lObjDokument.ZapisKontrahent()
		If lObjZapis.Konto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
			TxtKontrahent.Text = lObjZapis.Konto.PozycjaSlownika.Nazwa & ", " & lObjZapis.Konto.PozycjaSlownika.Ulica & ", " & lObjZapis.Konto.PozycjaSlownika.Poczta
		Else
			TxtKontrahent.Text = "Wybierz kontrahenta ->"
		End If
	End Sub

	''' <summary>
	''' Shows the VAT document's net, VAT and gross values, or zeros in the same format when none is
	''' linked.
	''' </summary>
	Private Sub FillTxtVat()
		Dim lObjDokument As CDokumentPozaksiegowy

		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		If Not IsNothing(lObjDokument.DokumentVat()) Then
			TxtVatNetto.Text = Format(lObjDokument.DokumentVat.WrNetto, "### ### ##0.00")
			TxtVatVat.Text = Format(lObjDokument.DokumentVat.WrVat, "### ### ##0.00")
			TxtVatBrutto.Text = Format(lObjDokument.DokumentVat.WrBrutto, "### ### ##0.00")
		Else
			TxtVatNetto.Text = Format(0, "### ### ##0.00")
			TxtVatVat.Text = Format(0, "### ### ##0.00")
			TxtVatBrutto.Text = Format(0, "### ### ##0.00")
		End If
	End Sub

	''' <summary>
	''' Writes the controls back into two entries: ZapisP gets the chosen account, the amount and
	''' the description, and the counterparty entry gets the description and a signed amount. The
	''' document number is written only when the type is not auto-numbered.
	''' </summary>
	Protected Overrides Sub PVFillObject()
		Dim lObjDokument As CDokumentPozaksiegowy
		Dim lObjZapis As CZapisPozaksiegowy

		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		With lObjDokument
			.Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
			.DataDokumentu = DtDataDokumentu.Value
			.DataZdarzenia = DtDataZdarzenia.Value
			.TerminPlatnosci = DtTerminPlatnosci.Value
			If .TypDokumentu.AutoNumer = CApp.YesNo.No Then .NrDokumentu = TxtNrDokumentu.Text
			.Tresc = TxtTresc.Text
			lObjZapis = Nothing
			lObjZapis = .ZapisP()
			lObjZapis.Konto = New CKontoPozaksiegowe(CType(CboKonto.SelectedItem, CListItem).Id, 0)
			lObjZapis.Kwota = PVToDecimal(TxtKwota.Text, 2)
			lObjZapis.Opis = TxtTresc.Text
			lObjZapis = .ZapisKontrahent()
			lObjZapis.Opis = TxtTresc.Text
			'Kwota kontrahenta
			Select Case .TypDokumentu.Rola
				Case CTypDokumentuPozaksiegowego.eRole.Koszty
					lObjZapis.Kwota = PVToDecimal(TxtKwota.Text, 2)
				Case CTypDokumentuPozaksiegowego.eRole.Przychody
					lObjZapis.Kwota = PVToDecimal(TxtKwota.Text, 2) * (-1)
				Case Else
			End Select
		End With
	End Sub

	''' <summary>
	''' A document is modifiable when it is not in the books and nothing references it, and open
	''' when it is also modifiable and its settlements are not yet settled. A Bo document in a
	''' month-0 period locks the period and both dates.
	''' </summary>
	Protected Overrides Sub PVKlawisze()
		Dim lObjDokument As CDokumentPozaksiegowy
		Dim lIsValidate As Boolean
		Dim lIsModify As Boolean
		Dim lIsOpen As Boolean
		Dim lIsMiesOtw As Boolean

		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		MyBase.PVKlawisze()
		lIsModify = Not lObjDokument.Ksiegi And lObjDokument.RefItems.Count = 0
		lIsOpen = lIsModify And Not lObjDokument.RozrachunkiRozliczone()
		lIsMiesOtw = lObjDokument.Okres.Miesiac = 0 And lObjDokument.TypDokumentu.Rola = CTypDokumentuPozaksiegowego.eRole.Bo

		' The period can be chosen only for a document not yet saved (Id 0).
		Me.CboOkres.Enabled = lObjDokument.Id = 0 And Not lIsMiesOtw
		Me.DtDataDokumentu.Enabled = lIsOpen And Not lIsMiesOtw
		Me.DtDataZdarzenia.Enabled = lIsOpen And Not lIsMiesOtw
		Me.TxtNrDokumentu.Enabled = lObjDokument.TypDokumentu.AutoNumer = CApp.YesNo.No And lIsOpen
		Me.TxtTresc.Enabled = lIsOpen
		Me.DtTerminPlatnosci.Enabled = lIsOpen
		Me.TxtKwota.Enabled = lIsOpen
		Me.CboKonto.Enabled = lIsOpen
		' The counterparty can be picked only while its entry still has account Id 0. After a
		' pick, the button stays off.
		Me.BtKontrahent.Enabled = lIsOpen AndAlso lObjDokument.ZapisKontrahent.Konto.Id = 0

		' The VAT button toggles between add and delete. Adding also needs a saved document (Id
		' above zero), while deleting needs only the status, a non-zero month and a VAT-enabled
		' type.
		If IsNothing(lObjDokument.DokumentVat) Then
			Me.BtVatAddDelete.Text = "Wprowadź"
			Me.BtVatAddDelete.Enabled = lObjDokument.Id > 0 And lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And lObjDokument.Okres.Miesiac <> 0 And lObjDokument.TypDokumentu.Vat = CApp.YesNo.Yes
			Me.BtVatOpen.Enabled = False
		Else
			Me.BtVatAddDelete.Text = "Usuń"
			Me.BtVatAddDelete.Enabled = lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And lObjDokument.Okres.Miesiac <> 0 And lObjDokument.TypDokumentu.Vat = CApp.YesNo.Yes
			Me.BtVatOpen.Enabled = lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And lObjDokument.Okres.Miesiac <> 0
		End If
		' Validation runs on every refresh, and its result gates OK and Save together with
		' modifiability.
		lIsValidate = PVValidateForm.BResult
		Me.BtOk.Enabled = lIsValidate And lIsModify
		Me.BtSave.Enabled = lIsValidate And lIsModify
	End Sub

	''' <summary>
	''' Missing type, period or manual number stops the checks at once and returns a message. A
	''' document date outside the selected period's MinDate to MaxDate range fails with no message,
	''' which only disables OK and Save.
	''' </summary>
	Protected Overrides Function PVValidateForm() As CRet
		Dim lObjOkres As COkres
		Dim lObjDokument As CDokumentPozaksiegowy
		Dim lRetVal As Boolean

		lRetVal = True
		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		If IsNothing(lObjDokument.TypDokumentu) Then
			Return New CRet(False, "Nie wybrano typu dokumentu!")
		ElseIf IsNothing(CboOkres.SelectedItem) Then
			Return New CRet(False, "Nie wybrano okresu księgowego!")
		ElseIf lObjDokument.TypDokumentu.AutoNumer = CApp.YesNo.No And Trim(TxtNrDokumentu.Text) = "" Then
			Return New CRet(False, "Brak numeru dokumentu!")
		End If

		If Not IsNothing(CboOkres.SelectedItem) Then
			lObjOkres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
			If DtDataDokumentu.Value < lObjOkres.MinDate() Or DtDataDokumentu.Value > lObjOkres.MaxDate() Then
				'Szerokie sprawdzanie- Data dokumentu może być dowolna pod warunkiem, że mieści się w okresie rozliczeniowym.
				lRetVal = False
			End If
		End If

		Return New CRet(lRetVal)
	End Function

	''' <summary>
	''' OK and Save first run the object's own Save validation. Only if it passes does the base
	''' class store the document; otherwise the reason is shown and nothing is written. The caption
	''' is rebuilt either way from the symbol and the current number.
	''' </summary>
	Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
		Dim lRet As New CRet
		Dim lObjDokument As CDokumentPozaksiegowy

		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		Select Case lStrTag
			Case "OK", "SAVE"
				lRet = lObjDokument.Validate(CBaseDbObject.eValidateType.Save)
				If lRet.BResult() Then
					lRet = MyBase.PVButtonClick(lStrTag) 'Zapisanie w bazie danych
				Else
					lRet.MessageBox("", MsgBoxStyle.Information)
				End If
				Text = lObjDokument.FriendName() & " " & lObjDokument.TypDokumentu.Symbol & " " & lObjDokument.NrDokumentu
			Case Else
				lRet = MyBase.PVButtonClick(lStrTag)
		End Select

		Return lRet
	End Function

	''' <summary>
	''' Add and update events make the returned item the document's VAT document and refresh the
	''' totals. The close event frees the reference so the buttons can open a new form.
	''' </summary>
	Private Sub fDokumentVat_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDokumentVat.PVFormEvent
		Dim lObjDokument As CDokumentPozaksiegowy

		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		Select Case e.Event
			Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
				fDokumentVat = Nothing
			Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
				lObjDokument.DokumentVat = CType(e.Item, CDokumentVat)
				FillTxtVat()
			Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
				lObjDokument.DokumentVat = CType(e.Item, CDokumentVat)
				FillTxtVat()
		End Select
		PVKlawisze()
	End Sub

	''' <summary>
	''' With no VAT document, a new one is prefilled and shown, but it is attached to this document
	''' only when the child form raises its add event. With an existing one, it is deleted or simply
	''' detached.
	''' </summary>
	Private Sub BtVatAddDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVatAddDelete.Click
		Dim lObjDokument As CDokumentPozaksiegowy
		Dim lObjPozycjaSlownka As CPozycjaSlownika
		Dim lObjKonto As CKontoPozaksiegowe
		Dim lObjRet As CRet
		Dim ObjDokumentVat As CDokumentVat
		Dim lObjRejestr As CRejestrVat

		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		lObjPozycjaSlownka = Nothing
		lObjKonto = Nothing
		lObjRet = Nothing
		ObjDokumentVat = Nothing
		lObjRejestr = Nothing


		If IsNothing(lObjDokument.DokumentVat) Then
			' Nothing happens while a VAT form from here is still open.
			If IsNothing(fDokumentVat) Then
				'Tworzenie nowego dokumentu vat
				ObjDokumentVat = New CDokumentVat(lObjDokument)
				With ObjDokumentVat
					.DataDokumentu = lObjDokument.DataDokumentu
					.DataZdarzenia = lObjDokument.DataZdarzenia
					.NrDokumentu = lObjDokument.NrDokumentu
					'Domyślny vat uzależniony od tego czy dok to zakup czy sprzedaz
					Select Case lObjDokument.TypDokumentu.Rola
						Case CTypDokumentuPozaksiegowego.eRole.Przychody
							lObjRejestr = ObjApp.RejestryVat.GetItemByRodzaj(CRejestrVat.eRodzajVat.Sprzedaz)
						Case CTypDokumentuPozaksiegowego.eRole.Koszty
							lObjRejestr = ObjApp.RejestryVat.GetItemByRodzaj(CRejestrVat.eRodzajVat.Zakup)
					End Select
					If Not IsNothing(lObjRejestr) Then .RejestrVat = lObjRejestr
					'Jesli konto kontrahenta jest kontem analitycznym slownika, to
					' jego pozycja slownika staje sie pozycja dokumentu vat.
					lObjKonto = CType(lObjDokument.ZapisKontrahent.Konto, CKontoPozaksiegowe)
					' The VAT document gets a new CPozycjaSlownika built from the counterparty's
					' dictionary position Id, and only when the counterparty account is of that
					' kind.
					If lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
						lObjPozycjaSlownka = lObjKonto.PozycjaSlownika
					End If
					If Not IsNothing(lObjPozycjaSlownka) Then
						.PozycjaSlownika = New CPozycjaSlownika(lObjPozycjaSlownka.Id)
					End If
				End With
				' Mamy zeobiekt DV jest referencyjny, wiec nie trzeba go przekazywac przez tablice,DokumentVat.Id = 0 nie powoduje bledow
				fDokumentVat = New frmDokumentVat
				fDokumentVat.Item = ObjDokumentVat
				fDokumentVat.Show()
				fDokumentVat.PVSetFocus("DEFAULT")
			End If
		Else 'Kasacja dokumentu vat zależy od Id
			' A saved VAT document is deleted only after confirmation, where No is the default. Id
			' 0 means it was never stored, so it is just detached without asking.
			If lObjDokument.DokumentVat.Id > 0 Then
				If MsgBox("Usunąć dokument z rejestru vat?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Dokument vat") = MsgBoxResult.Yes Then
					' The delete runs in a transaction: on success it is committed and the link is
					' dropped, on failure it is rolled back and the VAT document stays attached.
					lObjDokument.DokumentVat.BeginTrans()
					lObjRet = lObjDokument.DokumentVat.Delete()
					If lObjRet.BResult Then
						lObjDokument.DokumentVat.CommitTrans()
						lObjDokument.DokumentVat = Nothing
					Else
						lObjDokument.DokumentVat.RollbackTrans()
					End If
				End If
			Else
				lObjDokument.DokumentVat = Nothing
			End If
			FillTxtVat()
			PVKlawisze()
		End If
	End Sub

	''' <summary>
	''' Opens the linked VAT document in a child form, passing the same object, so edits there act
	''' on it directly. Nothing happens while a VAT form is already open.
	''' </summary>
	Private Sub BtVatOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVatOpen.Click
		Dim lObjDokument As CDokumentPozaksiegowy

		lObjDokument = CType(Item, CDokumentPozaksiegowy)

		If Not IsNothing(lObjDokument.DokumentVat) Then
			If IsNothing(fDokumentVat) Then
				' Mamy zeobiekt DV jest referencyjny, wiec nie trzeba go przekazywac przez tablice,DokumentVat.Id = 0 nie powoduje bledow
				fDokumentVat = New frmDokumentVat
				fDokumentVat.Item = lObjDokument.DokumentVat
				fDokumentVat.Show()
				fDokumentVat.PVSetFocus("DEFAULT")
			End If
		End If
	End Sub

	''' <summary>
	''' The chosen account comes back through fKontaPoza_PVFormEvent rather than as a return value.
	''' </summary>
	Private Sub BtKontrahent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKontrahent.Click
		fKontaPoza = ObjApp.fPlanKontPoza()
		fKontaPoza.Show()
		fKontaPoza.PVSetFocus()
	End Sub

	Private Sub frmDokumentPozaPrzychZak_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' Detach from the shared form so its later picks do not reach this window.
		fKontaPoza = Nothing
	End Sub

	''' <summary>
	''' On OK, only an account whose type is Rozrachunki becomes the counterparty entry's account.
	''' Any other choice shows a message and changes nothing.
	''' </summary>
	Private Sub fKontaPoza_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fKontaPoza.PVFormEvent
		Dim lObjKonto As CKontoPozaksiegowe
		Dim lObjZapis As CZapisPozaksiegowy
		Dim lObjDokument As CDokumentPozaksiegowy

		lObjDokument = CType(Item, CDokumentPozaksiegowy)
		Select Case e.Event
			Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
				lObjKonto = CType(e.Item, CKontoPozaksiegowe)
				Select Case lObjKonto.Typ.Typ
					Case CTypKontaPoza.eTypPozaksiegowy.Rozrachunki
						lObjZapis = lObjDokument.ZapisKontrahent
						lObjZapis.Konto = lObjKonto
						FillTxtKontrahent()
					Case Else
						MsgBox("Musisz wybrać konto kontrahenta.")
				End Select
			Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
				fKontaPoza = Nothing
		End Select
		PVKlawisze()
	End Sub

End Class
