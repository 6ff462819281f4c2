' Builds a bank transfer print-out from a CPrintPrzelew item held by the form. PVFillForm copies
' the item into the controls, PVFillObject copies the controls back, and PVKlawisze enables the
' print, OK and save buttons only while PVValidateForm passes. The counterparty is picked in a
' frmPozycjeSlownikow window whose OK event replaces the item's dictionary entry and refreshes the
' name and account number. Printing writes the controls into the item first, then shows the item's
' CReportPrzelew in a report viewer form.
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmPrintPrzelew

#Region "Commands"

    Protected Overrides Sub PVFillForm()
        Dim LocItem As CPrintPrzelew = Me.Item
        MdlMain.ObjApp.RachunkiBankowe.FillCbo(Me.CboRachunekBankowy, Nothing, Nothing)

        Me.TxtKontrahent.Text = LocItem.PozycjaSlownika.Nazwa
        Me.TxtNrRachunku.Text = LocItem.PozycjaSlownika.NrKontaBankowego
        Me.TxtTytulem.Text = LocItem.Tytulem
        Me.DtData.Value = LocItem.Data
        Me.ChkData.Checked = LocItem.PrintDate
        ' The custom format groups thousands with spaces and keeps two decimals, so 1234567.5 is
        ' shown as "1 234 567.50".
        Me.TxtKwota.Text = Format(LocItem.Kwota, "### ### ##0.00")

        LocItem.FillCboPozycja(Me.CboPozycja, New CListItem(0, "1 - 2"))
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim LocItem As CPrintPrzelew = Me.Item
        ' The bank account is read from the combo selection, which PVValidateForm requires before
        ' BtPrint is enabled.
        LocItem.RachunekBankowy = New CRachunekBankowy(CType(Me.CboRachunekBankowy.SelectedItem, CListItem).Id)
        LocItem.NrRachunkuOdbiorcy = Me.TxtNrRachunku.Text
        LocItem.Tytulem = Me.TxtTytulem.Text
        LocItem.Data = Me.DtData.Value.Date
        LocItem.PrintDate = Me.ChkData.Checked
        LocItem.Kwota = PVToDecimal(Me.TxtKwota.Text, 2)
        LocItem.Pozycja = CType(Me.CboPozycja.SelectedItem, CListItem).Id
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim LocItem As CPrintPrzelew = Me.Item
        ' The date picker is editable only while printing the date is switched on.
        Me.DtData.Enabled = Me.ChkData.Checked
        Dim LocEnabled As Boolean = Me.PVValidateForm.BResult
        Me.BtPrint.Enabled = LocEnabled
        Me.BtOk.Enabled = LocEnabled
        Me.BtSave.Enabled = LocEnabled
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim LocBResult As Boolean = True
        Dim LocItem As CPrintPrzelew = Me.Item
        If IsNothing(Me.CboRachunekBankowy.SelectedItem) Then
            LocBResult = False
        End If
        If LocItem.PozycjaSlownika.Id <= 0 Then LocBResult = False
        ' Only the length is checked: the account number must have exactly 26 characters.
        If Len(Me.TxtNrRachunku.Text) <> 26 Then LocBResult = False
        ' OrElse means PVToDecimal runs only on numeric text, and an amount of zero or less fails.
        If Not IsNumeric(Me.TxtKwota.Text) OrElse Not PVToDecimal(Me.TxtKwota.Text, 2) > 0 Then LocBResult = False
        Return New CRet(LocBResult)
    End Function

#End Region

#Region "Control"

    ''' <summary>
    ''' Held WithEvents so the picker's PVFormEvent reaches this form; setting it to Nothing stops
    ''' that handling.
    ''' </summary>
    Private WithEvents fPozycjeSlownikow As frmPozycjeSlownikow
    Private Sub BtKontrahent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKontrahent.Click
        fPozycjeSlownikow = MdlMain.ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
        fPozycjeSlownikow.Show()
        fPozycjeSlownikow.PVSetFocus()
    End Sub
    Private Sub frmPrintPrzelew_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPozycjeSlownikow = Nothing
    End Sub

    Private Sub fPozycjeSlownikow_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPozycjeSlownikow.PVFormEvent
        Dim LocItem As CPrintPrzelew = Me.Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim LocItemNew As CPozycjaSlownika = e.Item
                ' The entry is reloaded by its Id only when the choice differs from the current
                ' one.
                If LocItemNew.Id <> LocItem.PozycjaSlownika.Id Then
                    LocItem.PozycjaSlownika = New CPozycjaSlownika(LocItemNew.Id)
                    Me.TxtKontrahent.Text = LocItem.PozycjaSlownika.Nazwa
                    Me.TxtNrRachunku.Text = LocItem.PozycjaSlownika.NrKontaBankowego
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjeSlownikow = Nothing
        End Select
        ' Runs after every picker event, because the counterparty Id affects validation.
        Me.PVKlawisze()
    End Sub

    Private Sub BtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPrint.Click
        Dim LocItem As CPrintPrzelew = Me.Item
        ' The item is updated before the report is built, so the print shows the current control
        ' values.
        Me.PVFillObject()

        Dim LocReport As New CReportPrzelew(LocItem)
        LocReport.SelectionFormula = ""

        Dim LocfBaseReport As New frmBaseReport()
        LocfBaseReport.Show()
        LocfBaseReport.SetReport(LocReport)
    End Sub

#End Region

End Class
