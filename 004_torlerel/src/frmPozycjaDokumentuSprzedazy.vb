''' <summary>
''' Edits one line item of a sales document: it fills the form from the item, writes the quantity,
''' price, unit and VAT rate back to it, and enables OK and Save only when the input is valid.
''' PVFillForm loads the text boxes and the unit and VAT lists, then calls FillTxtWr. FillTxtWr
''' works out the second price/value pair on a temporary item under the same parent, so the edited
''' item stays unchanged until PVFillObject runs. PVKlawisze sets which controls are enabled from
''' the parent document's status and period, then validates and refreshes the derived values. Either
''' combo changing reruns PVKlawisze.
''' </summary>
Public NotInheritable Class frmPozycjaDokumentuSprzedazy
    Inherits frmBaseItem

    Private Sub frmPozycjaDokumentuSprzedazyUsluga_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = BtOk
        Me.CancelButton = BtClose
    End Sub
    Protected Overrides Sub PVFillForm()
        With DirectCast(Item, CPozycjaDokumentuSprzedazy)
            TxtNazwa.Text = .Towar.Nazwa

            ' The space-grouped format is one reason PVValidateForm strips spaces before calling
            ' IsNumeric.
            TxtCena.Text = Format(.Cena, "### ### ##0.00")
            TxtIlosc.Text = Format(.Ilosc, .Towar.FormatStringIlosc)
            TxtWartosc.Text = Format(.WrNetto, "### ### ##0.00")

            ' Along with the query, FillAnyCbo receives a CListItem built from the item's current
            ' unit id.
            ObjApp.FillAnyCbo(CboJm, "SELECT * FROM tbJm", New CListItem(.Jm.Id), Nothing)
            ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(.StawkaVat.Id), Nothing)

            LblCena.Text = .LblCena
            LblWartosc.Text = .LblWartosc
            ' The available quantity shown here is the upper limit that PVValidateForm enforces.
            LblNazwa.Text = "Towar / materiał / usługa. Dostępna ilość: " & Format(.DostepnaIlosc, .Towar.FormatStringIlosc)
            LblNazwa.AutoSize = True

            FillTxtWr()


        End With
    End Sub
    Protected Overrides Sub PVFillObject()
        With DirectCast(Item, CPozycjaDokumentuSprzedazy)
            ' Quantity is parsed to the goods' own precision, while price always uses 2 decimals.
            .Ilosc = PVToDecimal(TxtIlosc.Text, .Towar.Precyzja)

            .Cena = PVToDecimal(TxtCena.Text, 2)

            ' DirectCast on SelectedItem assumes a selection exists, which PVValidateForm requires
            ' before OK can be enabled.
            .Jm = New CJm(DirectCast(Me.CboJm.SelectedItem, CListItem).Id)
            .StawkaVat = New CStawkaVat(DirectCast(Me.CboStawkaVat.SelectedItem, CListItem).Id)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim BtOKEnabled As Boolean
        With DirectCast(Item, CPozycjaDokumentuSprzedazy)
            Dim BCanChange As Boolean = True
            ' Quantity and price are editable only while the parent document is not Ksiegi and
            ' its period is open.
            BCanChange = (DirectCast(.Parent, CDokumentSprzedazy).Status <> CBaseDokument.eStatusType.Ksiegi) And (DirectCast(.Parent, CDokumentSprzedazy).Okres.Status = COkres.StatusOkresu.Otwarty)
            TxtIlosc.Enabled = BCanChange
            TxtCena.Enabled = BCanChange
            ' Unit, VAT rate and the derived second fields are always read-only here, so only
            ' quantity and price can be edited.
            CboJm.Enabled = False
            CboStawkaVat.Enabled = False
            TxtCena2.Enabled = False
            TxtWartosc2.Enabled = False


            ' FillTxtWr runs PVValidateForm again on its own, so validation happens twice on each
            ' call.
            BtOKEnabled = PVValidateForm().BResult
            FillTxtWr()
            ' OK and Save share the same enable rule.
            BtOk.Enabled = BtOKEnabled
            BtSave.Enabled = BtOKEnabled
        End With

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BResult As Boolean = True
        With DirectCast(Item, CPozycjaDokumentuSprzedazy)
            'Ilość
            If Not IsNumeric(TxtIlosc.Text.Replace(" ", "")) Then
                BResult = False
            Else
                ' Equal to the available quantity passes, but more fails; with 10 available, 10.5
                ' is rejected.
                If PVToDecimal(TxtIlosc.Text, .Towar.Precyzja) > .DostepnaIlosc Then
                    BResult = False
                End If
            End If

            'Cena
            If Not IsNumeric(TxtCena.Text.Replace(" ", "")) Then
                BResult = False
            Else
                ' Zero is an accepted price; only negative values fail.
                If PVToDecimal(TxtCena.Text, 2) < 0 Then
                    BResult = False
                End If
            End If

            'Jm
            If IsNothing(Me.CboJm.SelectedItem) Then BResult = False

            'Vat
            If IsNothing(Me.CboStawkaVat.SelectedItem) Then BResult = False
        End With
        Return New CRet(BResult)
    End Function
    Private Sub FillTxtWr()
        With DirectCast(Item, CPozycjaDokumentuSprzedazy)

            ' Derived values are computed only from valid input; otherwise every field is set to
            ' zero instead.
            If PVValidateForm.BResult Then

                ' The temporary item lets the parent document's context drive the calculation
                ' without changing Item.
                Dim objPozycja As New CPozycjaDokumentuSprzedazy(DirectCast(.Parent, CDokumentSprzedazy))
                objPozycja.StawkaVat = New CStawkaVat(DirectCast(Me.CboStawkaVat.SelectedItem, CListItem).Id)

                objPozycja.Ilosc = PVToDecimal(TxtIlosc.Text, .Towar.Precyzja)
                objPozycja.Cena = PVToDecimal(TxtCena.Text, 2)


                ' Here the value comes from Wartosc, while PVFillForm first shows WrNetto.
                TxtWartosc.Text = Format(objPozycja.Wartosc, "### ### ##0.00")
                ' VatOd chooses the complementary pair: items priced net show gross figures, and
                ' items priced gross show net figures.
                Select Case .VatOd
                    Case CApp.eVatOd.Netto
                        LblCena2.Text = "Cena brutto"
                        LblWartosc2.Text = "Wartość brutto"
                        TxtCena2.Text = Format(objPozycja.CenaBrutto, "### ### ##0.00")
                        TxtWartosc2.Text = Format(objPozycja.WrBrutto, "### ### ##0.00")
                    Case CApp.eVatOd.Brutto
                        LblCena2.Text = "Cena netto"
                        LblWartosc2.Text = "Wartość netto"
                        TxtCena2.Text = Format(objPozycja.CenaNetto, "### ### ##0.00")
                        TxtWartosc2.Text = Format(objPozycja.WrNetto, "### ### ##0.00")
                End Select
            Else
                ' The labels still follow VatOd even though the values are zero.
                Select Case .VatOd
                    Case CApp.eVatOd.Netto
                        LblCena2.Text = "Cena brutto"
                        LblWartosc2.Text = "Wartość brutto"
                        TxtCena2.Text = Format(0, "### ### ##0.00")
                        TxtWartosc2.Text = Format(0, "### ### ##0.00")
                    Case CApp.eVatOd.Brutto
                        LblCena2.Text = "Cena netto"
                        LblWartosc2.Text = "Wartość netto"
                        TxtCena2.Text = Format(0, "### ### ##0.00")
                        TxtWartosc2.Text = Format(0, "### ### ##0.00")
                End Select
                TxtWartosc.Text = Format(0, "### ### ##0.00")
            End If
        End With
    End Sub
    ''' <summary>
    ''' A combo change reruns PVKlawisze, which revalidates and recomputes the derived fields.
    ''' </summary>
    Private Sub CboJm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJm.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboStawkaVat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStawkaVat.SelectedIndexChanged
        PVKlawisze()
    End Sub


End Class
