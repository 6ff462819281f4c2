''' <summary>
''' Edits a CPozycjaSlownika entry from a contractor's data. PVFillForm copies the entry's fields
''' and DaneKontrahentaKsef into the controls and loads the dictionary and country lists.
''' PVFillObject writes the trimmed control values back. PVKlawisze ties BtOk's enabled state to
''' PVValidateForm.
''' </summary>
Public NotInheritable Class FrmNewPozycjaSlownikaKsef
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Set by the caller before the form fills; PVFillForm copies it into TxtDaneKontrahentaKsef.
    ''' </summary>
    Public DaneKontrahentaKsef As String = ""
    Protected Overrides Sub PVFillForm()
        Dim M As CPozycjaSlownika = CType(Item, CPozycjaSlownika)

        TxtDaneKontrahentaKsef.Text = DaneKontrahentaKsef

        ' Only dictionaries of the Kontrahenci type are offered, ordered by Sort and then by name.
        ObjApp.FillAnyCbo(CboSlownik, "SELECT Id, Nazwa FROM tbSlowniki WHERE Typ = " & CSlownik.eTypSlownika.Kontrahenci & " ORDER BY Sort, Nazwa", Nothing, Nothing)

        If Not IsNothing(M.Kraj) Then
            ObjApp.FillAnyCbo(CboKraj, "SELECT Id, Nazwa FROM tbKraje", New CListItem(M.Kraj.Id, M.Kraj.Nazwa), Nothing)
        Else
            ObjApp.FillAnyCbo(CboKraj, "SELECT Id, Nazwa FROM tbKraje", Nothing, Nothing)
        End If

        TxtNip.Text = M.Nip
        TxtNazwa.Text = M.Nazwa
        TxtUlica.Text = M.Ulica
        TxtPoczta.Text = M.Poczta
        TxtMiejscowosc.Text = M.Miejscowosc
        TxtNrRachunkuBankowego.Text = M.NrKontaBankowego
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim M As CPozycjaSlownika = CType(Item, CPozycjaSlownika)

        M.Parent = New CSlownik(ObjApp.Db)
        ' Casts the selected combo items directly, so both combos must have a selection, which
        ' PVValidateForm requires.
        M.Slownik.Fill(CType(CboSlownik.SelectedItem, CListItem).Id)

        M.Kraj = New CKraj(ObjApp.Db)
        M.Kraj.Fill(CType(CboKraj.SelectedItem, CListItem).Id)

        M.Nazwa = Trim(TxtNazwa.Text)
        M.Ulica = Trim(TxtUlica.Text)
        M.Poczta = Trim(TxtPoczta.Text)
        M.Miejscowosc = Trim(TxtMiejscowosc.Text)

        M.NrKontaBankowego = Trim(TxtNrRachunkuBankowego.Text)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim M As CPozycjaSlownika = CType(Item, CPozycjaSlownika)
        BtOk.Enabled = PVValidateForm().BResult
    End Sub

    ''' <summary>
    ''' Returns a failing CRet at the first failed check, with the simple emptiness tests before the
    ''' NIP and IBAN checks.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim M As CPozycjaSlownika = CType(Item, CPozycjaSlownika)

        If IsNothing(CboSlownik.SelectedItem) Then
            Return New CRet(False)
        End If

        If IsNothing(CboKraj.SelectedItem) Then
            Return New CRet(False)
        End If

        If Trim(TxtNip.Text) = "" Then
            Return New CRet(False)
        End If

        If Trim(TxtNazwa.Text) = "" Then
            Return New CRet(False)
        End If

        If Trim(TxtUlica.Text) = "" Then
            Return New CRet(False)
        End If

        If Trim(TxtPoczta.Text) = "" Then
            Return New CRet(False)
        End If

        If Trim(TxtMiejscowosc.Text) = "" Then
            Return New CRet(False)
        End If

        ' The account number must be exactly 26 characters as typed, untrimmed; for example 25 or
        ' 27 characters fail here.
        If Not Len(TxtNrRachunkuBankowego.Text) = 26 Then
            Return New CRet(False)
        End If

        If Not CApp.ValidateNip(Trim(TxtNip.Text)) Then
            Return New CRet(False)
        End If

        If Not CApp.ValidateRachunekBankowyIBAN(TxtNrRachunkuBankowego.Text) Then
            Return New CRet(False)
        End If

        Return New CRet
    End Function
End Class
