''' <summary>
''' Edits one sales document, taken from the inherited Item as a CDokumentSprzedazy, in a form built
''' on frmBaseDbItem. PVFillForm copies the document into the controls, PVFillObject writes the
''' edited values back, and PVValidateForm decides whether the document may be printed or saved.
''' PVKlawisze recomputes which controls are enabled and is called after almost every change. New
''' lines start in the shared product list, and existing lines open in a line editor. Each line is
''' committed through the line editor's OK event, which books warehouse-tracked products on the
''' linked warehouse document first. The contractor and the recipient come from lookup text boxes or
''' dictionary forms. Each of the four WithEvents fields holds a child window, and it is cleared
''' when that window reports CLOSE or when this form closes.
''' </summary>
Public NotInheritable Class frmDokumentSprzedazy
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Dictionary window opened to choose the contractor; while it is set, its PVFormEvent reaches
    ''' fPozycjeSlownikowKontrahent_PVFormEvent.
    ''' </summary>
    Private WithEvents fPozycjeSlownikowKontrahent As frmPozycjeSlownikow
    ''' <summary>
    ''' Dictionary window opened to choose the recipient; BtKontrahent_Click and BtOdbiorca_Click
    ''' clear the other field before filling this one.
    ''' </summary>
    Private WithEvents fPozycjeSlownikowOdbiorca As frmPozycjeSlownikow
    ''' <summary>
    ''' Line editor that is currently open; while it is set, OPENTOWAR and a product pick do
    ''' nothing, so at most one editor receives events at a time.
    ''' </summary>
    Private WithEvents fPozycjaDokumentuSprzedazy As frmPozycjaDokumentuSprzedazy
    ''' <summary>
    ''' Shared product list obtained from ObjApp; its OK event builds a new line and opens the line
    ''' editor for it.
    ''' </summary>
    Private WithEvents fTowaryList As frmTowaryList

    ''' <summary>
    ''' Form-level Insert shortcut; it only acts while the toolbar's New button is enabled, so it
    ''' obeys the same rules as PVKlawisze.
    ''' </summary>
    Private Sub frmDokumentSprzedazy_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.Insert
                If TBarTowaryNew.Enabled Then
                    ButtonClick("NEWTOWAR")
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The context menu items are wired here at run time rather than through Handles; every item
    ''' ends up in ButtonClick through its Tag.
    ''' </summary>
    Private Sub frmDokumentSprzedazy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler CtxMnuTowary.Popup, AddressOf CtxMnu_Popup
        AddHandler CtxMnuTowaryNew.Click, AddressOf Ctx_Click
        AddHandler CtxMnuTowaryOpen.Click, AddressOf Ctx_Click
        AddHandler CtxMnuTowaryDelete.Click, AddressOf Ctx_Click
    End Sub

    ''' <summary>
    ''' Loads the document into the controls; the order matters, because the combos must be filled
    ''' before FillListV and FillListVDokumentyMagazynowe run PVKlawisze and PVValidateForm, which
    ''' read their selections.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        ' Without a document kind the form cannot build its title, lookup queries or payment term,
        ' so it shows a message and leaves the controls unfilled.
        If IsNothing(lObjDokSprz.RodzajDokumentu) OrElse lObjDokSprz.RodzajDokumentu.Id = 0 Then
            MsgBox("Nie wybrano rodzaju dokumentu!")
            Return
        End If

        Me.Text = lObjDokSprz.FriendName & " " & lObjDokSprz.RodzajDokumentu.Nazwa & " nr " & lObjDokSprz.NrDokumentu

        ChkZatwierdzony.Checked = (lObjDokSprz.Zatwierdzony = CApp.YesNo.Yes)
        ' The approval label appends the name of the user loaded from the document's OwnerId.
        If ChkZatwierdzony.Checked Then ChkZatwierdzony.Text = "Zatwierdzony przez " & (New CUser(lObjDokSprz.OwnerId)).Nazwa

        FillTxtKontrahent()
        FillTxtCboKontrahent(TxtCboKontrahentNazwa)
        FillTxtCboKontrahent(TxtCboOdbiorcaNazwa)

        ' The period list holds the document's own period plus every period with Status 0 and
        ' Miesiac above zero, sorted by year and month, and the document's period is preselected.
        ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Id = " & lObjDokSprz.Okres.Id & " OR (Status = 0 AND Miesiac > 0) ORDER BY Rok, Miesiac", New CListItem(lObjDokSprz.Okres.Id), Nothing)

        Me.DtDataDokumentu.Value = lObjDokSprz.DataDokumentu
        Me.DtDataSprzedazy.Value = lObjDokSprz.DataZdarzenia
        ChkOkresFa.Checked = (lObjDokSprz.OkresFa = CApp.YesNo.Yes)
        DtDataOd.Value = lObjDokSprz.DataOd.Date
        DtDataDo.Value = lObjDokSprz.DataDo.Date

        Me.TxtTresc.Text = lObjDokSprz.Tresc

        ' A document with no payment method takes the default from its document kind before the
        ' combo is filled, so the preselection always has an Id.
        If IsNothing(lObjDokSprz.SposobZaplaty) Then lObjDokSprz.SposobZaplaty = New CSposobZaplaty(lObjDokSprz.RodzajDokumentu.SposobZaplaty.Id)
        ObjApp.FillAnyCbo(CboSposobZaplaty, "SELECT * FROM tbSposobyZaplaty ORDER BY Sort, Nazwa", New CListItem(lObjDokSprz.SposobZaplaty.Id), Nothing)

        ' A stored document keeps its saved term; a new one gets DataDokumentu plus the kind's
        ' DniTerminuPlatnosci, so with 14 days a document dated the 1st is due on the 15th.
        If lObjDokSprz.Id > 0 Then
            DtTerminPlatnosci.Value = lObjDokSprz.TerminPlatnosci
        Else
            DtTerminPlatnosci.Value = DateAdd(DateInterval.Day, lObjDokSprz.RodzajDokumentu.DniTerminuPlatnosci, lObjDokSprz.DataDokumentu)
        End If

        ' Only warehouses whose IdTypu is Lokalny are listed; one is preselected only when the
        ' document already has a warehouse.
        If Not IsNothing(lObjDokSprz.Magazyn) Then
            ObjApp.FillAnyCbo(CboMagazyn, "SELECT * FROM tbMagazyny WHERE IdTypu = " & CMagazyn.eTyp.Lokalny & " ORDER BY Sort, Nazwa", New CListItem(lObjDokSprz.Magazyn.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboMagazyn, "SELECT * FROM tbMagazyny WHERE IdTypu = " & CMagazyn.eTyp.Lokalny & " ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        ' The format groups digits in threes with spaces and shows two decimals; FillListV later
        ' rewrites this box with the same format.
        Me.TxtWrDokumentuNetto.Text = Format(lObjDokSprz.WrNetto, "### ### ##0.00")

        ChkMpp.Checked = (lObjDokSprz.Mpp = CApp.YesNo.Yes)

        FillListV(0)

        ' The DEFAULT tag goes on the lines list for a stored document and on the contractor box
        ' for a new one.
        If lObjDokSprz.Id > 0 Then
            ListVPozycje.Tag = "DEFAULT"
        Else
            TxtCboKontrahentNazwa.Tag = "DEFAULT"
        End If

        FillListVDokumentyMagazynowe()

        ' With an account object, the bank combo is filled by its Id and the Glowny kind;
        ' otherwise it is matched by the stored account number text.
        If Not IsNothing(CType(Item, CDokumentSprzedazy).RachunekBankowy) Then
            ObjApp.FillCboRachunkiBankowe(CboRachunekBankowy, CType(Item, CDokumentSprzedazy).RachunekBankowy.Id, CApp.ERodzajRachunkuBankowego.Glowny)
        Else
            ObjApp.FillCboRachunkiBankowe(CboRachunekBankowy, CType(Item, CDokumentSprzedazy).NrRachunkuBankowego)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the read-only list of warehouse documents linked to the sale, one row each with
    ''' number, date as yyyy-MM-dd and content, then refreshes enabling.
    ''' </summary>
    Private Sub FillListVDokumentyMagazynowe()
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)
        Dim lObjDokMagPos As CDokumentMagazynowyDokumentuSprzedazy = Nothing
        Dim lObjLvwItem As System.Windows.Forms.ListViewItem

        ListVDokumentyMagazynowe.SuspendLayout()
        ListVDokumentyMagazynowe.Items.Clear()

        For Each lObjDokMagPos In lObjDokSprz.DokumentyMagazynoweDokumentuSprzedazy
            lObjLvwItem = ListVDokumentyMagazynowe.Items.Add(lObjDokMagPos.DokumentMagazynowy.NrDokumentu)
            lObjLvwItem.SubItems.Add(Format(lObjDokMagPos.DokumentMagazynowy.DataDokumentu, "yyyy-MM-dd"))
            lObjLvwItem.SubItems.Add(lObjDokMagPos.DokumentMagazynowy.Tresc)
            lObjLvwItem.ImageIndex = 0
        Next

        ListVDokumentyMagazynowe.ResumeLayout()

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Sets the lookup query and the columns of a contractor or recipient box. It does not choose
    ''' an entry; it only defines what the box can offer.
    ''' </summary>
    Private Sub FillTxtCboKontrahent(ByVal lObjTxtCbo As PVTextBoxCombo)
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        ' Only entries of a Kontrahenci dictionary tied to an account whose NrKonta equals the
        ' kind's NrKontaBrutto are offered. Single quotes in the account number are doubled before
        ' being placed in the SQL literal.
        lObjTxtCbo.SqlString = "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Ulica + ' ' + tbPozycjeSlownikow.Poczta AS Adres, tbPozycjeSlownikow.Nip " & _
                                " FROM  tbPozycjeSlownikow INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id INNER JOIN tbKonta ON tbSlowniki.Id = tbKonta.IdSlownika " & _
                                " WHERE tbSlowniki.Typ = " & CSlownik.eTypSlownika.Kontrahenci & " AND tbKonta.NrKonta = '" & Replace(lObjDokSprz.RodzajDokumentu.NrKontaBrutto, "'", "''") & "'" & _
                                " ORDER BY tbPozycjeSlownikow.Nazwa "
        lObjTxtCbo.Columns.Clear()
        lObjTxtCbo.Columns.Add(New PVTextBoxCombo.CTextBoxComboColumn("Nazwa", "Nazwa", 200, HorizontalAlignment.Left, ""))
        lObjTxtCbo.Columns.Add(New PVTextBoxCombo.CTextBoxComboColumn("Adres", "Adres", 150, HorizontalAlignment.Left, ""))
        lObjTxtCbo.Columns.Add(New PVTextBoxCombo.CTextBoxComboColumn("NIP", "Nip", 100, HorizontalAlignment.Left, ""))
        lObjTxtCbo.ListVHeight = 130
    End Sub

    ''' <summary>
    ''' Shows the contractor and recipient details from the document, or blanks every field for a
    ''' side that is Nothing; the address joins Ulica and Poczta with a comma.
    ''' </summary>
    Private Sub FillTxtKontrahent()
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        If Not IsNothing(lObjDokSprz.Kontrahent) Then
            TxtCboKontrahentNazwa.Text = lObjDokSprz.Kontrahent.Nazwa
            TxtKontrahentAdres.Text = lObjDokSprz.Kontrahent.Ulica & ", " & lObjDokSprz.Kontrahent.Poczta
            TxtKontrahentNip.Text = lObjDokSprz.Kontrahent.Nip
            TxtKontrahentTelefon.Text = "Tel. " & lObjDokSprz.Kontrahent.Telefon & ", fax: " & lObjDokSprz.Kontrahent.Fax
        Else
            TxtCboKontrahentNazwa.Text = ""
            TxtKontrahentAdres.Text = ""
            TxtKontrahentNip.Text = ""
            TxtKontrahentTelefon.Text = ""
        End If

        If Not IsNothing(lObjDokSprz.Odbiorca) Then
            TxtCboOdbiorcaNazwa.Text = lObjDokSprz.Odbiorca.Nazwa
            TxtOdbiorcaAdres.Text = lObjDokSprz.Odbiorca.Ulica & ", " & lObjDokSprz.Odbiorca.Poczta
            TxtOdbiorcaNip.Text = lObjDokSprz.Odbiorca.Nip
            TxtOdbiorcaTelefon.Text = "Tel. " & lObjDokSprz.Odbiorca.Telefon & ", fax: " & lObjDokSprz.Odbiorca.Fax
        Else
            TxtCboOdbiorcaNazwa.Text = ""
            TxtOdbiorcaAdres.Text = ""
            TxtOdbiorcaNip.Text = ""
            TxtOdbiorcaTelefon.Text = ""
        End If

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Writes the controls back into the document. Each combo is cast without a Nothing check,
    ''' which relies on PVValidateForm rejecting an empty selection and on BtOk and BtSave staying
    ''' disabled until it passes.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        ' Warehouse, period and payment method are stored as fresh objects built from the selected
        ' Id, not as the objects the combos hold.
        lObjDokSprz.Magazyn = New CMagazyn(CType(CboMagazyn.SelectedItem, CListItem).Id)
        lObjDokSprz.Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
        lObjDokSprz.DataDokumentu = DtDataDokumentu.Value
        lObjDokSprz.DataZdarzenia = DtDataSprzedazy.Value
        lObjDokSprz.TerminPlatnosci = DtTerminPlatnosci.Value
        lObjDokSprz.SposobZaplaty = New CSposobZaplaty(CType(CboSposobZaplaty.SelectedItem, CListItem).Id)
        If Me.ChkOkresFa.Checked Then lObjDokSprz.OkresFa = CApp.YesNo.Yes Else lObjDokSprz.OkresFa = CApp.YesNo.No
        lObjDokSprz.DataOd = DtDataOd.Value
        lObjDokSprz.DataDo = DtDataDo.Value
        ' The account is reloaded from the database by the selected Id, and its number and bank
        ' name are copied into the document's own text fields as well.
        lObjDokSprz.RachunekBankowy = New CRachunekBankowy(ObjApp.Db)
        lObjDokSprz.RachunekBankowy.Fill(DirectCast(CboRachunekBankowy.SelectedItem, CListItem).Id)
        lObjDokSprz.NrRachunkuBankowego = lObjDokSprz.RachunekBankowy.NrRachunku
        lObjDokSprz.NazwaBanku = lObjDokSprz.RachunekBankowy.NazwaBanku
        lObjDokSprz.Tresc = TxtTresc.Text
        ' IIf returns Object, so the result is cast back to CApp.YesNo.
        lObjDokSprz.Zatwierdzony = CType(IIf(ChkZatwierdzony.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)

        If Me.ChkMpp.Checked Then lObjDokSprz.Mpp = CApp.YesNo.Yes Else lObjDokSprz.Mpp = CApp.YesNo.No
    End Sub

    ''' <summary>
    ''' Recomputes every control's enabled state from the document and the current selections; it
    ''' runs after fills, selection changes, picks and each toolbar action.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)
        Dim lBoolEnabled As Boolean

        MyBase.PVKlawisze()

        ' lBoolKsefWysylano is True only while the document's Status is not Ksiegi and it has no
        ' KsefNumber; a linked warehouse document whose Status is Ksiegi also makes it False. When
        ' it is False, every editing control below is off.
        Dim lBoolKsefWysylano As Boolean = (lObjDokSprz.Status <> CBaseDokument.eStatusType.Ksiegi And lObjDokSprz.KsefNumber = "")
        If Not IsNothing(lObjDokSprz.DokumentMagazynowy) Then
            lBoolKsefWysylano = lBoolKsefWysylano And (lObjDokSprz.DokumentMagazynowy.Status <> CBaseDokument.eStatusType.Ksiegi)
        End If

        ' The contractor can be changed only on an unapproved, editable document with exactly one
        ' linked warehouse document; with none or with two, the button and the box stay disabled.
        BtKontrahent.Enabled = lObjDokSprz.Zatwierdzony = CApp.YesNo.No And lBoolKsefWysylano And lObjDokSprz.DokumentyMagazynoweDokumentuSprzedazy.Count = 1
        TxtCboKontrahentNazwa.Enabled = lObjDokSprz.Zatwierdzony = CApp.YesNo.No And lBoolKsefWysylano And lObjDokSprz.DokumentyMagazynoweDokumentuSprzedazy.Count = 1
        TxtKontrahentAdres.Enabled = False
        TxtKontrahentNip.Enabled = False
        TxtKontrahentTelefon.Enabled = False

        ' The e-mail button needs a contractor whose Email is not blank after trimming.
        If Not IsNothing(lObjDokSprz.Kontrahent) Then BtEmail.Enabled = (Trim(lObjDokSprz.Kontrahent.Email) <> "") Else BtEmail.Enabled = False

        BtOdbiorca.Enabled = lObjDokSprz.Zatwierdzony = CApp.YesNo.No And lBoolKsefWysylano And lObjDokSprz.DokumentyMagazynoweDokumentuSprzedazy.Count = 1
        TxtCboOdbiorcaNazwa.Enabled = lObjDokSprz.Zatwierdzony = CApp.YesNo.No And lBoolKsefWysylano And lObjDokSprz.DokumentyMagazynoweDokumentuSprzedazy.Count = 1

        TxtOdbiorcaAdres.Enabled = False
        TxtOdbiorcaNip.Enabled = False
        TxtOdbiorcaTelefon.Enabled = False

        If Not IsNothing(lObjDokSprz.Odbiorca) Then BtOdbiorcaEmail.Enabled = (Trim(lObjDokSprz.Odbiorca.Email) <> "") Else BtOdbiorcaEmail.Enabled = False

        ' Period, dates and the OkresFa range can be set only before the first save (Id is 0);
        ' DataOd and DataDo also need ChkOkresFa to be checked.
        CboOkres.Enabled = lObjDokSprz.Id = 0 And lBoolKsefWysylano

        DtDataDokumentu.Enabled = lObjDokSprz.Id = 0 And lBoolKsefWysylano
        DtDataSprzedazy.Enabled = lObjDokSprz.Id = 0 And lBoolKsefWysylano
        DtTerminPlatnosci.Enabled = lObjDokSprz.Zatwierdzony = CApp.YesNo.No And lBoolKsefWysylano

        CboSposobZaplaty.Enabled = lObjDokSprz.Zatwierdzony = CApp.YesNo.No And lBoolKsefWysylano
        CboRachunekBankowy.Enabled = lObjDokSprz.Zatwierdzony = CApp.YesNo.No And lBoolKsefWysylano

        ChkOkresFa.Enabled = lObjDokSprz.Id = 0 And lBoolKsefWysylano
        DtDataOd.Enabled = lObjDokSprz.Id = 0 And lBoolKsefWysylano And ChkOkresFa.Checked
        DtDataDo.Enabled = lObjDokSprz.Id = 0 And lBoolKsefWysylano And ChkOkresFa.Checked

        TxtTresc.Enabled = (lBoolKsefWysylano And lObjDokSprz.Zatwierdzony = CApp.YesNo.No)
        TxtWrDokumentuNetto.Enabled = False

        ' The warehouse is fixed once the document is saved or any warehouse document is linked.
        CboMagazyn.Enabled = lObjDokSprz.Id = 0 And lBoolKsefWysylano And lObjDokSprz.DokumentyMagazynoweDokumentuSprzedazy.Count = 0

        ' Lines can be added only after a contractor and a warehouse are chosen; Open and Delete
        ' also need exactly one selected row.
        TBarTowary.Enabled = (lBoolKsefWysylano And Not IsNothing(lObjDokSprz.Kontrahent) And Not IsNothing(CboMagazyn.SelectedItem)) And lObjDokSprz.Zatwierdzony = CApp.YesNo.No
        TBarTowaryDelete.Enabled = (lBoolKsefWysylano And ListVPozycje.SelectedItems.Count = 1 And lObjDokSprz.Zatwierdzony = CApp.YesNo.No)
        TBarTowaryNew.Enabled = (lBoolKsefWysylano And lObjDokSprz.Zatwierdzony = CApp.YesNo.No)
        TBarTowaryOpen.Enabled = (lBoolKsefWysylano And ListVPozycje.SelectedItems.Count = 1 And lObjDokSprz.Zatwierdzony = CApp.YesNo.No)

        ' The Mpp checkbox is offered only for the FakturaVat document type.
        ChkMpp.Enabled = lObjDokSprz.RodzajDokumentu.Typ = CRodzajDokumentuSprzedazy.eTyp.FakturaVat And lBoolKsefWysylano
        TxtKsefNumber.Text = lObjDokSprz.KsefNumber

        ' Print and the auto-document button need a valid form and at least one line; OK and Save
        ' need a valid form on an editable document.
        lBoolEnabled = PVValidateForm().BResult
        BtPrint.Enabled = (lBoolEnabled And lObjDokSprz.Pozycje.Count > 0)
        BtAutoDokument.Enabled = (lBoolEnabled And lObjDokSprz.Pozycje.Count > 0)
        BtOk.Enabled = (lBoolEnabled And lBoolKsefWysylano)
        BtSave.Enabled = (lBoolEnabled And lBoolKsefWysylano)
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure returns its message, so a document with
    ''' several problems reports one at a time; ButtonClick shows the message and PVKlawisze uses
    ''' only the result.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBoolResult As Boolean = True
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        If IsNothing(lObjDokSprz.RodzajDokumentu) Then
            Return New CRet(False, "Nie wybrano rodzaju dokumentu!")
        End If

        If IsNothing(lObjDokSprz.Kontrahent) OrElse lObjDokSprz.Kontrahent.Id = 0 Then
            Return New CRet(False, "Nie wybrano kontrahenta!")
        End If

        If IsNothing(CboOkres.SelectedItem) Then
            Return New CRet(False, "Nie wybrano okresu księgowego!")
        End If

        If IsNothing(CboMagazyn.SelectedItem) Then
            Return New CRet(False, "Nie wybrano magazynu!")
        End If

        If IsNothing(CboRachunekBankowy.SelectedItem) Then
            Return New CRet(False, "Nie wybrano rachunku bankowego!")
        End If

        If Not IsNothing(CboOkres.SelectedItem) Then
            Dim lObjOkres As COkres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
            If DateDiff(DateInterval.Day, Me.DtDataDokumentu.Value, Me.DtDataSprzedazy.Value) > 30 Then
                Return New CRet(False, "Data wystawienia dokumentu nie może być wcześniejsza niż data sprzedaży!")
            End If
        End If

        If IsNothing(CboSposobZaplaty.SelectedItem) Then
            Return New CRet(False, "Nie wybrano sposobu zapłaty!")
        End If

        ' Only the date parts are compared, so a term on the same day as the document passes and a
        ' term one day earlier fails.
        If DtTerminPlatnosci.Value.Date < DtDataDokumentu.Value.Date Then
            Return New CRet(False, "Termin płatności jest wcześniejszy niż data sprzedaży!")
        End If

        If IsNothing(CboRachunekBankowy.SelectedItem) Then
            Return New CRet(False, "Nie wybrano rachunku bankowego!")
        End If

        Return New CRet(lBoolResult)
    End Function

    ''' <summary>
    ''' Rebuilds the lines list and the document totals. It selects and scrolls to the row whose
    ''' Index equals IndexPozycji, or whose product Id equals lObjTowar.Id; with neither given, no
    ''' row is selected.
    ''' </summary>
    Private Sub FillListV(Optional ByVal IndexPozycji As Integer = -1, Optional ByVal lObjTowar As CTowar = Nothing)
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)
        Dim lObjPozDokSprz As CPozycjaDokumentuSprzedazy
        Dim lObjLvwItem As System.Windows.Forms.ListViewItem

        ListVPozycje.SuspendLayout()
        ListVPozycje.Items.Clear()

        For Each lObjPozDokSprz In lObjDokSprz.Pozycje
            ' Row numbers are the line Index plus one, so the line with Index 2 shows as 3 and
            ' FillListV(2) selects that row.
            lObjLvwItem = ListVPozycje.Items.Add(CStr(lObjPozDokSprz.Index + 1))
            lObjLvwItem.SubItems.Add(lObjPozDokSprz.Towar.Nazwa)
            ' Quantity uses the product's own FormatStringIlosc, so the number of decimals can
            ' differ between products.
            lObjLvwItem.SubItems.Add(Format(lObjPozDokSprz.Ilosc, lObjPozDokSprz.Towar.FormatStringIlosc))
            lObjLvwItem.SubItems.Add(lObjPozDokSprz.Jm.Nazwa)
            lObjLvwItem.SubItems.Add(Format(lObjPozDokSprz.Cena, "### ### ##0.00"))
            lObjLvwItem.SubItems.Add(lObjPozDokSprz.StawkaVat.Nazwa)
            lObjLvwItem.SubItems.Add(Format(lObjPozDokSprz.WrNetto, "### ### ##0.00"))
            lObjLvwItem.SubItems.Add(Format(lObjPozDokSprz.WrVat, "### ### ##0.00"))
            lObjLvwItem.SubItems.Add(Format(lObjPozDokSprz.WrBrutto, "### ### ##0.00"))
            lObjLvwItem.ImageIndex = 0

            If (IndexPozycji > -1 And lObjPozDokSprz.Index = IndexPozycji) Or (Not IsNothing(lObjTowar) AndAlso lObjTowar.Id = lObjPozDokSprz.Towar.Id) Then
                ListVPozycje.Focus()
                lObjLvwItem.Selected = True
                lObjLvwItem.Focused = True
                lObjLvwItem.EnsureVisible()
            Else
                ListVPozycje.Focus()
            End If
        Next

        ListVPozycje.ResumeLayout()

        ' The totals are read from the document object after the rows are built, so they reflect
        ' the lines just added, edited or removed.
        TxtWrDokumentuNetto.Text = Format(lObjDokSprz.WrNetto, "### ### ##0.00")
        TxtWrDokumentuVat.Text = Format(lObjDokSprz.WrVat, "### ### ##0.00")
        TxtWrDokumentuBrutto.Text = Format(lObjDokSprz.WrBrutto, "### ### ##0.00")

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Before the menu opens, enabling is recomputed and copied from the matching toolbar buttons,
    ''' so the menu and the toolbar never disagree.
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        PVKlawisze()
        CtxMnuTowaryNew.Enabled = TBarTowaryNew.Enabled
        CtxMnuTowaryOpen.Enabled = TBarTowaryOpen.Enabled
        CtxMnuTowaryDelete.Enabled = TBarTowaryDelete.Enabled
    End Sub

    ''' <summary>
    ''' The menu item's Tag carries the same action string as the toolbar button, such as NEWTOWAR.
    ''' </summary>
    Private Sub Ctx_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lObj As PVContextMenu.CMenuItem

        lObj = DirectCast(sender, PVContextMenu.CMenuItem)

        ButtonClick(lObj.Tag)
    End Sub


    ''' <summary>
    ''' Central dispatcher for the toolbar, the context menu, the shortcut keys and the print
    ''' button; an unknown tag does nothing except refresh enabling at the end.
    ''' </summary>
    Private Sub ButtonClick(ByVal lStrTag As String)
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        Dim lObjPozDokSprz As CPozycjaDokumentuSprzedazy = Nothing
        Dim lObjRet As CRet = Nothing
        Dim lObjReport As CBaseReport = Nothing

        Dim lObjFiltrDok As CFiltrDokumentySprzedazy = Nothing
        Dim lObjTowar As CTowar = Nothing

        Dim lBoolUstawStatusWydrukowano As Boolean = False

        Select Case lStrTag
            Case "NEWTOWAR"
                ' A product can be picked only once the header is valid, because the new line
                ' needs the contractor, warehouse and other header data in place.
                lObjRet = PVValidateForm()
                If lObjRet.BResult Then
                    If IsNothing(fTowaryList) Then
                        fTowaryList = ObjApp.fTowaryList
                        fTowaryList.Show()
                        fTowaryList.SetFocus()
                    Else
                        ' A product list that is already held is closed and obtained again from
                        ' ObjApp, so a fresh window is shown; any error raised while closing is
                        ' ignored.
                        Try
                            fTowaryList.Close()
                        Catch ex As Exception
                        End Try

                        fTowaryList = ObjApp.fTowaryList
                        fTowaryList.Show()
                        fTowaryList.SetFocus()
                    End If
                Else
                    lObjRet.MessageBox("Dodawanie pozycji", MsgBoxStyle.Information)
                End If

            Case "OPENTOWAR"
                ' While a line editor is open no second one replaces it, so it keeps its events.
                If Not IsNothing(fPozycjaDokumentuSprzedazy) Then Exit Select
                ' The product is reloaded by Id so that the current ObslugaMagazynu decides the
                ' path; the row's ListView index is used as the position in Pozycje, which holds
                ' because FillListV adds rows in the collection's order.
                lObjTowar = New CTowar(lObjDokSprz.Pozycje(ListVPozycje.SelectedItems(0).Index).Towar.Id)

                Select Case lObjTowar.ObslugaMagazynu
                    Case CApp.YesNo.No
                        lObjPozDokSprz = lObjDokSprz.Pozycje(ListVPozycje.SelectedItems(0).Index)
                        fPozycjaDokumentuSprzedazy = New frmPozycjaDokumentuSprzedazy()
                        fPozycjaDokumentuSprzedazy.Item = lObjPozDokSprz
                        fPozycjaDokumentuSprzedazy.Show()
                        fPozycjaDokumentuSprzedazy.PVSetFocus("DEFAULT")
                    Case CApp.YesNo.Yes
                        lObjPozDokSprz = lObjDokSprz.Pozycje(ListVPozycje.SelectedItems(0).Index)
                        ' For a warehouse-tracked product, the available quantity must load before
                        ' the editor opens; on failure the reason is shown and no editor appears.
                        lObjRet = lObjPozDokSprz.FillDostepnaIlosc
                        If lObjRet.BResult Then
                            fPozycjaDokumentuSprzedazy = New frmPozycjaDokumentuSprzedazy()
                            fPozycjaDokumentuSprzedazy.Item = lObjPozDokSprz
                            fPozycjaDokumentuSprzedazy.Show()
                            fPozycjaDokumentuSprzedazy.PVSetFocus("DEFAULT")
                        Else
                            lObjRet.MessageBox("Edycja towaru / materiału", MsgBoxStyle.Critical)
                        End If

                End Select

            Case "DELETETOWAR"
                lObjTowar = New CTowar(lObjDokSprz.Pozycje(ListVPozycje.SelectedItems(0).Index).Towar.Id)
                lObjPozDokSprz = lObjDokSprz.Pozycje(ListVPozycje.SelectedItems(0).Index)

                If MsgBox("Usunąć pozycję " & lObjTowar.Nazwa & "?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    ' AllowDelete gates both paths, so a refused line is never removed from the
                    ' warehouse document either.
                    lObjRet = lObjPozDokSprz.AllowDelete

                    If lObjRet.BResult Then
                        ' For warehouse-tracked products with a warehouse document, the whole line on the warehouse document
                        ' (eTypDelete.Wszystko) is removed before the sales line. Each step runs
                        ' only when the previous one succeeded, so a refused warehouse delete
                        ' leaves the sales line in place.
                        If lObjPozDokSprz.Towar.ObslugaMagazynu = CApp.YesNo.Yes AndAlso Not IsNothing(lObjDokSprz.DokumentMagazynowy) Then
                            lObjRet = lObjDokSprz.DokumentMagazynowy.AllowDeleteTowar(lObjPozDokSprz.Towar)
                            If lObjRet.BResult Then
                                lObjRet = lObjDokSprz.DokumentMagazynowy.DeleteTowar(lObjPozDokSprz.Towar, CDokumentMagazynowy.eTypDelete.Wszystko)
                                If lObjRet.BResult Then
                                    lObjRet = lObjDokSprz.DeleteTowar(lObjPozDokSprz.Towar)
                                End If
                            End If
                        Else
                            lObjRet = lObjDokSprz.DeleteTowar(lObjPozDokSprz.Towar)
                        End If
                    End If

                    If Not lObjRet.BResult Then lObjRet.MessageBox("Usuwanie pozycji", MsgBoxStyle.Information)
                    ' The list is rebuilt even after a failure; a row for the same product is
                    ' selected again if it still exists.
                    FillListV(, lObjPozDokSprz.Towar)
                End If

            Case "PRINT"
                lObjRet = PVValidateForm()
                If lObjRet.BResult Then
                    ' Save runs inside the document's transaction, which is committed on success
                    ' and rolled back on failure, so a failed save leaves no partial rows.
                    lObjDokSprz.BeginTrans()

                    lObjRet = lObjDokSprz.Save

                    If lObjRet.BResult Then
                        lObjDokSprz.CommitTrans()
                        ' Listeners are told the item changed only after the commit, so they see
                        ' the saved state.
                        OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM, lObjDokSprz))
                    Else
                        lObjDokSprz.RollbackTrans()
                    End If

                    If lObjRet.BResult Then
                        ' The report class is chosen by the document kind's Typ; a type with no
                        ' report leaves lObjReport Nothing and no preview window opens.
                        Select Case lObjDokSprz.RodzajDokumentu.Typ
                            Case CRodzajDokumentuSprzedazy.eTyp.FakturaVat
                                lObjReport = New CReportDokSprzDokFv(Nothing, lObjDokSprz)

                            Case CRodzajDokumentuSprzedazy.eTyp.FakturaUpr
                                lObjReport = New CReportDokSprzDokFu(Nothing, lObjDokSprz)

                            Case CRodzajDokumentuSprzedazy.eTyp.Paragon
                                lObjReport = New CReportDokSprzDokPar(Nothing, lObjDokSprz)

                            Case CRodzajDokumentuSprzedazy.eTyp.Rachunek
                                lObjReport = New CReportDokSprzDokRach(Nothing, lObjDokSprz)

                            Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta

                        End Select

                        If Not IsNothing(lObjReport) Then
                            Dim lFrmBaseReport As New frmBaseReport()
                            lFrmBaseReport.Show()
                            lFrmBaseReport.SetReport(lObjReport)
                        End If

                    Else
                        lObjRet.MessageBox("Zapis dokumentu", MsgBoxStyle.Exclamation)
                    End If


                Else
                    lObjRet.MessageBox("Zapis dokumentu", MsgBoxStyle.Exclamation)
                End If

        End Select

        PVKlawisze()
    End Sub

    Private Sub TBarTowary_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarTowary.ButtonClick
        ButtonClick(CStr(e.Button.Tag))
    End Sub


    ''' <summary>
    ''' Handles the shared product list: CLOSE drops the reference, and OK turns the picked product
    ''' into a new line in the line editor without adding it to the document yet.
    ''' </summary>
    Private Sub fTowaryList_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fTowaryList.PVFormEvent
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)
        Dim lObjTowar As CTowar
        Dim lObjPozDokSprz As CPozycjaDokumentuSprzedazy = Nothing
        Dim lObjRet As CRet = Nothing
        Dim lDecDostepnaIlosc As Decimal = 0

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fTowaryList = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' A product picked while a line editor is open is ignored, so that editor keeps
                ' its events.
                If Not IsNothing(fPozycjaDokumentuSprzedazy) Then Exit Select
                lObjTowar = DirectCast(e.Item, CTowar)

                Select Case lObjTowar.ObslugaMagazynu
                    Case CApp.YesNo.No
                        ' The new line copies the product's unit and VAT rate, takes the net or
                        ' gross price according to the line's VatOd, and starts with the product's
                        ' IloscNaDok as its quantity.
                        lObjPozDokSprz = New CPozycjaDokumentuSprzedazy(lObjDokSprz)
                        lObjPozDokSprz.Towar = New CTowar(lObjTowar.Id)
                        lObjPozDokSprz.Jm = New CJm(lObjTowar.Jm.Id)
                        lObjPozDokSprz.StawkaVat = New CStawkaVat(lObjTowar.StawkaVat.Id)
                        Select Case lObjPozDokSprz.VatOd
                            Case CApp.eVatOd.Netto
                                lObjPozDokSprz.Cena = lObjPozDokSprz.Towar.CenaNetto
                            Case CApp.eVatOd.Brutto
                                lObjPozDokSprz.Cena = lObjPozDokSprz.Towar.CenaBrutto
                        End Select
                        lObjPozDokSprz.Ilosc = lObjPozDokSprz.Towar.IloscNaDok
                        ' For a product without warehouse tracking, the result of
                        ' FillDostepnaIlosc is not checked, so the editor opens either way.
                        lObjPozDokSprz.FillDostepnaIlosc()

                        fPozycjaDokumentuSprzedazy = New frmPozycjaDokumentuSprzedazy()
                        fPozycjaDokumentuSprzedazy.Item = lObjPozDokSprz
                        fPozycjaDokumentuSprzedazy.Show()
                        fPozycjaDokumentuSprzedazy.PVSetFocus("DEFAULT")
                    Case CApp.YesNo.Yes
                        lObjPozDokSprz = New CPozycjaDokumentuSprzedazy(lObjDokSprz)
                        lObjPozDokSprz.Towar = New CTowar(lObjTowar.Id)
                        lObjPozDokSprz.Jm = New CJm(lObjTowar.Jm.Id)
                        lObjPozDokSprz.StawkaVat = New CStawkaVat(lObjTowar.StawkaVat.Id)
                        Select Case lObjPozDokSprz.VatOd
                            Case CApp.eVatOd.Netto
                                lObjPozDokSprz.Cena = lObjPozDokSprz.Towar.CenaNetto
                            Case CApp.eVatOd.Brutto
                                lObjPozDokSprz.Cena = lObjPozDokSprz.Towar.CenaBrutto
                        End Select
                        lObjPozDokSprz.Ilosc = lObjPozDokSprz.Towar.IloscNaDok
                        ' For a warehouse-tracked product, the editor opens only if the available
                        ' quantity loads.
                        lObjRet = lObjPozDokSprz.FillDostepnaIlosc
                        If lObjRet.BResult Then
                            fPozycjaDokumentuSprzedazy = New frmPozycjaDokumentuSprzedazy()
                            fPozycjaDokumentuSprzedazy.Item = lObjPozDokSprz
                            fPozycjaDokumentuSprzedazy.Show()
                            fPozycjaDokumentuSprzedazy.PVSetFocus("DEFAULT")
                        Else
                            lObjRet.MessageBox("Dodawanie towaru / materiału", MsgBoxStyle.Critical)
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' A new document date can change the payment-term check in PVValidateForm, so enabling is
    ''' recomputed.
    ''' </summary>
    Private Sub DtDataDokumentu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDataDokumentu.ValueChanged
        PVKlawisze()
    End Sub

    Private Sub ListVPozycje_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVPozycje.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' F2, Insert and Delete run the matching toolbar action only while that button is enabled, and
    ''' then mark the key as handled.
    ''' </summary>
    Private Sub ListVPozycje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVPozycje.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                If TBarTowaryOpen.Enabled Then
                    ButtonClick("OPENTOWAR")
                    e.Handled = True
                End If

            Case Keys.Insert
                If TBarTowaryNew.Enabled Then
                    ButtonClick("NEWTOWAR")
                    e.Handled = True
                End If
            Case Keys.Delete
                If TBarTowaryDelete.Enabled Then
                    ButtonClick("DELETETOWAR")
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens a dictionary window only when none is held for the contractor, so a second click while
    ''' it is open does nothing.
    ''' </summary>
    Private Sub BtKontrahent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKontrahent.Click
        If IsNothing(fPozycjeSlownikowKontrahent) Then
            ' Dropping the recipient reference detaches its WithEvents handler, so a pick in the
            ' window opened here reaches only the contractor handler.
            fPozycjeSlownikowOdbiorca = Nothing
            fPozycjeSlownikowKontrahent = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci)
            fPozycjeSlownikowKontrahent.Show()
            fPozycjeSlownikowKontrahent.PVSetFocus()
        End If
    End Sub


    Private Sub frmDokumentSprzedazy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPozycjeSlownikowKontrahent = Nothing
        fPozycjeSlownikowOdbiorca = Nothing
        fTowaryList = Nothing
    End Sub

    ''' <summary>
    ''' On OK the lookup queries of both name boxes are rebuilt, so entries changed in the
    ''' dictionary show up in either box.
    ''' </summary>
    Private Sub fPozycjeSlownikowKontrahent_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPozycjeSlownikowKontrahent.PVFormEvent
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjeSlownikowKontrahent = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                FillTxtCboKontrahent(TxtCboKontrahentNazwa)
                FillTxtCboKontrahent(TxtCboOdbiorcaNazwa)
        End Select

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Choosing a contractor also sets it as the recipient when none is set yet; clearing the
    ''' contractor leaves the recipient unchanged.
    ''' </summary>
    Private Sub TxtCboKontrahentNazwa_PVValueChanged(ByVal lObjSelectedItem As torlerel.PVTextBoxCombo.CTextBoxComboItem) Handles TxtCboKontrahentNazwa.PVValueChanged
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        If Not IsNothing(lObjSelectedItem) Then
            ' Both sides are loaded as new CPozycjaSlownika objects from the Id column of the
            ' chosen row, so the recipient is a separate object with the same Id.
            lObjDokSprz.Kontrahent = New CPozycjaSlownika(CType(lObjSelectedItem.DataRow("Id"), Integer))
            If IsNothing(lObjDokSprz.Odbiorca) Then lObjDokSprz.Odbiorca = New CPozycjaSlownika(CType(lObjSelectedItem.DataRow("Id"), Integer))
        Else
            lObjDokSprz.Kontrahent = Nothing
        End If

        FillTxtKontrahent()

    End Sub

    ''' <summary>
    ''' Mirror of BtKontrahent_Click: it drops the contractor reference first, so only the recipient
    ''' handler receives the pick.
    ''' </summary>
    Private Sub BtOdbiorca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOdbiorca.Click
        If IsNothing(fPozycjeSlownikowOdbiorca) Then
            fPozycjeSlownikowKontrahent = Nothing
            fPozycjeSlownikowOdbiorca = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci)
            fPozycjeSlownikowOdbiorca.Show()
            fPozycjeSlownikowOdbiorca.PVSetFocus()
        End If
    End Sub


    Private Sub fPozycjeSlownikowOdbiorca_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPozycjeSlownikowOdbiorca.PVFormEvent
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjeSlownikowOdbiorca = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                FillTxtCboKontrahent(TxtCboOdbiorcaNazwa)
                FillTxtCboKontrahent(TxtCboKontrahentNazwa)
        End Select

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Sets or clears only the recipient, then redraws both detail blocks and refreshes enabling
    ''' through FillTxtKontrahent.
    ''' </summary>
    Private Sub TxtCboOdbiorcaNazwa_PVValueChanged(ByVal lObjSelectedItem As torlerel.PVTextBoxCombo.CTextBoxComboItem) Handles TxtCboOdbiorcaNazwa.PVValueChanged
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)

        If Not IsNothing(lObjSelectedItem) Then
            lObjDokSprz.Odbiorca = New CPozycjaSlownika(CType(lObjSelectedItem.DataRow("Id"), Integer))
        Else
            lObjDokSprz.Odbiorca = Nothing
        End If

        FillTxtKontrahent()
    End Sub

    Private Sub BtAutoDokument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAutoDokument.Click
        ButtonClick("AUTODOKUMENT")
    End Sub

    Private Sub BtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPrint.Click
        ButtonClick("PRINT")
    End Sub


    ''' <summary>
    ''' Handles the line editor: CLOSE frees the slot so another line can be opened, and OK commits
    ''' the edited line into the document.
    ''' </summary>
    Private Sub fPozycjaDokumentuSprzedazy_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPozycjaDokumentuSprzedazy.PVFormEvent
        Dim lObjDokSprz As CDokumentSprzedazy = DirectCast(Item, CDokumentSprzedazy)
        Dim lObjPozDokumentuSprzedazy As CPozycjaDokumentuSprzedazy = Nothing
        Dim lObjRet As CRet = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuSprzedazy = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjPozDokumentuSprzedazy = DirectCast(e.Item, CPozycjaDokumentuSprzedazy)

                ' Warehouse-tracked lines are booked as an issue on the warehouse document first.
                ' Only on success is the sales line added or updated, so a refused issue leaves
                ' the sales document unchanged. If the sales line then fails, the reason is shown
                ' and an issue left with no sales line of its product is taken back.
                If lObjPozDokumentuSprzedazy.Towar.ObslugaMagazynu = CApp.YesNo.Yes Then
                    ' The issue quantity passed is the line's full Ilosc.
                    lObjRet = lObjDokSprz.DokumentMagazynowy.AddTowarRozchod(lObjPozDokumentuSprzedazy.Towar, lObjPozDokumentuSprzedazy.Ilosc)
                    If lObjRet.BResult Then
                        lObjRet = lObjDokSprz.AddOrUpdateTowar(lObjPozDokumentuSprzedazy.Towar, lObjPozDokumentuSprzedazy.Ilosc, lObjPozDokumentuSprzedazy.Cena, lObjPozDokumentuSprzedazy.Jm, lObjPozDokumentuSprzedazy.StawkaVat)
                        If Not lObjRet.BResult Then
                            ' The issue is taken back only when no sales line of that product
                            ' exists, so a failed update to an existing line keeps its earlier
                            ' warehouse booking.
                            If IsNothing(lObjDokSprz.Pozycje.ItemByTowar(lObjPozDokumentuSprzedazy.Towar)) Then lObjDokSprz.DokumentMagazynowy.DeleteTowar(lObjPozDokumentuSprzedazy.Towar, CDokumentMagazynowy.eTypDelete.Wszystko)
                            lObjRet.MessageBox("Zmiana pozycji dokumentu", MsgBoxStyle.Information)
                        End If
                        FillListV(, lObjPozDokumentuSprzedazy.Towar)
                    Else
                        lObjRet.MessageBox("Zmiana pozycji w dokumencie magazynowym", MsgBoxStyle.Information)
                    End If
                Else
                    ' A product without warehouse tracking goes straight into the sales document,
                    ' and the list reselects the edited line by its Index.
                    lObjRet = lObjDokSprz.AddOrUpdateTowar(lObjPozDokumentuSprzedazy.Towar, lObjPozDokumentuSprzedazy.Ilosc, lObjPozDokumentuSprzedazy.Cena, lObjPozDokumentuSprzedazy.Jm, lObjPozDokumentuSprzedazy.StawkaVat)
                    If Not lObjRet.BResult Then lObjRet.MessageBox("Zmiana pozycji dokumentu", MsgBoxStyle.Information)
                    FillListV(lObjPozDokumentuSprzedazy.Index)
                End If
        End Select
    End Sub

    Private Sub CboOkres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOkres.SelectedIndexChanged
        PVKlawisze()
    End Sub


    Private Sub CboRachunekBankowy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRachunekBankowy.SelectedIndexChanged
        PVKlawisze()
    End Sub


    ''' <summary>
    ''' Warns, without changing anything, when the OkresFa range is on and its end date differs from
    ''' the sale date; it is checked only when one of those two pickers changes, and the base
    ''' handler always runs afterwards.
    ''' </summary>
    Protected Overrides Sub PVOnDateTimePickerValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is DtDataSprzedazy Or sender Is DtDataDo Then
            If ChkOkresFa.Checked And DtDataDo.Value.Date <> DtDataSprzedazy.Value.Date Then
                MsgBox("Data sprzedaży może być niezgodna z okresem FA.", MsgBoxStyle.Information, "Data")
            End If
        End If
        MyBase.PVOnDateTimePickerValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Enabling is recomputed whenever the Mpp checkbox changes.
    ''' </summary>
    Private Sub ChkMpp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkMpp.CheckedChanged
        PVKlawisze()
    End Sub
End Class
