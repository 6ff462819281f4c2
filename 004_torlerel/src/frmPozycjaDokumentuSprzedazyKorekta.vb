''' <summary>
''' Edit form for a correcting line of a sales document, bound to the CPozycjaDokumentuSprzedazy
''' held in Item. PVFillForm loads the item's goods name, price, quantity, value, unit and VAT rate
''' into the controls. PVFillObject writes the edited quantity, price, unit and rate back to the
''' item. PVKlawisze runs when either combo box changes selection: it enables quantity and price
''' only while the parent document is not Ksiegi and its period is open, and it enables OK and Save
''' only when PVValidateForm passes. FillTxtWr recomputes the value and the opposite net or gross
''' figures from a temporary item, so the edited item stays unchanged until PVFillObject runs.
''' </summary>
Public NotInheritable Class frmPozycjaDokumentuSprzedazyKorekta
    Private Sub frmPozycjaDokumentuSprzedazyKorekta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = Me.BtOk
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim obj As CPozycjaDokumentuSprzedazy = CType(Me.Item, CPozycjaDokumentuSprzedazy)

        Me.TxtNazwa.Text = obj.Towar.Nazwa
        ' The format groups thousands with spaces, which is why validation strips spaces before
        ' IsNumeric.
        Me.TxtCena.Text = Format(obj.Cena, "### ### ##0.00")
        Me.TxtIlosc.Text = Format(obj.Ilosc, obj.Towar.FormatStringIlosc)
        Me.TxtWartosc.Text = Format(obj.WrNetto, "### ### ##0.00")

        ObjApp.FillAnyCbo(Me.CboJm, "SELECT * FROM tbJm", New CListItem(obj.Jm.Id), Nothing)
        ObjApp.FillAnyCbo(Me.CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(obj.StawkaVat.Id), Nothing)

        Me.LblCena.Text = obj.LblCena
        Me.LblWartosc.Text = obj.LblWartosc

        ' Available quantity uses the goods' own quantity format, so it matches the precision of
        ' TxtIlosc.
        Me.LblNazwa.Text = "Towar / materiał / usługa. Dostępna ilość: " + Format(obj.DostepnaIlosc, obj.Towar.FormatStringIlosc)
        Me.LblNazwa.AutoSize = True

        ' This overwrites the TxtWartosc value set above: with the recomputed value when the input
        ' is valid, or with zero when it is not.
        FillTxtWr()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim obj As CPozycjaDokumentuSprzedazy = CType(Me.Item, CPozycjaDokumentuSprzedazy)

        ' Quantity is rounded to the goods' precision, while price is always rounded to 2
        ' decimals.
        obj.Ilosc = PVToDecimal(Me.TxtIlosc.Text, obj.Towar.Precyzja)
        obj.Cena = PVToDecimal(Me.TxtCena.Text, 2)

        ' SelectedItem is cast without a check, so this relies on validation having required both
        ' combo selections.
        obj.Jm = New CJm(CType(Me.CboJm.SelectedItem, CListItem).Id)
        obj.StawkaVat = New CStawkaVat(CType(Me.CboStawkaVat.SelectedItem, CListItem).Id)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim obj As CPozycjaDokumentuSprzedazy = CType(Me.Item, CPozycjaDokumentuSprzedazy)
        Dim bEnabled As Boolean = True

        ' Quantity and price are editable only while the document is not Ksiegi and its period
        ' is open.
        bEnabled = If((CType(obj.Parent, CDokumentSprzedazy).Status <> CBaseDokument.eStatusType.Ksiegi) And (CType(obj.Parent, CDokumentSprzedazy).Okres.Status = COkres.StatusOkresu.Otwarty), True, False)

        Me.TxtIlosc.Enabled = bEnabled
        Me.TxtCena.Enabled = bEnabled

        ' Unit and VAT rate are always locked, so only quantity and price can change.
        Me.CboJm.Enabled = False
        Me.CboStawkaVat.Enabled = False

        Me.TxtCena2.Enabled = False
        Me.TxtWartosc2.Enabled = False

        ' The form is validated here and validated again inside FillTxtWr.
        Dim RetVal As Boolean = PVValidateForm().BResult

        Me.FillTxtWr()

        Me.BtOk.Enabled = RetVal
        Me.BtSave.Enabled = RetVal
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim obj As CPozycjaDokumentuSprzedazy = CType(Me.Item, CPozycjaDokumentuSprzedazy)
        Dim RetVal As Boolean = True

        ' Spaces are removed first, so grouped text such as "1 234" is tested as "1234".
        If (Not IsNumeric(Me.TxtIlosc.Text.Replace(" ", ""))) Then
            RetVal = False
        End If

        If (IsNumeric(Me.TxtIlosc.Text.Replace(" ", ""))) Then
            If (PVToDecimal(Me.TxtIlosc.Text, obj.Towar.Precyzja) < 0) Then
                RetVal = False
            End If

            ' A quantity above DostepnaIlosc fails, while zero passes; for example, with 5
            ' available, 5 passes and 6 fails.
            If (PVToDecimal(Me.TxtIlosc.Text, obj.Towar.Precyzja) > obj.DostepnaIlosc) Then
                RetVal = False
            End If
        End If

        If (Not IsNumeric(Me.TxtCena.Text.Replace(" ", ""))) Then
            RetVal = False
        End If

        If (IsNumeric(Me.TxtCena.Text.Replace(" ", ""))) Then
            ' Price must be strictly positive, unlike quantity.
            If (PVToDecimal(Me.TxtCena.Text, 2) <= 0) Then
                RetVal = False
            End If
        End If

        If (IsNothing(Me.CboJm.SelectedItem)) Then
            RetVal = False
        End If

        If (IsNothing(Me.CboStawkaVat.SelectedItem)) Then
            RetVal = False
        End If

        Return New CRet(RetVal)
    End Function

    Private Sub FillTxtWr()
        Dim obj As CPozycjaDokumentuSprzedazy = CType(Me.Item, CPozycjaDokumentuSprzedazy)

        If (PVValidateForm().BResult = True) Then
            ' The temporary item shares the real parent, so it computes values with the same
            ' document settings without changing the edited item.
            Dim objTmp As New CPozycjaDokumentuSprzedazy(CType(obj.Parent, CDokumentSprzedazy))

            objTmp.StawkaVat = New CStawkaVat(CType(Me.CboStawkaVat.SelectedItem, CListItem).Id)
            objTmp.Ilosc = PVToDecimal(Me.TxtIlosc.Text, obj.Towar.Precyzja)
            objTmp.Cena = PVToDecimal(Me.TxtCena.Text, 2)

            Me.TxtWartosc.Text = Format(objTmp.Wartosc, "### ### ##0.00")

            ' For VAT from net, the form shows gross figures, and the reverse for VAT from gross;
            ' any other VatOd value leaves the labels and boxes as they were.
            Select Case obj.VatOd
                Case CApp.eVatOd.Netto
                    Me.LblCena2.Text = "Cena brutto"
                    Me.LblWartosc2.Text = "Wartość brutto"

                    Me.TxtCena2.Text = Format(objTmp.CenaBrutto, "### ### ##0.00")
                    Me.TxtWartosc2.Text = Format(objTmp.WrBrutto, "### ### ##0.00")
                Case CApp.eVatOd.Brutto
                    Me.LblCena2.Text = "Cena netto"
                    Me.LblWartosc2.Text = "Wartość netto"

                    Me.TxtCena2.Text = Format(objTmp.CenaNetto, "### ### ##0.00")
                    Me.TxtWartosc2.Text = Format(objTmp.WrNetto, "### ### ##0.00")
            End Select
        Else
            ' When input is invalid, the labels are still set to match VatOd, and every computed
            ' box is shown as zero.
            Select Case obj.VatOd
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

    Private Sub CboJm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboJm.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboStawkaVat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboStawkaVat.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
