''' <summary>
''' Edits one line of a sales document in a dialog. PVFillForm copies the line's name, price,
''' quantity, unit, VAT rate and available quantity into the controls. PVFillObject writes quantity,
''' price, unit and VAT rate back to the line. PVKlawisze enables or disables inputs depending on
''' the parent document's status and period, and enables OK/Save only when PVValidateForm passes.
''' FillTxtWr recomputes the displayed amounts on a temporary line, so the edited line changes only
''' through PVFillObject.
''' </summary>
Public NotInheritable Class frmPozycjaDokumentuSprzedazyUsluga
    Private Sub frmPozycjaDokumentuSprzedazyUsluga_Load(sender As Object, e As EventArgs) Handles Me.Load
        AcceptButton = Me.BtOk
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim oPozycja As CPozycjaDokumentuSprzedazy = DirectCast(Item, CPozycjaDokumentuSprzedazy)
        Me.TxtNazwa.Text = oPozycja.Towar.Nazwa
        ' The spaces in the format are literal group separators, which is why validation strips
        ' spaces before calling IsNumeric.
        Me.TxtCena.Text = Format(oPozycja.Cena, "### ### ##0.00")
        Me.TxtIlosc.Text = Format(oPozycja.Ilosc, oPozycja.Towar.FormatStringIlosc)
        ' FillTxtWr, called at the end of this method, overwrites this value with the temporary
        ' line's Wartosc when the form is valid, or with 0 when it is not.
        Me.TxtWartosc.Text = Format(oPozycja.WrNetto, "### ### ##0.00")
        ' Each combo is preselected with the CListItem built from the line's current unit or VAT
        ' rate id.
        ObjApp.FillAnyCbo(Me.CboJm, "SELECT * FROM tbJm", New CListItem(oPozycja.Jm.Id), Nothing)
        ObjApp.FillAnyCbo(Me.CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(oPozycja.StawkaVat.Id), Nothing)
        Me.LblCena.Text = oPozycja.LblCena
        Me.LblWartosc.Text = oPozycja.LblWartosc
        Me.LblNazwa.Text = "Towar / materiał / usługa. Dostępna ilość: " & Format(oPozycja.DostepnaIlosc, oPozycja.Towar.FormatStringIlosc)
        Me.LblNazwa.AutoSize = True
        FillTxtWr()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim oPozycja As CPozycjaDokumentuSprzedazy = DirectCast(Item, CPozycjaDokumentuSprzedazy)
        ' Quantity is parsed using the item's own precision, while price always uses 2 decimals.
        oPozycja.Ilosc = PVToDecimal(TxtIlosc.Text, oPozycja.Towar.Precyzja)
        oPozycja.Cena = PVToDecimal(TxtCena.Text, 2)
        ' Assumes both combos have a selection. OK/Save stay disabled unless PVValidateForm found
        ' both set.
        oPozycja.Jm = New CJm(CType(CboJm.SelectedItem, CListItem).Id)
        oPozycja.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim bOK As Boolean
        Dim oPozycja As CPozycjaDokumentuSprzedazy = DirectCast(Item, CPozycjaDokumentuSprzedazy)
        Dim mEdytowalny As Boolean = True

        ' The line is editable only if the document is not in status Ksiegi and its period is
        ' Otwarty. `And` evaluates both sides.
        mEdytowalny = CType(oPozycja.Parent, CDokumentSprzedazy).Status <> CBaseDokument.eStatusType.Ksiegi And CType(oPozycja.Parent, CDokumentSprzedazy).Okres.Status = COkres.StatusOkresu.Otwarty

        Me.TxtIlosc.Enabled = mEdytowalny
        Me.TxtCena.Enabled = mEdytowalny

        ' The unit and VAT combos are always locked, so their values come only from PVFillForm.
        ' The second price/value boxes are display-only results.
        Me.CboJm.Enabled = False
        Me.CboStawkaVat.Enabled = False
        Me.TxtCena2.Enabled = False
        Me.TxtWartosc2.Enabled = False

        ' Runs validation on every call. FillTxtWr validates again internally to decide between
        ' real amounts and zeros.
        bOK = PVValidateForm().BResult
        FillTxtWr()
        Me.BtOk.Enabled = bOK
        Me.BtSave.Enabled = bOK
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim oPozycja As CPozycjaDokumentuSprzedazy = DirectCast(Item, CPozycjaDokumentuSprzedazy)
        Dim bret As Boolean = True
        'ilosc
        If Not IsNumeric(TxtIlosc.Text.Replace(" ", "")) Then
            bret = False
        Else
            ' Quantity must be above zero and at most DostepnaIlosc. For example, with 5
            ' available, 0 fails, 5 passes and 6 fails.
            If PVToDecimal(Me.TxtIlosc.Text, oPozycja.Towar.Precyzja) <= 0 Then
                bret = False
            End If
            If PVToDecimal(Me.TxtIlosc.Text, oPozycja.Towar.Precyzja) > oPozycja.DostepnaIlosc Then
                bret = False
            End If
        End If
        'cena
        If Not IsNumeric(TxtCena.Text.Replace(" ", "")) Then
            bret = False
        End If

        If IsNothing(CboJm.SelectedItem) Then bret = False
        If IsNothing(CboStawkaVat.SelectedItem) Then bret = False
        Return New CRet(bret)
    End Function

    Private Sub FillTxtWr()
        Dim oPozycja As CPozycjaDokumentuSprzedazy = DirectCast(Item, CPozycjaDokumentuSprzedazy)
        If PVValidateForm().BResult Then
            ' The temporary line shares the same parent document, and its amounts are computed
            ' from the VAT rate, quantity and price currently in the form.
            Dim oTmp1 As New CPozycjaDokumentuSprzedazy(CType(oPozycja.Parent, CDokumentSprzedazy))
            oTmp1.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
            oTmp1.Ilosc = PVToDecimal(TxtIlosc.Text, oPozycja.Towar.Precyzja)
            oTmp1.Cena = PVToDecimal(TxtCena.Text, 2)
            Me.TxtWartosc.Text = Format(oTmp1.Wartosc, "### ### ##0.00")

            ' VatOd selects the complementary pair: for Netto the gross price and value are shown,
            ' for Brutto the net ones.
            Select Case oPozycja.VatOd
                Case CApp.eVatOd.Netto
                    Me.LblCena2.Text = "Cena brutto"
                    Me.LblWartosc2.Text = "Wartość brutto"
                    Me.TxtCena2.Text = Format(oTmp1.CenaBrutto, "### ### ##0.00")
                    Me.TxtWartosc2.Text = Format(oTmp1.WrBrutto, "### ### ##0.00")
                Case CApp.eVatOd.Brutto
                    Me.LblCena2.Text = "Cena netto"
                    Me.LblWartosc2.Text = "Wartość netto"
                    Me.TxtCena2.Text = Format(oTmp1.CenaNetto, "### ### ##0.00")
                    Me.TxtWartosc2.Text = Format(oTmp1.WrNetto, "### ### ##0.00")
            End Select

        Else
            ' On invalid input the labels follow the same VatOd rule, but all computed amounts
            ' show zero.
            Select Case oPozycja.VatOd
                Case CApp.eVatOd.Netto
                    Me.LblCena2.Text = "Cena brutto"
                    Me.LblWartosc2.Text = "Wartość brutto"
                    Me.TxtCena2.Text = Format(0, "### ### ##0.00")
                    Me.TxtWartosc2.Text = Format(0, "### ### ##0.00")
                Case CApp.eVatOd.Brutto
                    Me.LblCena2.Text = "Cena netto"
                    Me.LblWartosc2.Text = "Wartość netto"
                    Me.TxtCena2.Text = Format(0, "### ### ##0.00")
                    Me.TxtWartosc2.Text = Format(0, "### ### ##0.00")
            End Select
            Me.TxtWartosc.Text = Format(0, "### ### ##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Changing either combo re-runs PVKlawisze, which refreshes the enabled state and the computed
    ''' amounts.
    ''' </summary>
    Private Sub CboJm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboJm.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboStawkaVat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboStawkaVat.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
