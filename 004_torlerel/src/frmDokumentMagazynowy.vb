' Edits one warehouse document, the CDokumentMagazynowy held in the base form's Item, together
' with its positions. PVFillForm loads the document into the controls and PVFillObject writes them
' back. PVKlawisze recomputes which controls are enabled or visible after nearly every change, and
' uses PVValidateForm to gate saving, printing and auto documents. Toolbar buttons, shortcut keys
' and menu items all end in PVButtonClick as string tags. A new position goes from the product
' list to a position form chosen by document Typ; that form's OK event adds it to the document,
' and FillListV redraws the list and totals.
Imports PVDatabase
Imports PVReports
Imports PVWindowsApp

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Child forms are kept in WithEvents fields so their PVFormEvent handlers below can react. Each
''' handler sets its field back to Nothing on FORM_EVENT_CLOSE, and the IsNothing checks in
''' PVButtonClick use that to decide whether a form is already open.
''' </summary>
Public NotInheritable Class frmDokumentMagazynowy
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Shared dictionary picker taken from MdlMain.ObjApp. Its OK event only refreshes the
    ''' contractor lookup query; the contractor itself is set through
    ''' TxtKontrahentNazwa_PVValueChanged.
    ''' </summary>
    Private WithEvents fPozycjeSlownikow As frmPozycjeSlownikow
    Private WithEvents fPozycjaDokumentuMagazynowegoPrzychod As frmPozycjaDokumentuMagazynowegoPrzychod
    Private WithEvents fPozycjaDokumentuMagazynowegoRozchod As frmPozycjaDokumentuMagazynowegoRozchod
    ''' <summary>
    ''' Kept apart from fPozycjaDokumentuMagazynowegoRozchod. This field holds the form for a newly
    ''' picked product, the other holds the form for editing the positions of a product already on
    ''' the document, and their OK handlers call AddTowarRozchod differently.
    ''' </summary>
    Private WithEvents fPozycjaDokumentuMagazynowegoRozchodNew As frmPozycjaDokumentuMagazynowegoRozchod
    Private WithEvents fPozycjaDokumentuMagazynowegoNone As frmPozycjaDokumentuMagazynowegoNone
    Private WithEvents fTowaryList As frmTowaryList
    ''' <summary>
    ''' Not WithEvents: the linked sales document form is opened only from AUTODOKUMENT, which
    ''' recreates it when it has been disposed.
    ''' </summary>
    Private fDokumentSprzedazy As frmDokumentSprzedazy

    ''' <summary>
    ''' Insert anywhere on the form starts adding a position, but only while TBarTowaryNew is
    ''' enabled, so the shortcut follows the same rules PVKlawisze sets for the toolbar.
    ''' </summary>
    Private Sub frmDokumentMagazynowy_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.Insert
                If TBarTowaryNew.Enabled = True Then
                    PVButtonClick("NEWTOWAR")
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub frmDokumentMagazynowy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The context menu's Popup is wired here rather than by Handles. CtxMnu_Popup refreshes
        ' the menu entries from the toolbar state each time the menu opens.
        AddHandler CtxMnuTowary.Popup, AddressOf CtxMnu_Popup
    End Sub

    ''' <summary>
    ''' Loads the document in Item into the controls. Combo lists are filled from database queries
    ''' with the document's current value preselected. The contractor and cost-account lookups get
    ''' their queries and columns only for the document kinds that use them.
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)

        ' Without a document kind nothing below runs: the form keeps its designer state and shows
        ' only the message.
        If IsNothing(lObjDokument.RodzajDokumentu) OrElse lObjDokument.RodzajDokumentu.Id = 0 Then
            MsgBox("Nie wybrano rodzaju dokumentu!")
        Else
            ' The title joins FriendName, the kind's Symbol and the number; e.g. FriendName "Doc",
            ' Symbol "AB" and NrDokumentu "5" give "Doc AB nr 5".
            Me.Text = lObjDokument.FriendName & " " & lObjDokument.RodzajDokumentu.Symbol & " nr " & lObjDokument.NrDokumentu
            Me.ChkZatwierdzony.Checked = lObjDokument.Zatwierdzony = CApp.YesNo.Yes
            If Me.ChkZatwierdzony.Checked = True Then
                ' The approver shown is the user loaded from the document's OwnerId.
                Me.ChkZatwierdzony.Text = "Zatwierdzony przez " & (New CUser(lObjDokument.OwnerId)).Nazwa
            End If

            'jezeli dokument dwumagazynowy
            If lObjDokument.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_MM_PL _
                Or lObjDokument.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.R_MM_MI Then
                ' Only P_MM_PL and R_MM_MI kinds show the second warehouse. For Rozchod the first
                ' combo is labelled "Z magazynu" and the second "Do magazynu"; for Przychod the
                ' two labels swap.
                Me.CboMagazyn2.Visible = True
                Me.LblMagazyn2.Visible = True
                Select Case lObjDokument.RodzajDokumentu.Typ
                    Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                        Me.LblMagazyn.Text = "Z magazynu"
                        Me.LblMagazyn2.Text = "Do magazynu"
                    Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                        Me.LblMagazyn.Text = "Do magazynu"
                        Me.LblMagazyn2.Text = "Z magazynu"
                End Select
            Else
                Me.CboMagazyn2.Visible = False
                Me.LblMagazyn2.Visible = False
                ' With the second combo hidden, the first one is stretched to end where the second
                ' ends. For example, CboMagazyn.Left 100, CboMagazyn2.Left 300 and
                ' CboMagazyn2.Width 150 give a width of 350.
                Me.CboMagazyn.Width = Me.CboMagazyn2.Left + Me.CboMagazyn2.Width - Me.CboMagazyn.Left
                Me.LblMagazyn.Text = "Magazyn"
            End If

            Me.TxtKontrahentNazwa.Tag = ""
            FillTxtKontrahent()

            ' The contractor lookup gets a query and columns only for a new, non-MM document; a
            ' saved document is left without one. This matches PVKlawisze, which enables
            ' BtKontrahent and TxtKontrahentNazwa only while Id is 0.
            If lObjDokument.Id = 0 And _
                lObjDokument.RodzajDokumentu.RodzajDok <> CRodzajDokumentuMagazynowego.eRodzajDok.P_MM_PL And _
                lObjDokument.RodzajDokumentu.RodzajDok <> CRodzajDokumentuMagazynowego.eRodzajDok.R_MM_MI _
                Then
                'jezeli nowy dokument i nie dokument mm- ani mm+ to stworz widok wszystkich kontrahentow
                Select Case lObjDokument.RodzajDokumentu.Rodzaj
                    Case CRodzajDokumentuMagazynowego.eRodzaj.Wewnetrzny
                        ' Internal kinds pick from the PracownicyTechn and Zwykly dictionaries,
                        ' and external kinds (next case) pick from Kontrahenci only. The same two
                        ' queries are rebuilt in fPozycjeSlownikow_PVFormEvent, so a change here
                        ' must be repeated there.
                        Me.TxtKontrahentNazwa.SqlString = "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, " & _
                            "tbPozycjeSlownikow.Ulica + ' ' + tbPozycjeSlownikow.Poczta AS Adres, tbPozycjeSlownikow.Nip " & _
                            "FROM tbPozycjeSlownikow INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id " & _
                            "WHERE tbSlowniki.Typ = " & CSlownik.eTypSlownika.PracownicyTechn & _
                            " OR tbSlowniki.Typ = " & CSlownik.eTypSlownika.Zwykly & _
                            " ORDER BY tbPozycjeSlownikow.Nazwa "
                    Case CRodzajDokumentuMagazynowego.eRodzaj.Zewnetrzny
                        Me.TxtKontrahentNazwa.SqlString = "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, " & _
                            "tbPozycjeSlownikow.Ulica + ' ' + tbPozycjeSlownikow.Poczta AS Adres, tbPozycjeSlownikow.Nip " & _
                            "FROM tbPozycjeSlownikow INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id " & _
                            "WHERE tbSlowniki.Typ = " & CSlownik.eTypSlownika.Kontrahenci & _
                            " ORDER BY tbPozycjeSlownikow.Nazwa "
                End Select
                ' Columns bind to the query's fields by name: Nazwa, Adres (street and post text
                ' joined with a space in the query) and Nip.
                Me.TxtKontrahentNazwa.Columns.Add(New PVTextBoxCombo.CTextBoxComboColumn("Nazwa", "Nazwa", 200, HorizontalAlignment.Left, ""))
                Me.TxtKontrahentNazwa.Columns.Add(New PVTextBoxCombo.CTextBoxComboColumn("Adres", "Adres", 150, HorizontalAlignment.Left, ""))
                Me.TxtKontrahentNazwa.Columns.Add(New PVTextBoxCombo.CTextBoxComboColumn("NIP", "Nip", 100, HorizontalAlignment.Left, ""))
                Me.TxtKontrahentNazwa.ListVHeight = 300
            End If

            ' The cost-account lookup is prepared for internal kinds whose Typ is not None.
            ' Whether it is shown at all is decided later in PVKlawisze, from RodzajDok and edit
            ' rights.
            If lObjDokument.RodzajDokumentu.Rodzaj = CRodzajDokumentuMagazynowego.eRodzaj.Wewnetrzny And _
            Not lObjDokument.RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.None Then
                ' Each account row is labelled with three names joined by commas. They are the
                ' account whose NrKontaValue equals the first five characters of the row's
                ' NrKontaValue, the row's parent found by IdParent, and the row itself. The text
                ' placed between the joins and ORDER BY comes from RodzajDokumentu's default
                ' member, given the column name.
                PVCboKontoKosztow.SqlString = "SELECT tbKonta.NrKonta, tbKontaSynt.Nazwa + ', ' + tbKontaParent.Nazwa + ', ' + tbKonta.Nazwa AS Nazwa " & _
                    "FROM  tbKonta INNER JOIN tbKonta AS tbKontaSynt ON LEFT(tbKonta.NrKontaValue, 5) = tbKontaSynt.NrKontaValue INNER " & _
                    "JOIN tbKonta AS tbKontaParent ON tbKonta.IdParent = tbKontaParent.Id " & _
                    lObjDokument.RodzajDokumentu("tbKonta.NrKonta") & _
                    " ORDER BY tbKonta.NrKontaValue"
                ' PVCboKontoKosztow_PVValueChanged reads the NrKonta field of the chosen row, so
                ' that column name must stay in the query.
                PVCboKontoKosztow.Columns.Add(New PVComboBoxList.CPVComboBoxColumn("Numer konta", "NrKonta", 150, HorizontalAlignment.Left, ""))
                PVCboKontoKosztow.Columns.Add(New PVComboBoxList.CPVComboBoxColumn("Nazwa", "Nazwa", 350, HorizontalAlignment.Left, ""))
                PVCboKontoKosztow.ListVHeight = 300
                FillTxtKontoKosztow()
            End If

            ' The period list holds the document's own period plus every period with Status 0 and
            ' Miesiac above 0. An existing document therefore still shows its period when that
            ' period no longer matches the filter; for example, a period with Id 7 and Status 1
            ' stays listed and selected.
            MdlMain.ObjApp.FillAnyCbo(Me.CboOkres, "SELECT * FROM tbOkresy WHERE Id = " & lObjDokument.Okres.Id & " OR (Status = 0 AND Miesiac > 0) ORDER BY Rok, Miesiac", New CListItem(lObjDokument.Okres.Id), Nothing)
            Me.DtDataDokumentu.Value = lObjDokument.DataDokumentu
            Me.TxtTresc.Text = lObjDokument.Tresc

            Me.TxtNrDokumentuDostawy.Text = lObjDokument.NrDowoduDostawy
            ' .Date drops the time part before the delivery date is shown.
            Me.DtDataDokumentuDostawy.Value = lObjDokument.DataDowoduDostawy.Date

            If Not IsNothing(lObjDokument.Magazyn) Then
                ' The first warehouse can only be a warehouse of type Lokalny.
                MdlMain.ObjApp.FillAnyCbo(Me.CboMagazyn, "SELECT * FROM tbMagazyny WHERE IdTypu = " & CMagazyn.eTyp.Lokalny & _
                                                         " ORDER BY Sort, Nazwa", New CListItem(lObjDokument.Magazyn.Id), Nothing)
            Else
                ' With no Magazyn yet, the list is filled with nothing preselected, so
                ' PVValidateForm reports a missing warehouse until the user picks one.
                MdlMain.ObjApp.FillAnyCbo(Me.CboMagazyn, "SELECT * FROM tbMagazyny WHERE IdTypu = " & CMagazyn.eTyp.Lokalny & _
                                                         " ORDER BY Sort, Nazwa", Nothing, Nothing)
            End If
            ' When a first warehouse is set, the second list leaves it out; with Magazyn Id 3 the
            ' query filters on Id <> 3. Otherwise all warehouses of any IdTypu are offered.
            If Not IsNothing(lObjDokument.Magazyn) Then
                If Not IsNothing(lObjDokument.Magazyn2) Then
                    MdlMain.ObjApp.FillAnyCbo(Me.CboMagazyn2, "SELECT * FROM tbMagazyny WHERE Id <> " & lObjDokument.Magazyn.Id & " ORDER BY Sort, Nazwa", New CListItem(lObjDokument.Magazyn2.Id), Nothing)
                Else
                    MdlMain.ObjApp.FillAnyCbo(Me.CboMagazyn2, "SELECT * FROM tbMagazyny WHERE Id <> " & lObjDokument.Magazyn.Id & " ORDER BY Sort, Nazwa", Nothing, Nothing)
                End If
            Else
                If Not IsNothing(lObjDokument.Magazyn2) Then
                    MdlMain.ObjApp.FillAnyCbo(Me.CboMagazyn2, "SELECT * FROM tbMagazyny ORDER BY Sort, Nazwa", New CListItem(lObjDokument.Magazyn2.Id), Nothing)
                Else
                    MdlMain.ObjApp.FillAnyCbo(Me.CboMagazyn2, "SELECT * FROM tbMagazyny ORDER BY Sort, Nazwa", Nothing, Nothing)
                End If
            End If
            ' The net total set here is rewritten by FillListV below, together with the VAT and
            ' gross totals.
            Me.TxtWrDokumentuNetto.Text = Format(lObjDokument.WrNetto, "### ### ##0.00")

            ' A document already linked to a sales document gets no auto-document menu. The button
            ' shows that sales document's number instead, and AUTODOKUMENT opens it.
            If IsNothing(lObjDokument.DokumentSprzedazy) Then
                FillCtxMnuAutoDokument()
            Else
                BtAutoDokument.Text = lObjDokument.DokumentSprzedazy.NrDokumentu
            End If

            ' FillListV(0) lists the positions, selects the one with Index 0 if there is one, and
            ' ends in PVKlawisze, so control states are set after all the fields above are filled.
            FillListV(0)

            ' The DEFAULT tag goes on the position list for saved documents and on the first
            ' warehouse combo for new ones.
            If lObjDokument.Id > 0 Then
                Me.ListVPozycje.Tag = "DEFAULT"
            Else
                Me.CboMagazyn.Tag = "DEFAULT"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the BtAutoDokument drop-down from the document kinds held by MdlMain.ObjApp. Each
    ''' entry is a ToolStripButton named MAG_ or SPR_ followed by a kind Id and wired to
    ''' ToolStrip_Click, so its name is the tag PVButtonClick later parses. Any Przychod kind, and a
    ''' Rozchod kind that is neither MM nor Zewnetrzny, leaves the menu empty.
    ''' </summary>
    Private Sub FillCtxMnuAutoDokument()
        Dim lObjRodzajDokumentu As CRodzajDokumentuMagazynowego = Nothing
        Dim lObjRodzajDokumentuSprzedazy As CRodzajDokumentuSprzedazy = Nothing
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)

        ' Cleared first so repeated calls do not add the same entries twice.
        CtxMnuBtAutoDokument.Items.Clear()
        If lObjDokument.RodzajDokumentu.DokumentMM = CApp.YesNo.Yes And _
            lObjDokument.RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Rozchod Then
            'jeżeli wybrany dokument jest rozchodem i ma być dokumentem mm
            BtAutoDokument.Text = "Auto MM+"
            ' An MM Rozchod offers only MM Przychod kinds. For example, a kind with Id 4 becomes
            ' an entry named MAG_4, labelled with its trimmed Symbol and its Nazwa.
            For Each lObjRodzajDokumentu In MdlMain.ObjApp.RodzajeDokumentowMagazynowych
                'do listy beda rozwijane mozliwosci przychodow mm
                If lObjRodzajDokumentu.DokumentMM = CApp.YesNo.Yes And _
                    lObjRodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Przychod Then
                    CtxMnuBtAutoDokument.Items.Add(New ToolStripButton(Trim(lObjRodzajDokumentu.Symbol) & " " & lObjRodzajDokumentu.Nazwa, _
                                                                       Nothing, _
                                                                       AddressOf ToolStrip_Click, _
                                                                       "MAG_" & lObjRodzajDokumentu.Id))
                End If
            Next
        Else
            Select Case lObjDokument.RodzajDokumentu.Typ
                Case CRodzajDokumentuMagazynowego.eTyp.None
                    BtAutoDokument.Text = "Auto dokument"
                    'do listy beda rozwijane mozliwosci przychodow nie mm
                    For Each lObjRodzajDokumentu In MdlMain.ObjApp.RodzajeDokumentowMagazynowych
                        If lObjRodzajDokumentu.DokumentMM = CApp.YesNo.No And _
                            lObjRodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Przychod Then
                            CtxMnuBtAutoDokument.Items.Add(New ToolStripButton(Trim(lObjRodzajDokumentu.Symbol) & " " & lObjRodzajDokumentu.Nazwa, _
                                                                               Nothing, _
                                                                               AddressOf ToolStrip_Click, _
                                                                               "MAG_" & lObjRodzajDokumentu.Id))
                        End If
                    Next
                    ' For Typ None, the non-MM Przychod kinds come first, then a "-" entry, then
                    ' the non-MM Rozchod kinds.
                    CtxMnuBtAutoDokument.Items.Add("-")
                    For Each lObjRodzajDokumentu In MdlMain.ObjApp.RodzajeDokumentowMagazynowych
                        If lObjRodzajDokumentu.DokumentMM = CApp.YesNo.No And _
                            lObjRodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Rozchod Then
                            CtxMnuBtAutoDokument.Items.Add(New ToolStripButton(Trim(lObjRodzajDokumentu.Symbol) & " " & lObjRodzajDokumentu.Nazwa, _
                                                                               Nothing, _
                                                                               AddressOf ToolStrip_Click, _
                                                                               "MAG_" & lObjRodzajDokumentu.Id))
                        End If
                    Next
                ' An external Rozchod offers sales document kinds instead, tagged SPR_, listing
                ' every kind except FakturaVatKorekta.
                Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                    If lObjDokument.RodzajDokumentu.Rodzaj = CRodzajDokumentuMagazynowego.eRodzaj.Zewnetrzny Then
                        BtAutoDokument.Text = "Auto dok. sprzedaży"
                        'to rozwijaj mozliwosci dok. sprzedazy
                        For Each lObjRodzajDokumentuSprzedazy In MdlMain.ObjApp.RodzajeDokumentowSprzedazy
                            'brak korekt, gdyz sa jeszcze nie skonczone
                            If lObjRodzajDokumentuSprzedazy.Typ <> CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta Then
                                CtxMnuBtAutoDokument.Items.Add(New ToolStripButton(Trim(lObjRodzajDokumentuSprzedazy.Symbol) & " " & lObjRodzajDokumentuSprzedazy.Nazwa, _
                                                                                   Nothing, _
                                                                                   AddressOf ToolStrip_Click, _
                                                                                   "SPR_" & lObjRodzajDokumentuSprzedazy.Id))
                            End If

                        Next
                    End If
            End Select
        End If


    End Sub
    ''' <summary>
    ''' Shows the document's contractor name, address, NIP and phone/fax, or blanks all four when
    ''' there is none. It then refreshes control states, since validation and the item toolbar
    ''' depend on the contractor.
    ''' </summary>
    Private Sub FillTxtKontrahent()
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        '--- kontrahent 
        If Not IsNothing(lObjDokument.Kontrahent) Then
            Me.TxtKontrahentNazwa.Text = lObjDokument.Kontrahent.Nazwa
            Me.TxtKontrahentAdres.Text = lObjDokument.Kontrahent.Ulica & ", " & lObjDokument.Kontrahent.Poczta
            Me.TxtKontrahentNip.Text = lObjDokument.Kontrahent.Nip
            ' Both prefixes are always written, so a contractor with empty Telefon and Fax still
            ' shows "Tel. , fax: ".
            Me.TxtKontrahentTelefon.Text = "Tel. " & lObjDokument.Kontrahent.Telefon & ", fax: " & lObjDokument.Kontrahent.Fax

        Else
            Me.TxtKontrahentNazwa.Text = ""
            Me.TxtKontrahentAdres.Text = ""
            Me.TxtKontrahentNip.Text = ""
            Me.TxtKontrahentTelefon.Text = ""

        End If
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Shows the counter-account stored in NrKontaPrzeciw. A non-blank number is loaded as a CKonto
    ''' to get its number and full name; a blank or spaces-only value clears both fields.
    ''' </summary>
    Private Sub FillTxtKontoKosztow()
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        Dim lObjKonto As CKonto = Nothing

        If Trim(lObjDokument.NrKontaPrzeciw) <> "" Then
            lObjKonto = New CKonto(lObjDokument.NrKontaPrzeciw, "")
            Me.PVCboKontoKosztow.Text = lObjKonto.NrKonta
            Me.TxtNazwaKontaPrzeciw.Text = lObjKonto.NazwaPelna
        Else
            Me.PVCboKontoKosztow.Text = ""
            Me.TxtNazwaKontaPrzeciw.Text = ""
        End If
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Copies the editable controls back into the document. It reads the period and warehouse
    ''' selections directly; PVValidateForm requires those selections, and PVKlawisze makes validity
    ''' a condition of BtOk and BtSave.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)

        ' IIf returns Object, hence the CType back to CApp.YesNo.
        lObjDokument.Zatwierdzony = CType(IIf(Me.ChkZatwierdzony.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)

        lObjDokument.Okres = New COkres(CType(Me.CboOkres.SelectedItem, CListItem).Id)
        lObjDokument.DataDokumentu = Me.DtDataDokumentu.Value
        ' DataZdarzenia has no control of its own; it always takes the document date.
        lObjDokument.DataZdarzenia = Me.DtDataDokumentu.Value
        lObjDokument.NrDowoduDostawy = Me.TxtNrDokumentuDostawy.Text
        lObjDokument.DataDowoduDostawy = Me.DtDataDokumentuDostawy.Value

        lObjDokument.Tresc = Me.TxtTresc.Text

        ' Magazyn2 is written only for MM kinds; for other kinds the document keeps whatever
        ' Magazyn2 it already had.
        lObjDokument.Magazyn = New CMagazyn(CType(CboMagazyn.SelectedItem, CListItem).Id)
        If lObjDokument.RodzajDokumentu.DokumentMM = CApp.YesNo.Yes Then
            lObjDokument.Magazyn2 = New CMagazyn(CType(CboMagazyn2.SelectedItem, CListItem).Id)
        End If
    End Sub

    ''' <summary>
    ''' Recomputes enabled and visible states for the controls from the document and the current
    ''' user's role, and is called after almost every change in this form. lBAllowEdit is the main
    ''' rule: a document that is approved, or already linked to a sales document, is read-only here.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)

        MyBase.PVKlawisze()

        Dim lBIsValid As Boolean
        Dim lBAllowEdit As Boolean = lObjDokument.Zatwierdzony <> CApp.YesNo.Yes And IsNothing(lObjDokument.DokumentSprzedazy)

        ' Approval can only be switched on, for a saved document not yet approved, by a user
        ' holding the SprzedazMagazynZatwierdzanieDokumentowMagazynowych role. Once the document
        ' is approved the box is disabled, so it cannot be unticked here.
        Me.ChkZatwierdzony.Enabled = lObjDokument.Id <> 0 _
        And _
        lObjDokument.Zatwierdzony <> CApp.YesNo.Yes _
        And _
        MdlMain.ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SprzedazMagazynZatwierdzanieDokumentowMagazynowych, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)

        ' The contractor can be chosen only on a new document whose kind requires one.
        Me.BtKontrahent.Enabled = lObjDokument.Id = 0 And lObjDokument.RodzajDokumentu.Kontrahent = CApp.YesNo.Yes
        Me.TxtKontrahentNazwa.Enabled = Me.BtKontrahent.Enabled
        Me.TxtKontrahentAdres.Enabled = False
        Me.TxtKontrahentNip.Enabled = False
        Me.TxtKontrahentTelefon.Enabled = False
        'jezeli jest kontrahent i ma adres email to wlaczony, jezeli nie to wyłączony
        If Not IsNothing(lObjDokument.Kontrahent) Then
            Me.BtEmail.Enabled = Trim(lObjDokument.Kontrahent.Email) <> ""
        Else
            Me.BtEmail.Enabled = False
        End If
        ' Period and document date are never editable here. They are displayed only, and
        ' PVValidateForm checks them against each other.
        Me.CboOkres.Enabled = False
        Me.DtDataDokumentu.Enabled = False

        ' The cost-account controls appear only on editable R_RW or P_ZW_RW documents.
        Me.PVCboKontoKosztow.Visible = lBAllowEdit And (lObjDokument.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.R_RW _
            Or lObjDokument.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_ZW_RW)
        Me.LblKontoKosztow.Visible = lBAllowEdit And (lObjDokument.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.R_RW _
            Or lObjDokument.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_ZW_RW)
        Me.TxtNazwaKontaPrzeciw.Visible = lBAllowEdit And (lObjDokument.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.R_RW _
            Or lObjDokument.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_ZW_RW)
        Me.TxtTresc.Enabled = lBAllowEdit And lObjDokument.Zatwierdzony = CApp.YesNo.No
        Me.DtDataDokumentuDostawy.Enabled = lBAllowEdit And lObjDokument.Zatwierdzony = CApp.YesNo.No
        Me.TxtNrDokumentuDostawy.Enabled = lBAllowEdit And lObjDokument.Zatwierdzony = CApp.YesNo.No

        ' The delivery document number and date, and their labels, are shown only for Przychod
        ' kinds.
        Me.DtDataDokumentuDostawy.Visible = lObjDokument.RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Przychod
        Me.TxtNrDokumentuDostawy.Visible = lObjDokument.RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Przychod
        Me.LblDataDokumentuDostawy.Visible = Me.DtDataDokumentuDostawy.Visible
        Me.LblNrDokumentuDostawy.Visible = Me.TxtNrDokumentuDostawy.Visible


        Me.TxtWrDokumentuNetto.Enabled = False

        ' The first warehouse is locked once the document is saved or has any position; a new
        ' document with one position already added can no longer change it.
        Me.CboMagazyn.Enabled = lObjDokument.Id = 0 And lBAllowEdit And lObjDokument.Pozycje.Count = 0
        Me.CboMagazyn2.Enabled = lBAllowEdit And lObjDokument.RodzajDokumentu.DokumentMM = CApp.YesNo.Yes _
            And lObjDokument.Zatwierdzony = CApp.YesNo.No

        ' MM documents need only the first warehouse before positions can be managed; other kinds
        ' also need a contractor.
        If lObjDokument.RodzajDokumentu.DokumentMM = CApp.YesNo.Yes Then
            Me.TBarTowary.Enabled = lBAllowEdit _
                            And Not IsNothing(Me.CboMagazyn.SelectedItem) _
                            And lObjDokument.Zatwierdzony = CApp.YesNo.No
        Else
            Me.TBarTowary.Enabled = lBAllowEdit _
                            And Not IsNothing(lObjDokument.Kontrahent) _
                            And Not IsNothing(Me.CboMagazyn.SelectedItem) _
                            And lObjDokument.Zatwierdzony = CApp.YesNo.No
        End If
        ' Open and Delete need exactly one selected row, because PVButtonClick reads
        ' SelectedItems(0) and uses its row index as the Pozycje index.
        Me.TBarTowaryDelete.Enabled = lBAllowEdit And Me.ListVPozycje.SelectedItems.Count = 1 And lObjDokument.Zatwierdzony = CApp.YesNo.No
        Me.TBarTowaryNew.Enabled = lBAllowEdit And lObjDokument.Zatwierdzony = CApp.YesNo.No
        Me.TBarTowaryOpen.Enabled = lBAllowEdit And Me.ListVPozycje.SelectedItems.Count = 1 And lObjDokument.Zatwierdzony = CApp.YesNo.No

        ' The PVValidateForm result gates printing, auto documents, OK and Save. Printing and auto
        ' documents also need at least one position but do not need edit rights, so an approved
        ' document can still be printed.
        lBIsValid = PVValidateForm.BResult
        Me.BtPrint.Enabled = lBIsValid And lObjDokument.Pozycje.Count > 0
        Me.BtAutoDokument.Enabled = lBIsValid And lObjDokument.Pozycje.Count > 0
        Me.BtOk.Enabled = lBIsValid And lBAllowEdit
        Me.BtSave.Enabled = lBIsValid And lBAllowEdit

    End Sub
    ''' <summary>
    ''' Returns the first failed check as a CRet carrying its message, in this order: kind,
    ''' contractor when the kind needs one, period, first warehouse, second warehouse for MM kinds,
    ''' then the date within the period.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBRet As Boolean = True
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)

        If IsNothing(lObjDokument.RodzajDokumentu) Then
            Return New CRet(False, "Nie wybrano rodzaju dokumentu!")
        End If
        If lObjDokument.RodzajDokumentu.Kontrahent = CApp.YesNo.Yes Then
            If IsNothing(lObjDokument.Kontrahent) OrElse lObjDokument.Kontrahent.Id = 0 Then
                Return New CRet(False, "Nie wybrano kontrahenta!")
            End If
        End If
        If IsNothing(Me.CboOkres.SelectedItem) Then
            Return New CRet(False, "Nie wybrano okresu księgowego!")
        End If
        If IsNothing(Me.CboMagazyn.SelectedItem) Then
            Return New CRet(False, "Nie wybrano magazynu!")
        End If
        ' For MM kinds the second warehouse is required, with a message wording chosen by Typ, and
        ' it must differ from the first; the two are compared by CListItem Id.
        If lObjDokument.RodzajDokumentu.DokumentMM = CApp.YesNo.Yes Then
            If IsNothing(Me.CboMagazyn2.SelectedItem) Then
                Select Case lObjDokument.RodzajDokumentu.Typ
                    Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                        Return New CRet(False, "Nie wybrano magazynu docelowego!")
                    Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                        Return New CRet(False, "Nie wybrano magazynu źródłowego!")
                End Select
            Else
                If (CType(Me.CboMagazyn.SelectedItem, CListItem).Id = CType(Me.CboMagazyn2.SelectedItem, CListItem).Id) Then
                    Return New CRet(False, "Magazyn źródłowy i docelowy nie mogą być takie same!")
                End If
            End If
        End If
        If Not IsNothing(Me.CboOkres.SelectedItem) Then
            Dim lObjOkres As COkres = New COkres(CType(Me.CboOkres.SelectedItem, CListItem).Id)
            ' The date must lie between the selected period's MinDate and MaxDate; both ends are
            ' allowed by the < and > tests, so a date equal to MaxDate passes and a later one
            ' fails.
            If Me.DtDataDokumentu.Value < lObjOkres.MinDate Or Me.DtDataDokumentu.Value > lObjOkres.MaxDate Then
                Return New CRet(False, "Data dokumentu nie jest zgodna z okresem księgowym!")
            End If
        End If
        Return New CRet(lBRet)
    End Function
    ''' <summary>
    ''' Rebuilds the position list from lObjDokument.Pozycje in collection order, so row i is the
    ''' i-th position, which PVButtonClick relies on when it passes a row index to Pozycje. It then
    ''' refreshes totals and control states. IndexPozycji selects the position with that Index,
    ''' lObjTowar selects every position of that product, and with neither nothing is selected.
    ''' </summary>
    Private Sub FillListV(Optional ByVal IndexPozycji As Integer = -1, Optional ByVal lObjTowar As CTowar = Nothing)
        Dim lObjPozycja As CPozycjaDokumentuMagazynowego

        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)

        ' SuspendLayout and ResumeLayout defer layout until all rows are added.
        Me.ListVPozycje.SuspendLayout()
        Me.ListVPozycje.Items.Clear()
        Dim lObjLItem As ListViewItem
        For Each lObjPozycja In lObjDokument.Pozycje
            ' The first column shows Index plus one, so Index 0 shows as 1.
            lObjLItem = Me.ListVPozycje.Items.Add(CStr(lObjPozycja.Index + 1))
            lObjLItem.SubItems.Add(lObjPozycja.Towar.Nazwa)
            ' Quantity uses the product's own FormatStringIlosc; the money columns use two
            ' decimals.
            lObjLItem.SubItems.Add(Format(lObjPozycja.Ilosc, lObjPozycja.Towar.FormatStringIlosc))
            lObjLItem.SubItems.Add(lObjPozycja.Jm.Nazwa)
            lObjLItem.SubItems.Add(Format(lObjPozycja.CenaNetto, "### ### ##0.00"))
            lObjLItem.SubItems.Add(lObjPozycja.StawkaVat.Nazwa)
            lObjLItem.SubItems.Add(Format(lObjPozycja.WrNetto, "### ### ##0.00"))
            lObjLItem.SubItems.Add(Format(lObjPozycja.WrVat, "### ### ##0.00"))
            lObjLItem.SubItems.Add(Format(lObjPozycja.WrBrutto, "### ### ##0.00"))
            lObjLItem.ImageIndex = 0

            ' And binds tighter than Or, so this reads (IndexPozycji > -1 And Index =
            ' IndexPozycji) Or product match. The default -1 turns off selection by index. Several
            ' rows can end up selected when one product has several positions.
            If IndexPozycji > -1 And lObjPozycja.Index = IndexPozycji Or (Not IsNothing(lObjTowar) AndAlso lObjTowar.Id = lObjPozycja.Towar.Id) Then
                lObjLItem.Selected = True
                lObjLItem.Focused = True
                lObjLItem.EnsureVisible()
            End If

            ' Focus is given inside the loop, so an empty document leaves focus where it was.
            Me.ListVPozycje.Focus()

        Next
        Me.ListVPozycje.ResumeLayout()
        ' The total quantity gets four decimals and the money totals get two.
        Me.TxtRazemIlosc.Text = Format(lObjDokument.RazemIlosc, "### ##0.0000")
        Me.TxtWrDokumentuNetto.Text = Format(lObjDokument.WrNetto, "### ### ##0.00")
        Me.TxtWrDokumentuVat.Text = Format(lObjDokument.WrVat, "### ### ##0.00")
        Me.TxtWrDokumentuBrutto.Text = Format(lObjDokument.WrBrutto, "### ### ##0.00")
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Runs PVKlawisze first so that the menu's New, Open and Delete entries mirror freshly
    ''' computed toolbar states.
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        PVKlawisze()
        CtxMnuTowaryNew.Enabled = TBarTowaryNew.Enabled
        CtxMnuTowaryOpen.Enabled = TBarTowaryOpen.Enabled
        CtxMnuTowaryDelete.Enabled = TBarTowaryDelete.Enabled
    End Sub

    ''' <summary>
    ''' Single dispatcher for all actions, keyed by tag. It handles the toolbar and keyboard tags
    ''' and the auto-document menu names MAG_n and SPR_n. Any other tag, including SAVE, goes to the
    ''' base class.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Dim lRet As New CRet
        Dim lObjDokument As CDokumentMagazynowy = CType(Me.Item, CDokumentMagazynowy)
        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing
        Dim lObjReport As CBaseReport = Nothing
        Dim lObjFiltrDokumentyMagazynowe As CFiltrDokumentyMagazynowe = Nothing
        Dim lObjTowar As CTowar = Nothing
        Dim lBFlag As Boolean = False
        Dim lObjDokumentSprzedazy As CDokumentSprzedazy = Nothing
        Dim lObjRodzajDokumentuSprzedazy As CRodzajDokumentuSprzedazy = Nothing
        Dim lObjRodzajDokumentuMagazynowego As CRodzajDokumentuMagazynowego = Nothing
        Dim lwFrmDokumentSprzedazy As frmDokumentSprzedazy = Nothing
        Dim lCollItemsDelete As Collection = Nothing
        Dim lCollItemsNoDelete As Collection = Nothing
        Dim lDecIlosc As Decimal
        Dim lObjPozycjaRozchod As CPozycjaDokumentuMagazynowegoRozchod = Nothing

        Select Case lStrTag
            Case "BTKONTRAHENT"
                ' The shared picker is opened only when none is held; its CLOSE event clears the
                ' field so that the next click opens it again.
                If IsNothing(fPozycjeSlownikow) Then
                    fPozycjeSlownikow = MdlMain.ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.PracownicyTechn, CSlownik.eTypSlownika.Any)
                    fPozycjeSlownikow.Show()
                    fPozycjeSlownikow.PVSetFocus()
                End If
            Case "NEWTOWAR"
                ' Positions can be added only to a document that passes validation; otherwise the
                ' first failure is shown.
                lRet = PVValidateForm()
                If lRet.BResult Then
                    '--- to dla fTowaryList
                    If IsNothing(fTowaryList) Then
                        fTowaryList = MdlMain.ObjApp.fTowaryList
                        fTowaryList.Show()
                        fTowaryList.SetFocus()
                    Else
                        ' An already open product list is closed, with any exception ignored, and
                        ' a fresh one is taken from MdlMain.ObjApp and shown.
                        Try
                            fTowaryList.Close()
                        Catch lObjException As Exception
                        End Try
                        fTowaryList = MdlMain.ObjApp.fTowaryList
                        fTowaryList.Show()
                        fTowaryList.SetFocus()
                    End If
                Else
                    lRet.MessageBox("Dodawanie pozycji", MsgBoxStyle.Information)
                End If
            Case "OPENTOWAR"
                ' The edit form depends on Typ and opens only if its field is empty, so a second
                ' F2 while one is open does nothing.
                Select Case lObjDokument.RodzajDokumentu.Typ
                    Case CRodzajDokumentuMagazynowego.eTyp.None
                        If IsNothing(fPozycjaDokumentuMagazynowegoNone) Then
                            fPozycjaDokumentuMagazynowegoNone = New frmPozycjaDokumentuMagazynowegoNone
                            fPozycjaDokumentuMagazynowegoNone.Item = lObjDokument.Pozycje.Item(Me.ListVPozycje.SelectedItems(0).Index)
                            fPozycjaDokumentuMagazynowegoNone.Show()
                            fPozycjaDokumentuMagazynowegoNone.PVSetFocus("DEFAULT")
                        End If
                    Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                        If IsNothing(fPozycjaDokumentuMagazynowegoPrzychod) Then
                            fPozycjaDokumentuMagazynowegoPrzychod = New frmPozycjaDokumentuMagazynowegoPrzychod
                            fPozycjaDokumentuMagazynowegoPrzychod.Item = lObjDokument.Pozycje.Item(Me.ListVPozycje.SelectedItems(0).Index)
                            fPozycjaDokumentuMagazynowegoPrzychod.Show()
                            fPozycjaDokumentuMagazynowegoPrzychod.PVSetFocus("DEFAULT")
                        End If
                    Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                        If IsNothing(fPozycjaDokumentuMagazynowegoRozchod) Then
                            ' Rozchod positions are edited per product, not per row. The form gets
                            ' the document's total quantity of the selected row's product from
                            ' GetIloscTowaru, and its OK handler passes the edited total to
                            ' AddTowarRozchod.
                            lDecIlosc = lObjDokument.GetIloscTowaru(lObjDokument.Pozycje(Me.ListVPozycje.SelectedItems(0).Index).Towar)
                            lObjPozycjaRozchod = New CPozycjaDokumentuMagazynowegoRozchod(lObjDokument, _
                                                                                            lObjDokument.Pozycje(Me.ListVPozycje.SelectedItems(0).Index).Towar, _
                                                                                            lDecIlosc)
                            fPozycjaDokumentuMagazynowegoRozchod = New frmPozycjaDokumentuMagazynowegoRozchod
                            fPozycjaDokumentuMagazynowegoRozchod.Item = lObjPozycjaRozchod
                            fPozycjaDokumentuMagazynowegoRozchod.Show()
                            fPozycjaDokumentuMagazynowegoRozchod.PVSetFocus("DEFAULT")
                        End If
                End Select
            Case "DELETETOWAR"
                ' The product is reloaded by Id for its name in the prompt and for matching.
                ' lObjPozycja is then reused as the loop variable below.
                lObjTowar = New CTowar(lObjDokument.Pozycje.Item(Me.ListVPozycje.SelectedItems(0).Index).Towar.Id)
                lObjPozycja = lObjDokument.Pozycje.Item(Me.ListVPozycje.SelectedItems(0).Index)
                If MsgBox("Usunąć pozycję " & lObjTowar.Nazwa & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                    lRet = New CRet
                    ' Each pass collects the deletable positions of this product, removes only the
                    ' first, then scans the changed collection again. With three positions of the
                    ' product and two allowed: pass 1 removes one, pass 2 removes the other, and
                    ' pass 3 finds none deletable and one refused, which ends the loop and shows
                    ' the warning.
                    Do
                        lCollItemsDelete = New Collection
                        lCollItemsNoDelete = New Collection
                        For Each lObjPozycja In lObjDokument.Pozycje
                            If lObjPozycja.Towar.Id = lObjTowar.Id Then
                                lRet = lObjDokument.Pozycje.Item(lObjPozycja.Index).AllowDelete(CPozycjaDokumentuMagazynowego.eKtoPyta.DokumentMagazynowy)
                                If lRet.BResult Then
                                    lCollItemsDelete.Add(lObjPozycja)
                                Else
                                    lCollItemsNoDelete.Add(lObjPozycja)
                                End If
                            End If
                        Next
                        ' A VB Collection is 1-based, so entry 1 is the first deletable position
                        ' found.
                        If lCollItemsDelete.Count > 0 Then lObjDokument.Pozycje.Remove(CType(lCollItemsDelete(1), CBaseDbObject))
                    Loop While lCollItemsDelete.Count > 0
                    ' lCollItemsNoDelete holds the refusals from the last pass only, which are the
                    ' positions still left on the document.
                    If lCollItemsNoDelete.Count > 0 Then MsgBox("Nie wszystkie pozycje towaru " & lObjTowar.Nazwa & " można usunąć!", MsgBoxStyle.Exclamation, "Usuwanie")
                    FillListV(0)
                End If

            Case "AUTODOKUMENT"
                If (IsNothing(lObjDokument.DokumentSprzedazy)) Then
                    ' With no linked sales document, the button's auto-document menu is shown at
                    ' the mouse pointer. Once a document is linked, it is opened instead, reusing
                    ' the form unless it was disposed.
                    Me.BtAutoDokument.ContextMenuStrip.Show()
                    Me.BtAutoDokument.ContextMenuStrip.Left = Control.MousePosition.X
                    Me.BtAutoDokument.ContextMenuStrip.Top = Control.MousePosition.Y
                Else
                    If IsNothing(fDokumentSprzedazy) OrElse fDokumentSprzedazy.IsDisposed Then fDokumentSprzedazy = New frmDokumentSprzedazy()
                    fDokumentSprzedazy.Item = lObjDokument.DokumentSprzedazy
                    fDokumentSprzedazy.Show()
                    fDokumentSprzedazy.PVSetFocus("")
                End If
            Case "PRINT"
                ' Printing saves first through the SAVE tag, which falls to Case Else and then to
                ' MyBase.PVButtonClick. A failed save shows its message and returns without
                ' printing.
                lRet = PVButtonClick("SAVE")
                If lRet.BResult Then


                    ' The report class follows Typ and DokumentMM; for example, Typ Rozchod with
                    ' DokumentMM Yes gives CReportDokMagRozchMM. Typ None ignores DokumentMM.
                    Select Case lObjDokument.RodzajDokumentu.Typ
                        Case CRodzajDokumentuMagazynowego.eTyp.None
                            lObjReport = New CReportDokMagNone(lObjDokument)
                        Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                            Select Case lObjDokument.RodzajDokumentu.DokumentMM
                                Case CApp.YesNo.Yes
                                    lObjReport = New CReportDokMagPrzychMM(lObjDokument)
                                Case CApp.YesNo.No
                                    lObjReport = New CReportDokMagPrzych(lObjDokument)
                            End Select
                        Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                            Select Case lObjDokument.RodzajDokumentu.DokumentMM
                                Case CApp.YesNo.Yes
                                    lObjReport = New CReportDokMagRozchMM(lObjDokument)
                                Case CApp.YesNo.No
                                    lObjReport = New CReportDokMagRozch(lObjDokument)
                            End Select
                    End Select

                    ' The report form is shown before SetReport hands it the report.
                    Dim lwFrmReport As frmBaseReport = New frmBaseReport
                    lwFrmReport.Show()
                    lwFrmReport.SetReport(lObjReport)
                Else
                    lRet.MessageBox("Zapis dokumentu", MsgBoxStyle.Information)
                    Return lRet

                End If
                ' Control states are refreshed after the save and print.
                PVKlawisze()
            Case Else
                ' Menu entry names from FillCtxMnuAutoDokument arrive here. The first three
                ' characters pick the kind, and Mid from position 5 skips the underscore; for
                ' example, SPR_12 gives SPR and 12. A non-numeric suffix does nothing, and any
                ' other tag goes to the base class.
                If Strings.Left(lStrTag, 3) = "MAG" Or Strings.Left(lStrTag, 3) = "SPR" Then
                    If IsNumeric(Mid(lStrTag, 5)) Then
                        Select Case Strings.Left(lStrTag, 3)
                            Case "MAG"
                                lObjRodzajDokumentuMagazynowego = New CRodzajDokumentuMagazynowego(CInt(Mid(lStrTag, 5)))
                                If MsgBox("Wystawić dokument " & lObjRodzajDokumentuMagazynowego.Nazwa & " na podstawie tego dokumentu " & lObjDokument.RodzajDokumentu.Symbol & " ?", MsgBoxStyle.YesNo, "Wystawianie automatycznego dokumentu magazynowego") = MsgBoxResult.Yes Then

                                End If
                            Case "SPR"
                                lObjRodzajDokumentuSprzedazy = New CRodzajDokumentuSprzedazy(CInt(Mid(lStrTag, 5)))
                                If MsgBox("Wystawić dokument " & lObjRodzajDokumentuSprzedazy.Nazwa & " na podstawie tego dokumentu " & lObjDokument.RodzajDokumentu.Symbol & " ?", MsgBoxStyle.YesNo, "Wystawianie automatycznego dokumentu sprzedaży") = MsgBoxResult.Yes Then
                                    ' The sales form is opened with the new document, and this
                                    ' form closes, only when CreateDokumentSprzedazy succeeded in
                                    ' lRet. Otherwise its message is shown.
                                    lObjDokumentSprzedazy = New CDokumentSprzedazy(MdlMain.ObjApp.Db)
                                    lRet = lObjDokument.CreateDokumentSprzedazy(lObjDokumentSprzedazy, lObjRodzajDokumentuSprzedazy)
                                    If Not lRet.BResult Then
                                        lRet.MessageBox("Wystawianie automatycznego dokumentu sprzedaży", MsgBoxStyle.Information)
                                        Return lRet
                                    End If
                                    lwFrmDokumentSprzedazy = New frmDokumentSprzedazy
                                    lwFrmDokumentSprzedazy.Item = lObjDokumentSprzedazy
                                    lwFrmDokumentSprzedazy.Show()
                                    lwFrmDokumentSprzedazy.PVSetFocus("")
                                    Me.Close()
                                End If
                        End Select
                    End If
                Else
                    Return MyBase.PVButtonClick(lStrTag)
                End If
        End Select

        Return lRet

    End Function

    ''' <summary>
    ''' Menu entries carry their tag in Name, so a click is forwarded to PVButtonClick unchanged and
    ''' its CRet is dropped.
    ''' </summary>
    Private Sub ToolStrip_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PVButtonClick(CType(sender, ToolStripItem).Name)
    End Sub

    ''' <summary>
    ''' Reacts to the product list. CLOSE forgets the list. OK turns the picked product into a new
    ''' position, not yet on the document, and opens the position form matching Typ; the position
    ''' joins the document only from that form's OK event.
    ''' </summary>
    Private Sub fTowaryList_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fTowaryList.PVFormEvent
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        Dim lObjTowar As CTowar
        Dim lObjPozycjaDokumentuMagazynowego As CPozycjaDokumentuMagazynowego = Nothing
        Dim lObjPozycjaDokumentuMagazynowegoRozchod As CPozycjaDokumentuMagazynowegoRozchod = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fTowaryList = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjTowar = CType(e.Item, CTowar)
                ' Products with ObslugaMagazynu set to No are refused for every kind except Typ
                ' None.
                If lObjTowar.ObslugaMagazynu = CApp.YesNo.No And lObjDokument.RodzajDokumentu.Typ <> CRodzajDokumentuMagazynowego.eTyp.None Then
                    MsgBox("Na dokumentach magazynowych nie można umieszczać usług!", MsgBoxStyle.Exclamation, "Nowa pozycja")
                Else
                    Select Case lObjDokument.RodzajDokumentu.Typ
                        Case CRodzajDokumentuMagazynowego.eTyp.None
                            ' A new position starts at quantity 0, with the product's Jm and
                            ' StawkaVat loaded again by Id. The price is zeroed on the side VatOd
                            ' names: CenaNetto for Netto, CenaBrutto for Brutto.
                            lObjPozycjaDokumentuMagazynowego = New CPozycjaDokumentuMagazynowego(lObjDokument)
                            lObjPozycjaDokumentuMagazynowego.Towar = New CTowar(lObjTowar.Id)
                            lObjPozycjaDokumentuMagazynowego.Ilosc = 0
                            lObjPozycjaDokumentuMagazynowego.Jm = New CJm(lObjTowar.Jm.Id)
                            lObjPozycjaDokumentuMagazynowego.StawkaVat = New CStawkaVat(lObjTowar.StawkaVat.Id)
                            Select Case lObjPozycjaDokumentuMagazynowego.VatOd
                                Case CApp.eVatOd.Netto
                                    lObjPozycjaDokumentuMagazynowego.CenaNetto = 0
                                Case CApp.eVatOd.Brutto
                                    lObjPozycjaDokumentuMagazynowego.CenaBrutto = 0
                            End Select

                            ' Assigned to the same field OPENTOWAR checks, so while this
                            ' new-position form is open, F2 will not open an edit form of this
                            ' Typ.
                            fPozycjaDokumentuMagazynowegoNone = New frmPozycjaDokumentuMagazynowegoNone
                            fPozycjaDokumentuMagazynowegoNone.Item = lObjPozycjaDokumentuMagazynowego
                            fPozycjaDokumentuMagazynowegoNone.Show()
                            fPozycjaDokumentuMagazynowegoNone.PVSetFocus("DEFAULT")

                        Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                            lObjPozycjaDokumentuMagazynowego = New CPozycjaDokumentuMagazynowego(lObjDokument)
                            lObjPozycjaDokumentuMagazynowego.Towar = New CTowar(lObjTowar.Id)
                            lObjPozycjaDokumentuMagazynowego.Ilosc = 0
                            lObjPozycjaDokumentuMagazynowego.Jm = New CJm(lObjTowar.Jm.Id)
                            lObjPozycjaDokumentuMagazynowego.StawkaVat = New CStawkaVat(lObjTowar.StawkaVat.Id)

                            Select Case lObjPozycjaDokumentuMagazynowego.VatOd
                                Case CApp.eVatOd.Netto
                                    lObjPozycjaDokumentuMagazynowego.CenaNetto = 0
                                Case CApp.eVatOd.Brutto
                                    lObjPozycjaDokumentuMagazynowego.CenaBrutto = 0
                            End Select

                            fPozycjaDokumentuMagazynowegoPrzychod = New frmPozycjaDokumentuMagazynowegoPrzychod
                            fPozycjaDokumentuMagazynowegoPrzychod.Item = lObjPozycjaDokumentuMagazynowego
                            fPozycjaDokumentuMagazynowegoPrzychod.Show()
                            fPozycjaDokumentuMagazynowegoPrzychod.PVSetFocus("DEFAULT")
                        Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                            ' A Rozchod position starts from the product's IloscNaDok quantity and
                            ' uses the separate RozchodNew field, so an edit form can be open at
                            ' the same time.
                            lObjPozycjaDokumentuMagazynowegoRozchod = New CPozycjaDokumentuMagazynowegoRozchod(lObjDokument, lObjTowar, lObjTowar.IloscNaDok)

                            fPozycjaDokumentuMagazynowegoRozchodNew = New frmPozycjaDokumentuMagazynowegoRozchod
                            fPozycjaDokumentuMagazynowegoRozchodNew.Item = lObjPozycjaDokumentuMagazynowegoRozchod

                            fPozycjaDokumentuMagazynowegoRozchodNew.Show()
                            fPozycjaDokumentuMagazynowegoRozchodNew.PVSetFocus("DEFAULT")
                    End Select


                End If
        End Select

    End Sub

    ''' <summary>
    ''' On OK the position is added or updated by AddOrUpdatePozycja, then reselected by its Index
    ''' in the redrawn list.
    ''' </summary>
    Private Sub fPozycjaDokumentuMagazynowegoNone_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaDokumentuMagazynowegoNone.PVFormEvent
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuMagazynowegoNone = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjPozycja = CType(e.Item, CPozycjaDokumentuMagazynowego)
                lObjDokument.AddOrUpdatePozycja(lObjPozycja)
                FillListV(lObjPozycja.Index)
        End Select
    End Sub
    ''' <summary>
    ''' Same flow as the Typ None handler, for Przychod positions.
    ''' </summary>
    Private Sub fPozycjaDokumentuMagazynowegoPrzychod_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaDokumentuMagazynowegoPrzychod.PVFormEvent
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuMagazynowegoPrzychod = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjPozycja = CType(e.Item, CPozycjaDokumentuMagazynowego)
                lObjDokument.AddOrUpdatePozycja(lObjPozycja)
                FillListV(lObjPozycja.Index)
        End Select
    End Sub

    ''' <summary>
    ''' On OK the edited product total goes to AddTowarRozchod. Success reselects every position of
    ''' that product; failure only redraws without a selection and shows no message here.
    ''' </summary>
    Private Sub fPozycjaDokumentuMagazynowegoRozchod_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaDokumentuMagazynowegoRozchod.PVFormEvent
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        Dim lObjPozycja As CPozycjaDokumentuMagazynowegoRozchod = Nothing
        Dim lRet As CRet = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuMagazynowegoRozchod = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjPozycja = CType(e.Item, CPozycjaDokumentuMagazynowegoRozchod)
                lRet = lObjDokument.AddTowarRozchod(lObjPozycja.Towar, lObjPozycja.Ilosc)

                If lRet.BResult = True Then
                    FillListV(, lObjPozycja.Towar)
                Else
                    FillListV()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' For a newly picked product, any stock positions chosen in the form (PozycjeMagazynoweTowaru)
    ''' are passed to AddTowarRozchod; with none chosen, only the quantity is passed.
    ''' </summary>
    Private Sub fPozycjaDokumentuMagazynowegoRozchodNew_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaDokumentuMagazynowegoRozchodNew.PVFormEvent
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        Dim lObjPozycja As CPozycjaDokumentuMagazynowegoRozchod = Nothing
        Dim lRet As CRet = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuMagazynowegoRozchodNew = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjPozycja = CType(e.Item, CPozycjaDokumentuMagazynowegoRozchod)
                If lObjPozycja.PozycjeMagazynoweTowaru.Count > 0 Then
                    lRet = lObjDokument.AddTowarRozchod(lObjPozycja.Towar, lObjPozycja.Ilosc, lObjPozycja.PozycjeMagazynoweTowaru)
                Else
                    lRet = lObjDokument.AddTowarRozchod(lObjPozycja.Towar, lObjPozycja.Ilosc)
                End If

                If lRet.BResult = True Then
                    FillListV(, lObjPozycja.Towar)
                Else
                    FillListV()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Re-evaluates control states on every delivery date change.
    ''' </summary>
    Private Sub DtDataDokumentuDostawy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDataDokumentuDostawy.ValueChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Re-runs PVKlawisze because PVValidateForm checks the document date against the selected
    ''' period.
    ''' </summary>
    Private Sub DtDataDokumentu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtDataDokumentu.ValueChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' F2, Insert and Delete on the list map to OPENTOWAR, NEWTOWAR and DELETETOWAR only when the
    ''' matching toolbar button is enabled. For F2 and Delete, that guarantees the single selection
    ''' those tags read.
    ''' </summary>
    Private Sub ListVPozycje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVPozycje.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                If Me.TBarTowaryOpen.Enabled = True Then
                    PVButtonClick("OPENTOWAR")
                    e.Handled = True
                End If
            Case Keys.Insert
                If Me.TBarTowaryNew.Enabled = True Then
                    PVButtonClick("NEWTOWAR")
                    e.Handled = True
                End If

            Case Keys.Delete
                If Me.TBarTowaryDelete.Enabled = True Then
                    PVButtonClick("DELETETOWAR")
                    e.Handled = True
                End If
        End Select
    End Sub
    Private Sub frmDokumentMagazynowy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPozycjeSlownikow = Nothing
        fTowaryList = Nothing
    End Sub

    ''' <summary>
    ''' On OK only the contractor lookup query is rebuilt, using the same two queries as PVFillForm.
    ''' The event's item is not read, so the document's Kontrahent still changes only through
    ''' TxtKontrahentNazwa_PVValueChanged.
    ''' </summary>
    Private Sub fPozycjeSlownikow_PVFormEvent(ByVal sender As Object, ByVal e As PVDatabase.CFormEvent) Handles fPozycjeSlownikow.PVFormEvent
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjeSlownikow = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Select Case lObjDokument.RodzajDokumentu.Rodzaj
                    Case CRodzajDokumentuMagazynowego.eRodzaj.Wewnetrzny
                        Me.TxtKontrahentNazwa.SqlString = "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, " & _
                            "tbPozycjeSlownikow.Ulica + ' ' + tbPozycjeSlownikow.Poczta AS Adres, tbPozycjeSlownikow.Nip " & _
                            "FROM tbPozycjeSlownikow INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id " & _
                            "WHERE tbSlowniki.Typ = " & CSlownik.eTypSlownika.PracownicyTechn & _
                            " OR tbSlowniki.Typ = " & CSlownik.eTypSlownika.Zwykly & _
                            " ORDER BY tbPozycjeSlownikow.Nazwa "
                    Case CRodzajDokumentuMagazynowego.eRodzaj.Zewnetrzny
                        Me.TxtKontrahentNazwa.SqlString = "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, " & _
                            "tbPozycjeSlownikow.Ulica + ' ' + tbPozycjeSlownikow.Poczta AS Adres, tbPozycjeSlownikow.Nip " & _
                            "FROM tbPozycjeSlownikow INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id " & _
                            "WHERE tbSlowniki.Typ = " & CSlownik.eTypSlownika.Kontrahenci & _
                            " ORDER BY tbPozycjeSlownikow.Nazwa "
                End Select
        End Select
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' A picked row's Id column becomes a freshly loaded CPozycjaSlownika. Clearing the box sets an
    ''' empty CPozycjaSlownika rather than Nothing; PVValidateForm tests Id = 0 as well as Nothing
    ''' when the kind needs a contractor.
    ''' </summary>
    Private Sub TxtKontrahentNazwa_PVValueChanged(ByVal lObjSelectedItem As PVTextBoxCombo.CTextBoxComboItem) Handles TxtKontrahentNazwa.PVValueChanged
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        If Not IsNothing(lObjSelectedItem) Then
            lObjDokument.Kontrahent = New CPozycjaSlownika(CInt(lObjSelectedItem.DataRow("Id")))
        Else
            lObjDokument.Kontrahent = New CPozycjaSlownika
        End If
        FillTxtKontrahent()
    End Sub

    ''' <summary>
    ''' Stores the picked NrKonta as the counter-account, or an empty string when cleared, then
    ''' FillTxtKontoKosztow shows it.
    ''' </summary>
    Private Sub PVCboKontoKosztow_PVValueChanged(ByVal lObjSelectedItem As PVComboBoxList.CPVComboBoxItem) Handles PVCboKontoKosztow.PVValueChanged
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        If Not IsNothing(lObjSelectedItem) Then
            lObjDokument.NrKontaPrzeciw = CStr(lObjSelectedItem.DataRow("NrKonta"))
        Else
            lObjDokument.NrKontaPrzeciw = ""
        End If
        FillTxtKontoKosztow()
    End Sub

    ''' <summary>
    ''' Writes the chosen warehouse into the document at once, then refills the second list from all
    ''' warehouses and keeps Magazyn2 selected. Unlike PVFillForm, this list does not leave out the
    ''' first warehouse, so choosing the same one is caught by PVValidateForm.
    ''' </summary>
    Private Sub CboMagazyn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboMagazyn.SelectedIndexChanged
        Dim lObjDokument As CDokumentMagazynowy = CType(Item, CDokumentMagazynowy)
        lObjDokument.Magazyn = New CMagazyn(CType(CboMagazyn.SelectedItem, CListItem).Id)
        If Not IsNothing(lObjDokument.Magazyn2) Then
            MdlMain.ObjApp.FillAnyCbo(Me.CboMagazyn2, "SELECT * FROM tbMagazyny ORDER BY Sort, Nazwa", New CListItem(lObjDokument.Magazyn2.Id), Nothing)
        Else
            MdlMain.ObjApp.FillAnyCbo(Me.CboMagazyn2, "SELECT * FROM tbMagazyny ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

    End Sub

End Class
