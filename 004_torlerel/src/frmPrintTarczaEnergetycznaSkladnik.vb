''' <summary>
''' Edits one CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik held in the base form's Item.
''' PVFillForm copies its name, two prices and position list into the controls, and PVFillObject
''' writes only the two prices back. PVValidateForm decides, through PVKlawisze, whether OK and Save
''' are enabled. Positions are added, edited or removed directly in the shared Pozycje collection
''' through a child dialog, and the list is rebuilt after each change.
''' </summary>
Public NotInheritable Class FrmPrintTarczaEnergetycznaSkladnik

Protected Overrides Sub PVFillForm()
    Dim LAplikacja As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik
    LAplikacja = Item
    LblSkladnik.Text = LAplikacja.Skladnik.Nazwa
    ' The pattern groups digits by three with spaces and always shows two decimals, so 1234.5 is
    ' shown as 1 234 followed by the culture's decimal separator and 50.
    TxtCenaZalBezTarczy.Text = Format(LAplikacja.CenaZalBezTarczy, "### ### ##0.00")
    TxtCenaZalTarcza.Text = Format(LAplikacja.CenaZalTarcza, "### ### ##0.00")
    FillListVPozycje()
End Sub

Private Sub FillListVPozycje()
    Dim LAplikacja As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik
    LAplikacja = Item
    ' Clearing first keeps repeated refills from duplicating rows. Rows are added in Pozycje
    ' order, and the open and delete cases use a row's index as its collection index.
    ListVPozycje.Items.Clear()
    For Each LPozycja As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika In LAplikacja.Pozycje
        Dim LWiersz As New ListViewItem(LPozycja.Nazwa)
        LWiersz.SubItems.Add(Format(LPozycja.CenaDostBezTarczy, "### ### ##0.00"))
        LWiersz.SubItems.Add(Format(LPozycja.CenaDostTarcza, "### ### ##0.00"))
        LWiersz.Tag = LPozycja
        ListVPozycje.Items.Add(LWiersz)
    Next
End Sub

Protected Overrides Sub PVFillObject()
    Dim LAplikacja As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik
    LAplikacja = Item
    ' Positions need no write-back here because the dialogs already changed Pozycje directly.
    LAplikacja.CenaZalBezTarczy = PVToDecimal(TxtCenaZalBezTarczy.Text, 2)
    LAplikacja.CenaZalTarcza = PVToDecimal(TxtCenaZalTarcza.Text, 2)
End Sub

Protected Overrides Sub PVKlawisze()
    Dim LAplikacja As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik
    LAplikacja = Item
    ' Open and delete need exactly one selected row, matching the checks in PVButtonClick.
    CtxMnuStripListVOpen.Enabled = (ListVPozycje.SelectedItems.Count = 1)
    CtxMnuStripListVDelete.Enabled = (ListVPozycje.SelectedItems.Count = 1)
    Dim LRes As Boolean = PVValidateForm.BResult
    BtOk.Enabled = LRes
    BtSave.Enabled = LRes
End Sub

Protected Overrides Function PVValidateForm() As CRet
    Dim LRes As Boolean = True
    Dim LAplikacja As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik
    LAplikacja = Item
    ' IsNumeric is false for empty text, so a blank price keeps OK and Save disabled.
    If Not IsNumeric(TxtCenaZalBezTarczy.Text) Then
        LRes = False
    End If
    If Not IsNumeric(TxtCenaZalTarcza.Text) Then
        LRes = False
    End If
    Return New CRet(LRes)
End Function

Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
    Dim LAplikacja As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik
    LAplikacja = Item
    Select Case lStrTag
        Case "NEWPOZYCJA"
            Dim LDlgPozycja As New FrmPrintTarczaEnergetycznaPozycjaSkladnika
            ' The new position gets the component's Skladnik before editing, and it is added to
            ' Pozycje only when the dialog returns OK.
            Dim LPozycja As New CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika
            LPozycja.Skladnik = LAplikacja.Skladnik
            LDlgPozycja.PVSetItem(LPozycja)
            If (LDlgPozycja.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
                LAplikacja.Pozycje.Add(LPozycja)
                FillListVPozycje()
                PVKlawisze()
            End If
            LDlgPozycja.Dispose()
        Case "OPENPOZYCJA"
            If ListVPozycje.SelectedItems.Count = 1 Then
                Dim LDlgPozycja As New FrmPrintTarczaEnergetycznaPozycjaSkladnika
                LDlgPozycja.PVSetItem(LAplikacja.Pozycje(ListVPozycje.SelectedItems(0).Index))
                If (LDlgPozycja.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
                    FillListVPozycje()
                    PVKlawisze()
                End If
                LDlgPozycja.Dispose()
            End If
        Case "DELETEPOZYCJA"
            If ListVPozycje.SelectedItems.Count = 1 Then
                ' The row is removed by its index, then the list and buttons are refreshed because
                ' the selection no longer exists.
                LAplikacja.Pozycje.RemoveAt(ListVPozycje.SelectedItems(0).Index)
                FillListVPozycje()
                PVKlawisze()
            End If
        Case Else
            ' Any other tag is handled by the base form.
            MyBase.PVButtonClick(lStrTag)
    End Select
End Sub

End Class
