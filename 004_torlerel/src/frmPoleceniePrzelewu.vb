''' <summary>
''' Edit form for a single payment order (CPoleceniePrzelewu) held in Me.Item, whose parent is a
''' CPaczkaPolecenPrzelewu batch. PVFillForm copies the order into the controls and PVFillObject
''' copies the controls back. PVKlawisze sets which controls are enabled and visible, then enables
''' OK and Save only when PVValidateForm passes. It is re-run after every account-number change,
''' type change or list pick. The two pick buttons open a frmUniList restricted to accounts whose
''' bank code matches the batch's bank, and fill the ordering-party or beneficiary fields from the
''' chosen row.
''' </summary>
Public NotInheritable Class frmPoleceniePrzelewu
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim o As CPoleceniePrzelewu = CType(Me.Item, CPoleceniePrzelewu)

        o.FillCboTyp(CboTyp, New CListItem(o.Typ))
        DtDataPrzelewu.Value = o.DataPrzelewu
        TxtNumerZlec.Text = o.NumerZlec
        TxtNazwaZlec.Text = o.NazwaZlec
        TxtAdresZlec.Text = o.AdresZlec
        TxtNrRachunkuZlec.Text = CToolsBank.FormatNrRachunku(o.NrRachunkuZlec)
        TxtNumerBenef.Text = o.NumerBenef
        TxtNazwaBenef.Text = o.NazwaBenef
        TxtAdresBenef.Text = o.AdresBenef
        TxtNrRachunkuBenef.Text = CToolsBank.FormatNrRachunku(o.NrRachunkuBenef)
        ' The format pattern groups digits with literal spaces and keeps two decimals, so
        ' 1234567.5 shows as "1 234 567" followed by the decimal separator and "50".
        TxtKwota.Text = Format(o.Kwota, "### ### ##0.00")
        TxtKwotaVat.Text = Format(o.KwotaVat, "### ### ##0.00")
        TxtNrDokumentu.Text = o.NrDokumentu
        TxtTytulPlatnosci.Text = o.TytulPlatnosci
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim o As CPoleceniePrzelewu = CType(Me.Item, CPoleceniePrzelewu)

        ' This assumes CboTyp has a selected CListItem; its Id is cast straight to the eTyp enum.
        o.Typ = CType(CType(CboTyp.SelectedItem, CListItem).Id, CPoleceniePrzelewu.eTyp)
        o.DataPrzelewu = DtDataPrzelewu.Value
        ' Each text is cut to a fixed length (14, 70, 35 or 140 characters) so longer input is
        ' truncated without warning.
        o.NumerZlec = Strings.Left(TxtNumerZlec.Text, 14)
        o.NazwaZlec = Strings.Left(TxtNazwaZlec.Text, 70)
        o.AdresZlec = Strings.Left(TxtAdresZlec.Text, 70)
        ' Every space is stripped so the grouped display form of the account number does not reach
        ' the object; validation compares the same stripped form.
        o.NrRachunkuZlec = TxtNrRachunkuZlec.Text.Replace(" ", "")
        o.NumerBenef = Strings.Left(TxtNumerBenef.Text, 14)
        o.NazwaBenef = Strings.Left(TxtNazwaBenef.Text, 70)
        o.AdresBenef = Strings.Left(TxtAdresBenef.Text, 70)
        o.NrRachunkuBenef = TxtNrRachunkuBenef.Text.Replace(" ", "")
        o.Kwota = PVToDecimal(TxtKwota.Text, 2)
        o.KwotaVat = PVToDecimal(TxtKwotaVat.Text, 2)
        o.NrDokumentu = Strings.Left(TxtNrDokumentu.Text, 35)
        o.TytulPlatnosci = Strings.Left(TxtTytulPlatnosci.Text, 140)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim o As CPoleceniePrzelewu = CType(Me.Item, CPoleceniePrzelewu)

        ' Only these controls depend on the parent batch status: they are editable while the batch
        ' is WersjaRobocza. The name, address and account text boxes are not in this list, so the
        ' pick buttons are the only thing that gets locked for them.
        CboTyp.Enabled = CType(o.Parent, CPaczkaPolecenPrzelewu).Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza
        DtDataPrzelewu.Enabled = CType(o.Parent, CPaczkaPolecenPrzelewu).Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza
        BtZlec.Enabled = CType(o.Parent, CPaczkaPolecenPrzelewu).Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza
        BtBenef.Enabled = CType(o.Parent, CPaczkaPolecenPrzelewu).Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza
        TxtKwota.Enabled = CType(o.Parent, CPaczkaPolecenPrzelewu).Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza
        TxtKwotaVat.Enabled = CType(o.Parent, CPaczkaPolecenPrzelewu).Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza
        TxtNrDokumentu.Enabled = CType(o.Parent, CPaczkaPolecenPrzelewu).Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza
        TxtTytulPlatnosci.Enabled = CType(o.Parent, CPaczkaPolecenPrzelewu).Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza

        ' The VAT amount and document number fields are shown only for PrzelewZwyklySplit and
        ' hidden for PrzelewZwykly. Other enum values leave their visibility unchanged.
        Select Case CType(CType(CboTyp.SelectedItem, CListItem).Id, CPoleceniePrzelewu.eTyp)
            Case CPoleceniePrzelewu.eTyp.PrzelewZwykly
                LblKwotaVat.Visible = False
                LblNrDokumentu.Visible = False
                TxtKwotaVat.Visible = False
                TxtNrDokumentu.Visible = False
            Case CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit
                LblKwotaVat.Visible = True
                LblNrDokumentu.Visible = True
                TxtKwotaVat.Visible = True
                TxtNrDokumentu.Visible = True
        End Select

        ' Validation runs on every call, so OK and Save follow the current state of the fields.
        Dim bCanUpdate As Boolean = PVValidateForm.BResult
        Me.BtOk.Enabled = bCanUpdate
        Me.BtSave.Enabled = bCanUpdate
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        ' Every check runs even after one fails, so the red or black colouring of the date and
        ' both account fields is always brought up to date.
        Dim bResult As Boolean = True

        ' Only the date part is compared, so a transfer dated today passes and yesterday fails.
        If DtDataPrzelewu.Value.Date < Now.Date Then
            bResult = False
            LblDataPrzelewu.ForeColor = Color.Red
            DtDataPrzelewu.ForeColor = Color.Red
        Else
            LblDataPrzelewu.ForeColor = Color.Black
            DtDataPrzelewu.ForeColor = Color.Black
        End If

        ' Zleceniodawca
        If Trim(TxtNazwaZlec.Text) = "" Then bResult = False

        If Trim(TxtAdresZlec.Text) = "" Then bResult = False

        ' Spaces are removed before CToolsBank.ChkNrRachunku runs, so the grouped display form of
        ' the account number does not affect the check.
        If Not CToolsBank.ChkNrRachunku(TxtNrRachunkuZlec.Text.Replace(" ", "")) Then
            bResult = False
            LblNrRachunkuZlec.ForeColor = Color.Red
            TxtNrRachunkuZlec.ForeColor = Color.Red
        Else
            TxtNrRachunkuZlec.ForeColor = Color.Black
            LblNrRachunkuZlec.ForeColor = Color.Black
        End If

        ' Beneficjent
        If Trim(TxtNazwaBenef.Text) = "" Then bResult = False

        If Trim(TxtAdresBenef.Text) = "" Then bResult = False

        If Not CToolsBank.ChkNrRachunku(TxtNrRachunkuBenef.Text.Replace(" ", "")) Then
            bResult = False
            LblNrRachunkuBenef.ForeColor = Color.Red
            TxtNrRachunkuBenef.ForeColor = Color.Red
        Else
            TxtNrRachunkuBenef.ForeColor = Color.Black
            LblNrRachunkuBenef.ForeColor = Color.Black
        End If

        ' Treść
        If Not PVIsDecimal(TxtKwota.Text) Then bResult = False
        If PVIsDecimal(TxtKwota.Text) Then
            If PVToDecimal(TxtKwota.Text, 2) <= 0 Then bResult = False
        End If

        If Not PVIsDecimal(TxtKwotaVat.Text) Then bResult = False
        If PVIsDecimal(TxtKwotaVat.Text) Then
            If PVToDecimal(TxtKwotaVat.Text, 2) < 0 Then bResult = False
        End If

        If Trim(TxtTytulPlatnosci.Text) = "" Then bResult = False

        ' Walidacja
        If TxtNrRachunkuZlec.Text.Replace(" ", "") = TxtNrRachunkuBenef.Text.Replace(" ", "") Then bResult = False

        ' For the list item with Id 2, these extra checks apply. The beneficiary number and
        ' document number are required, VAT must be above zero, and VAT may not exceed the amount.
        ' For example, amount 100.00 with VAT 23.00 passes, while VAT 150.00 fails.
        If CType(CboTyp.SelectedItem, CListItem).Id = 2 Then
            If Trim(TxtNumerBenef.Text) = "" Then bResult = False

            If Trim(TxtNrDokumentu.Text) = "" Then bResult = False

            If Not PVIsDecimal(TxtKwotaVat.Text) OrElse PVToDecimal(TxtKwotaVat.Text, 2) <= 0 Then bResult = False

            If PVIsDecimal(TxtKwota.Text) And PVIsDecimal(TxtKwotaVat.Text) Then
                If PVToDecimal(TxtKwotaVat.Text, 2) > PVToDecimal(TxtKwota.Text, 2) Then bResult = False
            End If
        End If

        Return New CRet(bResult)
    End Function

    Private Sub BtBenef_Click(sender As System.Object, e As System.EventArgs) Handles BtBenef.Click
        Dim o As CPoleceniePrzelewu = CType(Me.Item, CPoleceniePrzelewu)

        Dim OObj As CUniList = Nothing
        Dim frmObj As frmUniList = Nothing

        Dim cmd As New CSqlCommand

        ' The query lists dictionary entries joined to their linked bank account and to their
        ' dictionary. Nip is selected so it can be read back even though it has no visible column.
        cmd.Command = "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nip, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.NrKontaBankowego, tbRachunkiBankowe.NrRachunkuGl"
        cmd.From = "FROM  tbPozycjeSlownikow INNER JOIN tbRachunkiBankowe ON tbPozycjeSlownikow.IdRachunkuBankowegoZ = tbRachunkiBankowe.Id INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
        ' SUBSTRING takes four characters starting at position 3 of the linked account number and
        ' compares them with the batch bank's Identyfikator. Single quotes are doubled before the
        ' value is placed inside the literal.
        cmd.WhereItems.Add("SUBSTRING(tbRachunkiBankowe.NrRachunkuGl, 3, 4) = '" & Replace(CType(o.Parent, CPaczkaPolecenPrzelewu).Bank.Identyfikator, "'", "''") & "'")
        ' Only dictionaries of type Kontrahenci are offered.
        cmd.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Kontrahenci)
        cmd.OrderBy = "ORDER BY tbPozycjeSlownikow.Nazwa"
        OObj = New CUniList(o.SymbolEwidencji, Year(ObjApp.DataSystemowa), cmd)

        OObj.AddColumn("Nazwa", "Nazwa", 300, System.Windows.Forms.HorizontalAlignment.Left, "")
        OObj.AddColumn("Ulica", "Ulica", 200, System.Windows.Forms.HorizontalAlignment.Left, "")
        OObj.AddColumn("Poczta", "Poczta", 200, System.Windows.Forms.HorizontalAlignment.Left, "")
        OObj.AddColumn("Nr rachunku bankowego", "NrKontaBankowego", 200, System.Windows.Forms.HorizontalAlignment.Left, "")

        frmObj = New frmUniList
        frmObj.Item = OObj
        If frmObj.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            OObj = CType(frmObj.Item, CUniList)
            TxtNazwaBenef.Text = OObj.GetRetValue("Nazwa")
            ' The address is built as "Ulica, Poczta"; for example "Polna 1" and "00-001 Miasto"
            ' give "Polna 1, 00-001 Miasto".
            TxtAdresBenef.Text = OObj.GetRetValue("Ulica") & ", " & OObj.GetRetValue("Poczta")
            ' Assigning this text also raises TxtNrRachunkuBenef_TextChanged, which re-runs
            ' PVKlawisze before the explicit call below.
            TxtNrRachunkuBenef.Text = CToolsBank.FormatNrRachunku(OObj.GetRetValue("NrKontaBankowego"))
            TxtNumerBenef.Text = OObj.GetRetValue("Nip")

            Call Me.PVKlawisze()
        End If
        ' The picker is disposed whether or not the user confirmed.
        frmObj.Dispose()
    End Sub

    Private Sub BtZlec_Click(sender As System.Object, e As System.EventArgs) Handles BtZlec.Click
        Dim o As CPoleceniePrzelewu = CType(Me.Item, CPoleceniePrzelewu)

        Dim OObj As CUniList = Nothing
        Dim frmObj As frmUniList = Nothing

        Dim cmd As New CSqlCommand

        ' DISTINCT together with the bank-code filter lists each of the matching accounts once,
        ' ordered by name.
        cmd.Command = "SELECT DISTINCT tbRachunkiBankowe.Nazwa, tbRachunkiBankowe.NrRachunkuGl"
        cmd.From = "FROM tbRachunkiBankowe "
        cmd.WhereItems.Add("SUBSTRING(tbRachunkiBankowe.NrRachunkuGl, 3, 4) = '" & Replace(CType(o.Parent, CPaczkaPolecenPrzelewu).Bank.Identyfikator, "'", "''") & "'")
        cmd.OrderBy = "ORDER BY tbRachunkiBankowe.Nazwa"
        OObj = New CUniList(o.SymbolEwidencji, Year(ObjApp.DataSystemowa), cmd)

        OObj.AddColumn("Nazwa", "Nazwa", 300, System.Windows.Forms.HorizontalAlignment.Left, "")
        OObj.AddColumn("Nr rachunku bankowego", "NrRachunkuGl", 200, System.Windows.Forms.HorizontalAlignment.Left, "")

        frmObj = New frmUniList
        frmObj.Item = OObj
        If frmObj.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            OObj = CType(frmObj.Item, CUniList)
            ' Only the ordering account and ordering number are set here. The ordering name and
            ' address are left as they are.
            TxtNrRachunkuZlec.Text = CToolsBank.FormatNrRachunku(OObj.GetRetValue("NrRachunkuGl"))
            ' The ordering-party number is taken from the Nip of the license owner's register
            ' selected by the order's SymbolEwidencji, not from the picked row.
            TxtNumerZlec.Text = ObjApp.LicenseOwner.Ewidencje(o.SymbolEwidencji).Nip
            Call Me.PVKlawisze()
        End If
        frmObj.Dispose()
    End Sub

    Private Sub TxtNrRachunkuZlec_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtNrRachunkuZlec.TextChanged
        ' Re-validates on each keystroke, so OK and Save follow the account number as it is typed.
        PVKlawisze()
    End Sub

    Private Sub TxtNrRachunkuBenef_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtNrRachunkuBenef.TextChanged
        PVKlawisze()
    End Sub

    Private Sub CboTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CboTyp.SelectedIndexChanged
        ' Changing the type changes which fields are visible and which rules apply, so enabling
        ' and validation are recomputed.
        PVKlawisze()
    End Sub
End Class
