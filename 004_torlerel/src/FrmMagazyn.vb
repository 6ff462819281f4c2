' Edits a CMagazyn item on a form derived from frmBaseDbItem. PVFillForm copies the item's fields
' into the controls, and PVFillObject writes them back. PVKlawisze sets which controls and buttons
' are enabled, based on the item's Id, the chosen price mode and PVValidateForm. Three account
' fields are filled from the shared ObjApp.FrmPlanKont window. Each opening button assigns that
' window to one of three WithEvents fields and clears the other two, so only the handler for the
' field that opened it receives its PVFormEvent.
Option Explicit On


Public NotInheritable Class frmMagazyn
    Inherits frmBaseDbItem

    Protected Overrides Sub PVFillForm()
        Dim my As CMagazyn
        my = Item
        Me.Text = my.FriendName()

        TxtSymbol.Text = my.Symbol
        TxtNazwa.Text = my.Nazwa
        TxtSort.Text = my.Sort
        ' The checkbox is ticked only for eTyp.Odlegly, and PVFillObject saves any unticked state
        ' as Lokalny.
        ChkOdlegly.Checked = my.Typ = CMagazyn.eTyp.Odlegly
        TxtKonto.Text = my.NrKonta
        TxtNrKontaRozlZakupu.Text = my.NrKontaRozlZakupu

        my.FillCboCenaEwidencyjna(Me.CboCenaEwidencyjna, my.CenaEwidencyjna)

        ' In Brutto mode the VAT account box is shown empty, because PVFillObject never writes it
        ' back in that mode.
        Select Case my.CenaEwidencyjna
            Case CMagazyn.eCenaEwidencyjna.Netto
                TxtNrKontaVatNaliczony.Text = my.NrKontaVatNaliczony
            Case CMagazyn.eCenaEwidencyjna.Brutto
                TxtNrKontaVatNaliczony.Text = ""
        End Select
        ' DropDownList stops free text, so SelectedItem stays one of the CListItem entries that
        ' PVFillObject and PVKlawisze cast.
        Me.CboCenaEwidencyjna.DropDownStyle = ComboBoxStyle.DropDownList

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim my As CMagazyn

        my = Item
        ' Only the symbol and the purchase settlement account are trimmed; the other texts are
        ' stored as typed.
        my.Symbol = Trim(TxtSymbol.Text)
        my.Nazwa = TxtNazwa.Text
        my.Sort = TxtSort.Text
        my.Typ = IIf(ChkOdlegly.Checked, CMagazyn.eTyp.Odlegly, CMagazyn.eTyp.Lokalny)
        my.NrKonta = TxtKonto.Text
        my.NrKontaRozlZakupu = Trim(TxtNrKontaRozlZakupu.Text)
        ' The Id of the selected CListItem becomes the price mode, so an item must be selected
        ' here.
        my.CenaEwidencyjna = CType(Me.CboCenaEwidencyjna.SelectedItem, CListItem).Id
        Select Case my.CenaEwidencyjna
            Case CMagazyn.eCenaEwidencyjna.Netto
                my.NrKontaVatNaliczony = TxtNrKontaVatNaliczony.Text
            ' In Brutto mode the item's NrKontaVatNaliczony is left unchanged.
            Case CMagazyn.eCenaEwidencyjna.Brutto
        End Select

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim flgEnabled As Boolean
        Dim my As CMagazyn
        my = Item
        ' Type, symbol and price mode can only be edited while the item's Id is 0.
        ChkOdlegly.Enabled = (my.Id = 0)
        TxtSymbol.Enabled = (my.Id = 0)
        CboCenaEwidencyjna.Enabled = (my.Id = 0)

        Select Case CType(CboCenaEwidencyjna.SelectedItem, CListItem).Id
            Case CMagazyn.eCenaEwidencyjna.Netto
                Me.TxtNrKontaVatNaliczony.Enabled = True
                Me.BtNrKontaVatNaliczony.Enabled = True

            Case CMagazyn.eCenaEwidencyjna.Brutto
                Me.TxtNrKontaVatNaliczony.Enabled = False
                Me.BtNrKontaVatNaliczony.Enabled = False
        End Select

        ' OK and Save are enabled together, only when validation passes.
        flgEnabled = PVValidateForm.BResult

        BtOk.Enabled = flgEnabled
        BtSave.Enabled = flgEnabled

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim flgValid As Boolean

        flgValid = True
        If Trim(TxtNazwa.Text) = "" Then flgValid = False
        If Trim(TxtSymbol.Text) = "" Then flgValid = False
        ' Sort must be numeric and no larger than Integer.MaxValue in absolute value. For example,
        ' "-12" passes and "3000000000" fails. OrElse keeps CDbl from running on non-numeric text.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then flgValid = False

        PVValidateForm = New CRet(flgValid)

    End Function

    Private WithEvents fPlanKont As frmPlanKont

    Private Sub BtKonto_Click(sender As Object, e As EventArgs) Handles BtKonto.Click
        ' Clearing the other two WithEvents fields detaches their handlers, so an OK from the
        ' shared window fills only the warehouse account.
        fPlanKontKontoVatNaliczony = Nothing
        fPlanKontRozlZakupu = Nothing
        fPlanKont = ObjApp.FrmPlanKont
        fPlanKont.Show()
        fPlanKont.PVSetFocus()
    End Sub

    Private Sub frmMagazyn_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Dropping all three references on close detaches their handlers from the shared
        ' chart-of-accounts window.
        fPlanKont = Nothing
        fPlanKontKontoVatNaliczony = Nothing
        fPlanKontRozlZakupu = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKont.PVFormEvent
        Dim my As CMagazyn
        Dim nrKonta As CKonto

        my = Item
        nrKonta = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKont = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                nrKonta = e.Item
                ' Only analytic accounts starting with "3" or "6" are accepted. For example,
                ' "330-01" is accepted if analytic, while "201" triggers the warning and leaves
                ' the box unchanged.
                If nrKonta.Analityczne And ((Strings.Left(nrKonta.NrKonta, 1) = "3") Or (Strings.Left(nrKonta.NrKonta, 1) = "6")) Then
                    TxtKonto.Text = nrKonta.NrKonta
                Else
                    MsgBox("Wybrane konto nie jest prawidłowe!", 48, "Konto księgowe magazynu")
                End If

        End Select

        ' Rerun after any event, so the buttons reflect the new account text and validation.
        PVKlawisze()
    End Sub
    Private WithEvents fPlanKontKontoVatNaliczony As frmPlanKont

    Private Sub BtNrKontaVatNaliczony_Click(sender As Object, e As EventArgs) Handles BtNrKontaVatNaliczony.Click
        fPlanKont = Nothing
        fPlanKontRozlZakupu = Nothing
        fPlanKontKontoVatNaliczony = ObjApp.FrmPlanKont
        fPlanKontKontoVatNaliczony.Show()
        fPlanKontKontoVatNaliczony.PVSetFocus()
    End Sub

    Private Sub fPlanKontKontoVatNaliczony_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontKontoVatNaliczony.PVFormEvent
        Dim my As CMagazyn
        Dim nrKonta As CKonto

        my = Item
        nrKonta = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontKontoVatNaliczony = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                nrKonta = e.Item
                ' Unlike the other two pickers, any analytic account is accepted here, with no
                ' prefix check.
                If nrKonta.Analityczne Then
                    TxtNrKontaVatNaliczony.Text = nrKonta.NrKonta
                Else
                    MsgBox("Wybrane konto nie jest prawidłowe!", 48, "Konto księgowe vat naliczony")
                End If

        End Select

        PVKlawisze()
    End Sub

    Private Sub CboCenaEwidencyjna_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCenaEwidencyjna.SelectedIndexChanged
        ' Switching the price mode re-enables or disables the VAT account box and its button.
        PVKlawisze()
    End Sub
    Private WithEvents fPlanKontRozlZakupu As frmPlanKont

    Private Sub fPlanKontRozlZakupu_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontRozlZakupu.PVFormEvent
        Dim my As CMagazyn
        Dim nrKonta As CKonto

        my = Item
        nrKonta = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontRozlZakupu = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                nrKonta = e.Item
                ' Only analytic accounts starting with "3" are accepted as the purchase settlement
                ' account.
                If nrKonta.Analityczne And (Strings.Left(nrKonta.NrKonta, 1) = "3") Then
                    TxtNrKontaRozlZakupu.Text = nrKonta.NrKonta
                Else
                    MsgBox("Wybrane konto nie jest prawidłowe!", 48, "Konto księgowe: rozliczenie zakupu")
                End If

        End Select

        PVKlawisze()
    End Sub

    Private Sub BtNrKontaRozlZakupu_Click(sender As Object, e As EventArgs) Handles BtNrKontaRozlZakupu.Click
        fPlanKont = Nothing
        fPlanKontKontoVatNaliczony = Nothing
        fPlanKontRozlZakupu = ObjApp.FrmPlanKont
        fPlanKontRozlZakupu.Show()
        fPlanKontRozlZakupu.PVSetFocus()
    End Sub
End Class
