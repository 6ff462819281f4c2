''' <summary>
''' Edits one position of a reading: the premises, payer, meter, reading date, and previous and
''' current meter states. PVFillForm copies the item into the controls and PVFillObject copies them
''' back. On each key-state check, OK and Save are enabled only while both states are numeric and
''' the current state is not negative.
''' </summary>
Public NotInheritable Class frmPozycjaOdczytu

	Protected Overrides Sub PVFillForm()

		Dim lObjPoz As COdczyt.CPozycjaOdczytu = Me.Item

		Me.Text = lObjPoz.FriendName()
		TxtLokal.Text = lObjPoz.Lokal.TypLokalu.Nazwa & " nr " & lObjPoz.Lokal.NrLokalu
		TxtPlatnik.Text = lObjPoz.Platnik.Nazwa & ", " & lObjPoz.Platnik.Adres
		TxtMiernik.Text = lObjPoz.Miernik.TypMiernika.Symbol & " " & lObjPoz.Miernik.NrMiernika
		' The earliest allowed date comes from the parent reading's DataOd and the system date.
		' The latest is the end of the system date's year.
		DtDataOdczytu.MinDate = CApp.PVDataMniejsza(CType(lObjPoz.Parent, COdczyt).DataOd.Date, ObjApp.DataSystemowa)
		DtDataOdczytu.MaxDate = CApp.MaxDateOfYear(ObjApp.DataSystemowa)
		' States are shown with four decimals and a literal space before the last three
		' whole-number digits.
		TxtStanPop.Text = Format(lObjPoz.StanPop, "### ##0.0000")
		' The value is set only after MinDate and MaxDate, because a DateTimePicker rejects a
		' value outside its current range.
		DtDataOdczytu.Value = lObjPoz.DataOdczytu.Date
		TxtStanAkt.Text = Format(lObjPoz.StanAkt, "### ##0.0000")

	End Sub

	Protected Overrides Sub PVFillObject()

		Dim lObjPoz As COdczyt.CPozycjaOdczytu = Me.Item

		' Four decimal places are used here as well, to match the display format.
		lObjPoz.StanPop = PVToDecimal(TxtStanPop.Text, 4)
		lObjPoz.StanAkt = PVToDecimal(TxtStanAkt.Text, 4)
		lObjPoz.DataOdczytu = DtDataOdczytu.Value

	End Sub

	Protected Overrides Sub PVKlawisze()
		Dim lObjRet As CRet = PVValidateForm()

		BtOk.Enabled = lObjRet.BResult
		BtSave.Enabled = lObjRet.BResult

	End Sub

	Protected Overrides Function PVValidateForm() As CRet

		Dim lBResult As Boolean = True

		If IsNumeric(TxtStanPop.Text) And IsNumeric(TxtStanAkt.Text) Then
			' Only the current state is checked for a negative value. The previous state only has
			' to be numeric.
			If PVToDecimal(TxtStanAkt.Text, 4) < 0 Then lBResult = False
		Else
			lBResult = False
		End If

		Return New CRet(lBResult)

	End Function
End Class
