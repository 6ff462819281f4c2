''' <summary>
''' Edit form for one line of an incoming stock document. It loads the goods name, price, quantity,
''' value, unit and VAT rate into controls and writes them back to the item. PVFillForm stores the
''' quantity already issued from this receipt in DecIloscUzyta, and PVKlawisze and PVValidateForm
''' use it to lock price, unit, VAT and value and to set a minimum quantity. PVKlawisze reruns
''' validation and FillTxtWr, which prices a temporary line to either overwrite the value box or
''' flag a differing manual value. Combo changes warn when the unit or VAT rate differs from the
''' goods' defaults, then refresh through PVKlawisze.
''' </summary>
Public NotInheritable Class frmPozycjaDokumentuMagazynowegoPrzychod
    Inherits frmBaseItem

    Private DecIloscUzyta As Decimal = 0 '- ile w ramach tego przyjecia skorzystano w rozchodach
    Private LabelColor As Color

    Protected Overrides Sub PVFillForm()
        Dim ObjItem As CPozycjaDokumentuMagazynowego = CType(Item, CPozycjaDokumentuMagazynowego)
        ' The label colour is captured here so PVOnCboBoxChanged can restore it after turning a
        ' label red.
        LabelColor = LblJm.ForeColor
        TxtNazwa.Text = ObjItem.Towar.Nazwa
        TxtCena.Text = Format(ObjItem.Cena, "### ### ##0.00")
        TxtIlosc.Text = Format(ObjItem.Ilosc, ObjItem.Towar.FormatStringIlosc)
        TxtWartosc.Text = Format(ObjItem.Wartosc, "### ### ##0.00")

        ObjApp.FillAnyCbo(CboJm, "SELECT * FROM tbJm", New CListItem(ObjItem.Jm.Id), Nothing)
        ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(ObjItem.StawkaVat.Id), Nothing)

        Call FillTxtWr()
        DecIloscUzyta = ObjItem.IloscRozchodowana()
        ' When stock has been issued, the status shows it as the minimum; for example, 3.5 issued
        ' is shown as "3.5" followed by the unit name.
        If (DecIloscUzyta > 0) Then
            LblStatus.Text = "Towar z tego przyjęcia był już rozchodowany. Możesz modyfikować tylko ilość. Minimalna ilość to: " & Format(DecIloscUzyta, "0.####") & " " & ObjItem.Jm.Nazwa
        Else
            LblStatus.Text = ""
        End If
        LblCena.Text = ObjItem.LblCena
        LblWartosc.Text = ObjItem.LblWartosc

        AcceptButton = BtOk
        CancelButton = BtClose
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ObjItem As CPozycjaDokumentuMagazynowego = CType(Item, CPozycjaDokumentuMagazynowego)

        ' These casts assume both combos have a selection, which PVValidateForm requires before
        ' BtOk and BtSave are enabled.
        ObjItem.Jm = New CJm(CType(CboJm.SelectedItem, CListItem).Id)
        ObjItem.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)

        ObjItem.Ilosc = PVToDecimal(TxtIlosc.Text, ObjItem.Towar.Precyzja)
        ObjItem.Cena = PVToDecimal(TxtCena.Text, 2)
        ' The typed value goes to the net or gross field depending on VatOd; any other VatOd
        ' leaves both untouched.
        Select Case ObjItem.VatOd
            Case CApp.eVatOd.Netto
                ObjItem.WrNetto = PVToDecimal(TxtWartosc.Text, 2)
            Case CApp.eVatOd.Brutto
                ObjItem.WrBrutto = PVToDecimal(TxtWartosc.Text, 2)
        End Select
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim B As Boolean
        Dim ObjItem As CPozycjaDokumentuMagazynowego = CType(Item, CPozycjaDokumentuMagazynowego)

        Dim Bmodify As Boolean = False
        ' Editing is allowed only on a receipt-type document that is not approved and whose period
        ' is open.
        Bmodify = (CType(ObjItem.Parent, CDokumentMagazynowy).RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Przychod) And (CType(ObjItem.Parent, CDokumentMagazynowy).Zatwierdzony <> CApp.YesNo.Yes) And (CType(ObjItem.Parent, CDokumentMagazynowy).Okres.Status = COkres.StatusOkresu.Otwarty)

        ' Any issued quantity locks price, unit and VAT rate, so that only the quantity can
        ' change.
        TxtCena.Enabled = (DecIloscUzyta = 0) And Bmodify
        CboJm.Enabled = (DecIloscUzyta = 0) And Bmodify
        CboStawkaVat.Enabled = (DecIloscUzyta = 0) And Bmodify
        ' Depends on the value type, issued stock and document state.
        TxtWartosc.Enabled = (ObjItem.TypWartosc = CPozycjaDokumentuMagazynowego.eTypWartosc.Reczna) And (DecIloscUzyta = 0) And Bmodify

        ' Validation gates both OK and Save, and the value box is refreshed on every call.
        B = PVValidateForm().BResult
        Call FillTxtWr()
        BtOk.Enabled = B
        BtSave.Enabled = B
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim ObjItem As CPozycjaDokumentuMagazynowego = CType(Item, CPozycjaDokumentuMagazynowego)
        Dim B As Boolean = True

        ' Spaces are stripped because the display formats insert spaces as group separators, for
        ' example "1 250.00".
        If Not IsNumeric(TxtIlosc.Text.Replace(" ", "")) Then B = False
        If IsNumeric(TxtIlosc.Text.Replace(" ", "")) Then
            If PVToDecimal(TxtIlosc.Text, ObjItem.Towar.Precyzja) <= 0 Then B = False
            ' A quantity below what has already been issued is rejected; with 3.5 issued, an entry
            ' of 2 fails.
            If PVToDecimal(TxtIlosc.Text, ObjItem.Towar.Precyzja) < DecIloscUzyta Then B = False
        End If

        If Not IsNumeric(TxtCena.Text.Replace(" ", "")) Then B = False
        If IsNumeric(TxtCena.Text.Replace(" ", "")) Then
            ' The price must be strictly positive, so zero is invalid.
            If PVToDecimal(TxtCena.Text, 2) <= 0 Then B = False
        End If

        If IsNothing(CboJm.SelectedItem) Then
            B = False
        End If

        If IsNothing(CboStawkaVat.SelectedItem) Then
            B = False
        End If

        Return New CRet(B)
    End Function

    Private Sub FillTxtWr()
        Dim ObjItem As CPozycjaDokumentuMagazynowego = CType(Item, CPozycjaDokumentuMagazynowego)
        ' The value is recomputed only when all inputs are valid; otherwise the value box keeps
        ' its current text.
        If (PVValidateForm().BResult) Then
            ' A temporary line under the same parent computes Wartosc from quantity, VAT rate and
            ' price without changing the edited item.
            Dim ObjTmp As New CPozycjaDokumentuMagazynowego(CType(ObjItem.Parent, CDokumentMagazynowy))
            ObjTmp.Ilosc = PVToDecimal(TxtIlosc.Text, ObjItem.Towar.Precyzja)
            ObjTmp.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
            ObjTmp.Cena = PVToDecimal(TxtCena.Text, 2)
            ' In manual mode the typed value is kept, but the box turns yellow when it differs
            ' from the computed value; the normal colour is copied from TxtIlosc.
            If ObjItem.TypWartosc = CPozycjaDokumentuMagazynowego.eTypWartosc.Reczna Then
                If ObjTmp.Wartosc <> PVToDecimal(TxtWartosc.Text, 2) Then
                    TxtWartosc.BackColor = Color.Yellow
                Else
                    TxtWartosc.BackColor = TxtIlosc.BackColor
                End If
            Else
                TxtWartosc.Text = Format(ObjTmp.Wartosc, "### ### ##0.00")
            End If
        End If
    End Sub

    Protected Overrides Sub PVOnCboBoxChanged(sender As Object, e As EventArgs)
        Dim ObjItem As CPozycjaDokumentuMagazynowego = CType(Item, CPozycjaDokumentuMagazynowego)

        If sender Is CboJm Then
            If Not IsNothing(CboJm.SelectedItem) Then
                ' The warning repeats on each non-default choice, and the label stays red until a
                ' matching selection restores LabelColor.
                If (CType(CboJm.SelectedItem, CListItem).Id <> ObjItem.Towar.Jm.Id) Then
                    MsgBox("Jednostka miary jest inna niż domyślna dla towaru! Domyślna jednostka miary to " & ObjItem.Towar.Jm.Nazwa, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Pozycja dokumentu")
                    LblJm.ForeColor = Color.Red
                Else
                    LblJm.ForeColor = LabelColor
                End If
            End If
        ElseIf sender Is CboStawkaVat Then
            If Not IsNothing(CboStawkaVat.SelectedItem) Then
                If (CType(CboStawkaVat.SelectedItem, CListItem).Id <> ObjItem.Towar.StawkaVat.Id) Then
                    MsgBox("Stawka vat jest inna niż domyślna dla towaru! Domyślna stawka to " & ObjItem.Towar.StawkaVat.Nazwa, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Pozycja dokumentu")
                    LblStawkaVat.ForeColor = Color.Red
                Else
                    LblStawkaVat.ForeColor = LabelColor
                End If
            End If
        Else
            ' Any other combo falls through to the base handler.
            MyBase.PVOnCboBoxChanged(sender, e)
        End If
        ' Every combo change re-evaluates enabled states, validation and the value box.
        Call PVKlawisze()
    End Sub

End Class
