' Edits one accounting document held in Item (a CDokumentKsiegowy): PVFillForm copies it into the
' controls, PVFillObject copies the controls back, and OK/SAVE validates it before the base class
' handles the tag. The list view ListVPozycje shows every entry (zapis) grouped by position, with
' a grey or red "Razem:" total row after each position. Entry rows carry their CZapisKsiegowy in
' Tag and total rows carry Nothing, which is how the handlers tell the two apart. Entries are
' edited in place by the CtlZapis control laid over a row, and its visibility counts as "editing
' in progress". Child windows for VAT, templates, settlements and rebooking send their results
' back through PVFormEvent handlers. PVKlawisze recomputes which buttons and fields are usable and
' runs after almost every change, while mvarSaveBeforeRozrachunki tracks unsaved edits.
Imports System.ComponentModel

Public NotInheritable Class frmDokumentKsiegowy
    Inherits frmBaseDbItem

    ''' <summary>
    ''' References to child windows, declared WithEvents so their PVFormEvent reaches this form.
    ''' Each handler sets its reference back to Nothing when the close event arrives. For the VAT,
    ''' amount-template and cost-template windows, the Is Nothing checks before opening allow at
    ''' most one open instance of each.
    ''' </summary>
    Private WithEvents fRozrachunkiKonta As frmRozrachunkiKonta
    Private WithEvents fDokumentVat As frmDokumentVat
    Private WithEvents fWzorzecKsKwota As frmWzorzecKsKwota
    Private WithEvents fWzorzecKosztow As frmWzorzecKosztow
    ''' <summary>
    ''' fPlanKontPrzeksR and fPlanKontPrzeksM both point to the shared ObjApp.FrmPlanKont.
    ''' BtNew_Click sets one of them and clears the other, so an account picked in the plan is
    ''' handled either as a yearly or as a monthly rebooking, depending on the register role.
    ''' </summary>
    Private WithEvents fPlanKontPrzeksR As frmPlanKont
    Private WithEvents fPlanKontPrzeksM As frmPlanKont
    ''' <summary>
    ''' Flag for unsaved changes to entries or positions. AddZapis, AddPozycja, deletions, CtlZapis
    ''' commits and Control_Changed set it. A successful OK/SAVE and PVFillForm clear it.
    ''' SaveBeforeRozrachunki reads it to decide whether to save before opening settlements, and
    ''' BtSaveAsWzorzec stays disabled while it is set.
    ''' </summary>
    Private mvarSaveBeforeRozrachunki As Boolean = False
    ' Flaga określająca czy wcisnąć F2 - Cechy zapisów
    Private mvarBCechy As Boolean = False


    '---- Konstruktor ---------------------------------------------------------------------------

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub


    '--- Overrides -----------------------------------------------------------------------------------------

    Protected Overrides Sub PVOnFormLoad()

        ' CtlZapis starts hidden because PVValidateForm and PVKlawisze read its visibility as "an
        ' entry is being edited". Column reordering is switched off because StartEdit places and
        ' sizes CtlZapis from the column widths taken in their fixed order.
        MyBase.PVOnFormLoad()
        CtlZapis.Visible = False
        ListVPozycje.AllowColumnReorder = False

    End Sub

    Private Sub frmDokumentKsiegowy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Fills the controls from the document and then refreshes the buttons. The VAT document is
    ''' loaded before anything else, so that FillTxtVat and PVKlawisze (which switches the VAT
    ''' buttons between "Wprowadź" and "Usuń") see the linked VAT document when one exists.
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        With DirectCast(Item, CDokumentKsiegowy)

            If IsNothing(.DokumentVat) Then
                .FillDokumentVat()
            End If

            ' Strona tytułowa
            Text = .FriendName & " - " & .NrKsiegowy & " (" & ObjApp.Users.UserNameById(.OwnerId) & ") Data wpr.: " & Format(.DataWprowadzenia, "yyyy-MM-dd")


            CtlSumaZapisow.DokumentKsiegowy = Item

            ' Choosing the period list. A new ordinary document is offered only open (Status = 0)
            ' monthly periods (Miesiac > 0). A new opening-balance document (NrKontaBo set) is
            ' offered only open periods with Miesiac = 0. An existing document gets every period,
            ' so its stored period can be selected even after the period is closed.
            If .Id = 0 Then

                If (.NrKontaBo = "") Then
                    ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy " _
                                & "WHERE Status = 0 AND Miesiac > 0 " _
                                & " ORDER BY Rok, Miesiac", New CListItem(.Okres.Id), Nothing)
                Else
                    ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy " _
                                & "WHERE Status = 0 And Miesiac = 0" _
                                & " ORDER BY Rok, Miesiac", New CListItem(.Okres.Id), Nothing)
                End If

            Else
                ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy" _
                                & " ORDER BY Rok, Miesiac", New CListItem(.Okres.Id), Nothing)
            End If


            ' For ordinary documents, registers with the Bo role are left out, except the
            ' document's current register, which the "Id =" clause keeps so that it stays
            ' selectable. Opening-balance documents get every register.
            If .NrKontaBo = "" Then
                ObjApp.FillAnyCbo(CboRejestr, "SELECT * FROM tbRejestryDokumentow " _
                            & "WHERE Id = " & .RejestrDokumentow.Id _
                            & " OR Rola <> " & CRejestrDokumentow.eRole.Bo _
                            & " ORDER BY Nazwa", New CListItem(.RejestrDokumentow.Id), Nothing)
            Else
                ObjApp.FillAnyCbo(CboRejestr, "SELECT * FROM tbRejestryDokumentow " _
                            & "ORDER BY Nazwa", New CListItem(.RejestrDokumentow.Id), Nothing)
            End If

            TxtNrDok.Text = .NrDokumentu

            'Jeżeli jest KsefNumber to ja na to reaguję
            ChkKsef.Checked = If(.KsefNumber <> "", True, False)
            TxtNrKsef.Text = .KsefNumber

            DtDataDokumentu.Value = .DataDokumentu
            DtDataZdarzenia.Value = .DataZdarzenia
            DtTerminPlatnosci.Value = .TerminPlatnosci

            TxtTresc.Text = .Tresc

            ' Rebuilds the list with the first entry of the first position selected. FillListV
            ' also calls PVKlawisze, which is called once more after the With block.
            FillListV(0, 0)

            FillTxtVat()

            ' The controls now match the object exactly, so the unsaved-changes flag is reset even
            ' if filling the controls raised change handlers.
            mvarSaveBeforeRozrachunki = False

            ' Warns if the document date falls outside the chosen period. CheckDataIOkres shows
            ' nothing while PVFilling is True, so whether this call warns depends on that flag at
            ' this point.
            Call CheckDataIOkres()

        End With

        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Copies the header controls back into the document; entries are already in the object because
    ''' they are edited there directly. Both combos must have a selection, since their SelectedItem
    ''' is cast and its Id is read without a check.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        With DirectCast(Item, CDokumentKsiegowy)

            ' Each combo item is a CListItem whose Id is the database key, so Okres and
            ' RejestrDokumentow are replaced with objects built from that key rather than reused
            ' from the combo.
            .Okres = New COkres(DirectCast(CboOkres.SelectedItem, CListItem).Id)

            .RejestrDokumentow = New CRejestrDokumentow(DirectCast(CboRejestr.SelectedItem, CListItem).Id)
            .NrDokumentu = TxtNrDok.Text


            'Wypełniam nr ksef tylko jeżeli zaznaczona opcja ksef.
            .KsefNumber = If(ChkKsef.Checked, TxtNrKsef.Text, "")


            .DataDokumentu = DtDataDokumentu.Value
            .DataZdarzenia = DtDataZdarzenia.Value
            .TerminPlatnosci = DtTerminPlatnosci.Value

            .Tresc = TxtTresc.Text

        End With

    End Sub

    ''' <summary>
    ''' Gathers every blocking condition into one flag instead of stopping at the first, except the
    ''' KSeF check, which returns at once. The CRet carries no message, so callers use only BResult;
    ''' PVKlawisze uses it to enable OK and Save.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim lBResult As Boolean = True
        Dim lObjOkres As COkres
        Dim lObjRejestr As CRejestrDokumentow
        Dim lObjDokumentKsieg As CDokumentKsiegowy = Item


        ' With KSeF ticked, the number must be exactly 35 characters. For example, 34 or 36
        ' characters keep OK and Save disabled until the number is complete.
        If Me.ChkKsef.Checked = True And Me.TxtNrKsef.Text.Length <> 35 Then
            ' sprawdzam długość numeru KSEF, jeżeli chwilowo nie jest to 35 znaków, to sie wstrzymuję z wysłaniem
            Return New CRet(False)
        End If


        ' An entry still open in CtlZapis blocks saving, so that a half-edited entry cannot be
        ' written.
        If CtlZapis.Visible = True Then
            lBResult = False
        End If

        ' Both combos need a selection. A period whose status is Zamkniety (closed) makes the
        ' document unsaveable even though the combo may still show it.
        If Not IsNothing(CboOkres.SelectedItem) And Not IsNothing(CboRejestr.SelectedItem) Then
            lObjOkres = New COkres(DirectCast(CboOkres.SelectedItem, CListItem).Id)
            lObjRejestr = New CRejestrDokumentow(DirectCast(CboRejestr.SelectedItem, CListItem).Id)

            If lObjOkres.Status = COkres.StatusOkresu.Zamkniety Then
                lBResult = False
            End If
        Else
            lBResult = False
        End If

        If TxtNrDok.Text = "" Then
            lBResult = False
        End If

        If TxtTresc.Text = "" Then
            lBResult = False
        End If

        ' ??? Trochę przy prowizorce (1 jest pusta pozycja i stąd 1 a nie 0.
        If ListVPozycje.Items.Count = 1 Then
            lBResult = False
        End If

        ' Documents already booked into the ledger (status Ksiegi) are never saveable from this
        ' form.
        If lObjDokumentKsieg.Status = CBaseDokument.eStatusType.Ksiegi Then
            lBResult = False
        End If


        Return New CRet(lBResult)

    End Function

    ''' <summary>
    ''' Central place that decides what is enabled. The base permission lBCanEdit requires the
    ''' document to have no RefItems, except for saved documents in a cash (Kasa) register. Almost
    ''' every control also needs a status other than Ksiegi, and many need a monthly period (Miesiac
    ''' &lt;&gt; 0). Finally OK and Save are tied to PVValidateForm.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()


        Dim lBCanEdit As Boolean
        Dim lBResult As Boolean
        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item


        ' Flaga możliwości edycji
        lBCanEdit = (lObjDokumentKsiegowy.RefItems.Count = 0)

        ' Saved cash-register documents stay editable even when they have references. StartEdit
        ' and BtDelete then protect only the first position (Index 0), which comes from the cash
        ' report.
        If lObjDokumentKsiegowy.Id > 0 And _
           lObjDokumentKsiegowy.RejestrDokumentow.Rola = CRejestrDokumentow.eRole.Kasa _
        Then
            lBCanEdit = True
        End If

        ' While an entry is being edited, adding, deleting and saving as a template are disabled
        ' so the list structure cannot change under CtlZapis.
        If CtlZapis.Visible = True Then
            BtDelete.Enabled = False
            BtNew.Enabled = False
            BtSaveAsWzorzec.Enabled = False
        Else

            ' Delete needs exactly one selected entry row; total rows have Tag Nothing. AndAlso
            ' has the same precedence as And and groups to the left, so SelectedItems(0) is read
            ' only when exactly one row is selected.
            BtDelete.Enabled = lBCanEdit _
       And ((lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
       And (ListVPozycje.SelectedItems.Count = 1) _
       AndAlso (Not IsNothing(ListVPozycje.SelectedItems(0).Tag)))

            BtNew.Enabled = lBCanEdit And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi)

        End If


        ' W innych okresach niż miesięczny nie ma możliwości zmiany okresu ani rejestru
        CboOkres.Enabled = lBCanEdit And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
            And (lObjDokumentKsiegowy.Okres.Miesiac <> 0) _
            And (lObjDokumentKsiegowy.Id = 0)

        ' Besides the rule in the comment above, period and register can be changed only before
        ' the first save (Id = 0), so a stored document never moves between periods or registers
        ' here.
        CboRejestr.Enabled = lBCanEdit And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
            And (lObjDokumentKsiegowy.Okres.Miesiac <> 0) _
            And (lObjDokumentKsiegowy.Id = 0)

        TxtNrDok.Enabled = lBCanEdit And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi)

        ChkKsef.Enabled = lBCanEdit And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi)
        ' The KSeF number box follows the checkbox state as it was when PVKlawisze last ran.
        TxtNrKsef.Enabled = lBCanEdit And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
            And (Me.ChkKsef.Checked = True)

        TxtTresc.Enabled = lBCanEdit And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi)

        DtDataDokumentu.Enabled = lBCanEdit _
            And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
            And (lObjDokumentKsiegowy.Okres.Miesiac <> 0)

        DtDataZdarzenia.Enabled = lBCanEdit _
            And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
            And (lObjDokumentKsiegowy.Okres.Miesiac <> 0)

        DtTerminPlatnosci.Enabled = lBCanEdit And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi)

        ' This first value is overwritten in both branches below, so the VAT-document branches
        ' alone decide the final visibility.
        BtVatNewPozycja.Visible = lBCanEdit _
            And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
            And (lObjDokumentKsiegowy.Okres.Miesiac <> 0)

        ' One button both adds and removes the VAT document. Adding also needs a register, a
        ' number and a description, because BtVatAddDelete_Click may save the document first and
        ' copies its number into the new VAT document.
        If IsNothing(lObjDokumentKsiegowy.DokumentVat) Then
            BtVatAddDelete.Text = "Wprowadź"
            BtVatAddDelete.Enabled = lBCanEdit _
                And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
                And (lObjDokumentKsiegowy.Okres.Miesiac <> 0) _
                And Not IsNothing(CboRejestr.SelectedItem) _
                And TxtNrDok.Text <> "" _
                And TxtTresc.Text <> ""

            BtVatOpen.Enabled = False
            BtVatNewPozycja.Visible = False

        Else
            BtVatAddDelete.Text = "Usuń"

            BtVatAddDelete.Enabled = lBCanEdit _
                And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
                And (lObjDokumentKsiegowy.Okres.Miesiac <> 0)

            BtVatOpen.Enabled = lBCanEdit _
                And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
                And (lObjDokumentKsiegowy.Okres.Miesiac <> 0)

            ' A position from the VAT register is offered only for purchase registers with a
            ' dictionary account number, which are the only cases AddPozycjaFromRejestrVat builds
            ' entries for.
            BtVatNewPozycja.Visible = (lObjDokumentKsiegowy.DokumentVat.RejestrVat.Rodzaj = CRejestrVat.eRodzajVat.Zakup) _
                And lObjDokumentKsiegowy.DokumentVat.PozycjaSlownikaNrKonta <> "" _
                And lBCanEdit _
                And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi) _
                And (lObjDokumentKsiegowy.Okres.Miesiac <> 0)

        End If

        BtWzorzec.Enabled = lBCanEdit _
                  And (CtlZapis.Visible = False) _
                  And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi)


        ' Saving as a template does not depend on lBCanEdit or status. It needs a saved monthly
        ' document with no unsaved changes, no entry being edited and a non-blank description,
        ' which becomes the template name.
        BtSaveAsWzorzec.Enabled = (CtlZapis.Visible = False) _
            And (mvarSaveBeforeRozrachunki = False) _
            And Trim(TxtTresc.Text) <> "" _
            And (lObjDokumentKsiegowy.Okres.Miesiac <> 0) _
            And (lObjDokumentKsiegowy.Id <> 0)

        BtWzorzecKosztow.Enabled = lBCanEdit _
            And (CtlZapis.Visible = False) _
            And (lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi)


        ' The validation result is reused here so OK and Save follow the same rules that block
        ' PVValidateForm.
        lBResult = PVValidateForm.BResult  ' Validacja formularza (nr, data, pola: opis, kwota...)

        ' In a service session, documents with more than two positions cannot be saved from this
        ' form.
        If ObjApp.IsServiceSession And lObjDokumentKsiegowy.Pozycje.Count > 2 Then
            lBResult = False
        End If

        ' OK and Save require both edit permission and a valid form.
        BtOk.Enabled = lBCanEdit And lBResult
        BtSave.Enabled = lBCanEdit And lBResult

    End Sub

    ''' <summary>
    ''' Shows the linked VAT document's totals, or zeros when there is none. The "net to deduct" box
    ''' shows gross minus deductible VAT. For example, gross 123.00 with 23.00 deductible shows
    ''' 100.00, and with 11.50 deductible it shows 111.50.
    ''' </summary>
    Private Sub FillTxtVat()

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item


        If Not IsNothing(lObjDokumentKsiegowy.DokumentVat) Then
            ' The mask groups thousands with literal spaces and always keeps two decimals. For
            ' example, 1234567.5 is shown with groups 1 234 567 and decimals 50.
            TxtVatNetto.Text = Format(lObjDokumentKsiegowy.DokumentVat.WrNetto, "### ### ##0.00")
            TxtVatVat.Text = Format(lObjDokumentKsiegowy.DokumentVat.WrVat, "### ### ##0.00")
            TxtVatBrutto.Text = Format(lObjDokumentKsiegowy.DokumentVat.WrBrutto, "### ### ##0.00")

            TxtVatNettoDoOdliczenia.Text = Format(lObjDokumentKsiegowy.DokumentVat.WrBrutto - lObjDokumentKsiegowy.DokumentVat.WrVatDoOdliczenia, "### ### ##0.00")
            TxtVatVatDoOdliczenia.Text = Format(lObjDokumentKsiegowy.DokumentVat.WrVatDoOdliczenia, "### ### ##0.00")

        Else
            TxtVatNetto.Text = Format(0, "### ### ##0.00")
            TxtVatVat.Text = Format(0, "### ### ##0.00")
            TxtVatBrutto.Text = Format(0, "### ### ##0.00")

            TxtVatNettoDoOdliczenia.Text = Format(0, "### ### ##0.00")
            TxtVatVatDoOdliczenia.Text = Format(0, "### ### ##0.00")
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from the document model. Each position gives one row per entry
    ''' followed by a "Razem:" row. For example, positions with 2 and 3 entries give 7 rows: entries
    ''' at 0–1, total at 2, entries at 3–5, total at 6. The row whose position and entry indexes
    ''' match the arguments is selected, so (1, 2) selects row 5. This fixed layout is what
    ''' BtNew_Click, CommitEdit and BtDelete rely on.
    ''' </summary>
    Private Sub FillListV(ByVal IndexPozycji As Integer, ByVal IndexZapisu As Integer)

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lObjZapisKsiegowy As CZapisKsiegowy
        Dim lObjListVItem As ListViewItem


        ' Layout is suspended while the list is cleared and refilled, to avoid redrawing row by
        ' row.
        ListVPozycje.SuspendLayout()
        ListVPozycje.Items.Clear()

        For Each lObjPozycjaDokumentu In lObjDokumentKsiegowy.Pozycje

            For Each lObjZapisKsiegowy In lObjPozycjaDokumentu.Zapisy

                lObjListVItem = New ListViewItem
                FillListVItem(lObjListVItem, lObjZapisKsiegowy)
                ListVPozycje.Items.Add(lObjListVItem)

                If lObjPozycjaDokumentu.Index = IndexPozycji And lObjZapisKsiegowy.Index = IndexZapisu Then
                    lObjListVItem.Selected = True
                    lObjListVItem.Focused = True
                    lObjListVItem.EnsureVisible()
                End If

            Next

            ' Dodaj pozycję Razem
            If ListVPozycje.Items.Count > 0 Then
                ' The check looks at the whole list, so a total row is skipped only while no row
                ' exists yet. A leading position without entries gets no total row, but every
                ' later position gets one.
                lObjListVItem = New ListViewItem
                FillListVItemSuma(lObjListVItem, lObjPozycjaDokumentu)
                ListVPozycje.Items.Add(lObjListVItem)
            End If

        Next

        ListVPozycje.ResumeLayout()

        ' The row count and selection have changed, so the button states are recomputed.
        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Handles save-related tags (OK, SAVE) and the settlements command (ROZLICZENIA); every other
    ''' tag goes to the base class. ROZLICZENIA and BtVatAddDelete_Click call this method with
    ''' "SAVE" to force a save.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lRet As New CRet

        Select Case lStrTag

            Case "OK", "SAVE"

                ' The duplicate-number check runs only for monthly periods. It excludes the
                ' document's own Id and only warns; the save continues after the message. It reads
                ' TxtNrDok directly because PVFillObject has not run yet. Quotes are doubled for
                ' the SQL literal, so A'1 is sent as 'A''1'.
                Dim lObjOkres As New COkres(DirectCast(CboOkres.SelectedItem, CListItem).Id)


                If lObjOkres.Miesiac <> 0 Then
                    Dim lTbl As DataTable

                    lTbl = ObjApp.Db.GetDataTableBySql("SELECT * FROM tbDokumenty WHERE Id <> " & lObjDokumentKsiegowy.Id _
                        & " AND RokMiesiac = " & lObjOkres.RokMiesiac _
                        & " AND NrDokumentu = '" & Replace(TxtNrDok.Text, "'", "''") & "'")
                    If Not IsNothing(lTbl) Then

                        If lTbl.Rows.Count > 0 Then
                            MsgBox("W okresie " & lObjOkres.Nazwa & " istnieje inny dokument o tym samym numerze!", _
                                MsgBoxStyle.Exclamation, "Zapisywanie dokumentu")
                        End If

                    End If

                End If

                ' When the Auto45 setting is on, Validate45 compares entries on class 4 and class
                ' 5 accounts. The user may continue despite a mismatch; answering No returns a
                ' failure with a message and nothing is saved.
                If ObjApp.Config.Auto45 = CApp.YesNo.Yes Then

                    lRet = lObjDokumentKsiegowy.Validate45()

                    If lRet.BResult = False Then
                        If MsgBox("Brak zgodności zapisów kont zespołu 4 i 5! Kontunuować?", _
                                MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Kontrola zapisów") _
                                    = MsgBoxResult.No Then
                            Return New CRet(False, "Brak zgodności zapisów kont zespołu 4 i 5!")
                        End If
                    End If

                End If
                ' Control values are copied into the object before Validate so that validation
                ' sees what the user typed.
                PVFillObject()

                lRet = lObjDokumentKsiegowy.Validate(CBaseDbObject.eValidateType.Save)

                If lRet.BResult Then

                    ' The base class performs the save itself. Only after it succeeds is the
                    ' unsaved-changes flag cleared, which re-enables saving as a template and lets
                    ' ROZLICZENIA skip the extra save.
                    lRet = MyBase.PVButtonClick(lStrTag)

                    If lRet.BResult Then
                        mvarSaveBeforeRozrachunki = False
                    End If


                Else
                    lRet.MessageBox("", MsgBoxStyle.Information)
                End If

                ' The title is rebuilt whatever the outcome, so that a newly assigned booking
                ' number (NrKsiegowy) appears. Unlike in PVFillForm, this title leaves out the
                ' entry date.
                Text = lObjDokumentKsiegowy.FriendName & " - " & lObjDokumentKsiegowy.NrKsiegowy & " (" & ObjApp.Users.UserNameById(lObjDokumentKsiegowy.OwnerId) & ")"

            ' Opens the settlements window for the selected entry's account, but only for
            ' settlement accounts. An entry without a settlement gets an automatic one, which
            ' marks the document as changed. The document is then saved when there are unsaved
            ' changes or it has never been saved. When no save is needed, lRet is still the CRet
            ' created at the top and its BResult decides.
            Case "ROZLICZENIA"

                If ListVPozycje.SelectedItems.Count = 1 AndAlso Not IsNothing(ListVPozycje.SelectedItems(0).Tag) Then
                    Dim lObjZapisKsiegowy As CZapisKsiegowy = CType(ListVPozycje.SelectedItems(0).Tag, CZapisKsiegowy)

                    If lObjZapisKsiegowy.Konto.Rozrachunkowe Then

                        If IsNothing(lObjZapisKsiegowy.Rozrachunek) Then
                            mvarSaveBeforeRozrachunki = True
                            lObjZapisKsiegowy.AddRozrachunek(CApp.eTypRozrachunku.Auto)
                        End If

                        If SaveBeforeRozrachunki Then
                            lRet = PVButtonClick("SAVE")
                        End If

                        If lRet.BResult Then

                            fRozrachunkiKonta = New frmRozrachunkiKonta
                            ' The settlements window receives ObjApp.Db, the entry's account and
                            ' the last period, not this in-memory document. Its changes come back
                            ' through fRozrachunkiKonta_PVFormEvent, which reloads the document.
                            fRozrachunkiKonta.Item = New CRozrachunekKontaKs(ObjApp.Db, lObjZapisKsiegowy.Konto, ObjApp.Okresy.LastItem)
                            fRozrachunkiKonta.Show()
                            fRozrachunkiKonta.PVSetFocus("DEFAULT")

                        Else
                            MsgBox("Nie można zapisać dokumentu!")
                        End If

                    End If

                End If

            Case Else

                Return MyBase.PVButtonClick(lStrTag)

        End Select

        Return lRet


    End Function

    ''' <summary>
    ''' The New button works in one of three ways, chosen by the role of the register selected in
    ''' the combo, which need not be saved yet. Yearly and monthly rebooking registers open the
    ''' shared chart of accounts, and the account picked there is handled in fPlanKontPrzeksR or
    ''' fPlanKontPrzeksM. Every other register adds an entry or a position by hand.
    ''' </summary>
    Private Sub BtNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtNew.Click

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item

        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lObjZapisKsiegowy As CZapisKsiegowy
        Dim lIntPozIndex As Integer = 0
        Dim lIntPozIdenty As Integer = 0
        Dim lObjRejestr As CRejestrDokumentow


        If Not IsNothing(CboRejestr.SelectedItem) Then
            lObjRejestr = New CRejestrDokumentow(CType(CboRejestr.SelectedItem, CListItem).Id)
        Else
            lObjRejestr = New CRejestrDokumentow
        End If


        If lObjRejestr.Rola = CRejestrDokumentow.eRole.PrzeksiegowaniaRoczne Then

            fPlanKontPrzeksM = Nothing
            fPlanKontPrzeksR = ObjApp.FrmPlanKont
            fPlanKontPrzeksR.Show()
            fPlanKontPrzeksR.PVSetFocus()

        ElseIf lObjRejestr.Rola = CRejestrDokumentow.eRole.PrzeksiegowaniaMiesieczne Then

            fPlanKontPrzeksR = Nothing
            fPlanKontPrzeksM = ObjApp.FrmPlanKont
            fPlanKontPrzeksM.Show()
            fPlanKontPrzeksM.PVSetFocus()

        Else

            ' When the list has rows and the period is monthly, the selection decides. If the
            ' selected position does not balance, a new entry is added to it; if it balances, a
            ' new position starts. For example, a position at Wn 100 and Ma 60 gets another entry,
            ' while Wn 100 and Ma 100 leads to a new position.
            If ListVPozycje.Items.Count > 0 And lObjDokumentKsiegowy.Okres.Miesiac > 0 Then

                If ListVPozycje.SelectedItems.Count > 0 Then

                    If Not IsNothing(ListVPozycje.SelectedItems(0).Tag) Then
                        lIntPozIndex = ListVPozycje.SelectedItems(0).Index
                    Else
                        ' A total row has Tag Nothing. Because FillListV puts it directly after
                        ' its position's entries, the row above it is that position's last entry.
                        lIntPozIndex = ListVPozycje.SelectedItems(0).Index - 1
                    End If

                    lObjZapisKsiegowy = DirectCast(ListVPozycje.Items(lIntPozIndex).Tag, CZapisKsiegowy)

                    lIntPozIdenty = DirectCast(lObjZapisKsiegowy.Parent, CPozycjaDokumentu).Index

                    lObjPozycjaDokumentu = lObjDokumentKsiegowy.Pozycje(lIntPozIdenty)

                    If lObjPozycjaDokumentu.SumaWn <> lObjPozycjaDokumentu.SumaMa Then
                        ' The new row is placed directly below the selected row, while AddZapis
                        ' appends the entry to the end of the position's Zapisy collection.
                        AddZapis(lObjPozycjaDokumentu, lIntPozIndex + 1)
                    Else
                        AddPozycja()
                    End If

                Else
                    AddPozycja()
                End If

            Else

                ' In opening-balance periods (Miesiac = 0), a position is added only for a
                ' document with NrKontaBo, and its first entry is preset to that account.
                ' Otherwise the button does nothing there.
                If lObjDokumentKsiegowy.Okres.Miesiac = 0 Then
                    If lObjDokumentKsiegowy.NrKontaBo <> "" Then
                        AddPozycja(lObjDokumentKsiegowy.NrKontaBo)
                    End If
                Else
                    AddPozycja()
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Selects the first row in which any column starts with the given text, not only the account
    ''' column. For example, "20" also matches a description or an amount column starting with "20".
    ''' An empty string matches the first row, because Left(text, 0) is always "". Focus moves to
    ''' the list so the selection is visible.
    ''' </summary>
    Public Sub FindPozycjaKonto(ByVal lStrNrKonta As String)


        Dim lObjListVIt As ListViewItem
        Dim lObjListVSubIt As ListViewItem.ListViewSubItem

        For Each lObjListVIt In ListVPozycje.Items
            For Each lObjListVSubIt In lObjListVIt.SubItems

                If Strings.Left(lObjListVSubIt.Text, Len(lStrNrKonta)) = lStrNrKonta Then

                    lObjListVIt.Selected = True
                    lObjListVIt.Focused = True
                    lObjListVIt.EnsureVisible()

                    ListVPozycje.Focus()
                    Exit Sub
                End If

            Next

        Next

    End Sub

    ''' <summary>
    ''' Same prefix search as FindPozycjaKonto: it stops at the first row with any column starting
    ''' with the text. The feature-symbol column is matched only as one of the columns searched.
    ''' </summary>
    Public Sub FindPozycjaCecha(ByVal lStrCecha As String)


        Dim lObjListVIt As ListViewItem
        Dim lObjListVSubIt As ListViewItem.ListViewSubItem

        For Each lObjListVIt In ListVPozycje.Items
            For Each lObjListVSubIt In lObjListVIt.SubItems

                If Strings.Left(lObjListVSubIt.Text, Len(lStrCecha)) = lStrCecha Then

                    lObjListVIt.Selected = True
                    lObjListVIt.Focused = True
                    lObjListVIt.EnsureVisible()

                    ListVPozycje.Focus()
                    Exit Sub
                End If

            Next

        Next

    End Sub


    ''' <summary>
    ''' Enter opens the selected row in CtlZapis, unless mvarBCechy is set. In that case the Enter
    ''' is consumed once and the flag cleared. The flag is set just before the feature dialog opens
    ''' and stays set until the next Enter reaches the list, however the dialog was closed. F2 edits
    ''' the selected entry's feature.
    ''' </summary>
    Private Sub ListVPozycje_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVPozycje.KeyUp
        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item

        Select Case e.KeyCode
            Case Keys.Enter
                If mvarBCechy = False Then
                    If ListVPozycje.SelectedItems.Count > 0 Then
                        e.Handled = True
                        StartEdit(ListVPozycje.SelectedItems(0))
                    End If
                Else
                    mvarBCechy = False
                End If
            Case Keys.F2    ' Cechy zapisów
                Dim lObjZapisKsiegowy As CZapisKsiegowy
                If ListVPozycje.SelectedItems.Count = 1 Then
                    lObjZapisKsiegowy = DirectCast(ListVPozycje.SelectedItems(0).Tag, CZapisKsiegowy)

                    If IsNothing(lObjZapisKsiegowy) Then Exit Sub

                    ' Features apply only to accounts that have a GrupaCechyZapisu. An existing
                    ' feature is edited, or else a new one is obtained from the group with
                    ' GetCecha(Nothing) and passed to the dialog.
                    If Not IsNothing(CType(lObjZapisKsiegowy.Konto, CKonto).GrupaCechyZapisu) Then
                        Dim lObjCechaZapisu As CCechaZapisu
                        If Not IsNothing(lObjZapisKsiegowy.CechaZapisu) Then
                            lObjCechaZapisu = lObjZapisKsiegowy.CechaZapisu
                        Else
                            lObjCechaZapisu = CType(lObjZapisKsiegowy.Konto, CKonto).GrupaCechyZapisu.GetCecha(Nothing)
                        End If
                        mvarBCechy = True
                        Dim fCechaZapisu As New frmCechyZapisow
                        fCechaZapisu.Item = lObjCechaZapisu
                        If fCechaZapisu.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            lObjZapisKsiegowy.CechaZapisu = fCechaZapisu.Item
                            fCechaZapisu.Dispose()
                            Dim lBCanUpdate As Boolean
                            ' Documents with references or with status Ksiegi cannot be saved
                            ' through OK or Save. For them the new feature is validated and saved
                            ' at once in its own transaction, and a failed save is rolled back.
                            ' For any other document the feature stays in memory until the normal
                            ' save.
                            lBCanUpdate = (lObjDokumentKsiegowy.RefItems.Count > 0)
                            Dim lObjRes As CRet

                            If lBCanUpdate Or lObjDokumentKsiegowy.Status = CBaseDokument.eStatusType.Ksiegi Then
                                lObjRes = lObjDokumentKsiegowy.Validate(CBaseDbObject.eValidateType.Save)

                                If lObjRes.BResult = True Then
                                    lObjDokumentKsiegowy.BeginTrans()
                                    lObjRes = lObjDokumentKsiegowy.Save
                                    If lObjRes.BResult = True Then
                                        lObjDokumentKsiegowy.CommitTrans()
                                    Else
                                        lObjDokumentKsiegowy.RollbackTrans()
                                    End If
                                Else
                                    lObjRes.MessageBox("Weryfikacja dokumentu", MsgBoxStyle.Information)
                                End If
                            End If

                            ' Only the selected row is redrawn, since a feature does not change
                            ' the amounts and so the total row stays correct.
                            FillListVItem(ListVPozycje.SelectedItems(0), lObjZapisKsiegowy)
                        Else
                            fCechaZapisu.Dispose()
                        End If
                    End If
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Opens CtlZapis over an entry row. Total rows and booked documents are ignored. With
    ''' references present, only cash-register documents may be edited, and not in their first
    ''' position. An entry whose settlement already has items cannot be edited, and the user hears a
    ''' beep. PVKlawisze then disables the structural buttons while the editor is open.
    ''' </summary>
    Private Sub StartEdit(ByVal lObjListItem As ListViewItem)
        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lBCanEdit As Boolean = True
        Dim lRefItemsExists As Boolean = (lObjDokumentKsiegowy.RefItems.Count > 0)
        Dim lBEditKasa As Boolean = False

        If lObjDokumentKsiegowy.Id > 0 And _
            lObjDokumentKsiegowy.RejestrDokumentow.Rola = CRejestrDokumentow.eRole.Kasa _
        Then
            lBEditKasa = True
        End If


        If Not IsNothing(lObjListItem.Tag) And lObjDokumentKsiegowy.Status <> CBaseDokument.eStatusType.Ksiegi Then

            Dim lObjZapisKsiegowy As CZapisKsiegowy = CType(lObjListItem.Tag, CZapisKsiegowy)

            ' Cash documents with references: the first position comes from the cash report, so it
            ' is protected. Non-cash documents with references cannot be edited at all.
            If lBEditKasa And lRefItemsExists And (lObjZapisKsiegowy.PozycjaDokumentu.Index = 0) Then Exit Sub
            If Not lBEditKasa And lRefItemsExists Then Exit Sub

            CtlZapis.Item = lObjZapisKsiegowy
            CtlZapis.FillForm()

            lObjListItem.EnsureVisible()
            '---------------------------------------------------
            CtlZapis.Top = ListVPozycje.Top + lObjListItem.GetBounds(ItemBoundsPortion.Entire).Top
            CtlZapis.Left = ListVPozycje.Left + lObjListItem.GetBounds(ItemBoundsPortion.Entire).Left + ListVPozycje.Columns(0).Width
            Dim lIntLenColumn As Integer = 0
            For lIntI As Integer = 1 To ListVPozycje.Columns.Count - 1
                lIntLenColumn += ListVPozycje.Columns(lIntI).Width()
            Next
            'uwzględnia ostatnią kolumnę
            lIntLenColumn -= CHListVPozycjeCecha.Width

            '------------------------------------------------------------------------------------------
            CtlZapis.Width = lIntLenColumn

            ' In opening-balance periods the account is fixed. Elsewhere the account can be
            ' changed only while the entry has no settlement, since the settlement is tied to that
            ' account.
            If lObjDokumentKsiegowy.Okres.Miesiac = 0 Then
                CtlZapis.TxtKonto.Enabled = False
                CtlZapis.BtDropDown.Enabled = False
            Else
                CtlZapis.TxtKonto.Enabled = IsNothing(lObjZapisKsiegowy.Rozrachunek)
                CtlZapis.BtDropDown.Enabled = IsNothing(lObjZapisKsiegowy.Rozrachunek)
            End If

            If Not IsNothing(lObjZapisKsiegowy.Rozrachunek) Then

                ' A settlement that already has items locks the whole entry. A settlement without
                ' items still allows editing the amounts.
                lBCanEdit = (lObjZapisKsiegowy.Rozrachunek.Pozycje.Count = 0)

            Else
                lBCanEdit = True
            End If

            If lBCanEdit = True Then
                CtlZapis.Visible = True
                CtlZapis.BringToFront()
                CtlZapis.Focus()
                CtlZapis.PVSetFocus(-1)
            Else
                Beep()
            End If

            PVKlawisze()

        End If

    End Sub

    ''' <summary>
    ''' Shared by the end and cancel events: hides the editor, returns focus to the list, and
    ''' re-enables the buttons that were blocked during editing.
    ''' </summary>
    Private Sub HideCtlZapis()

        CtlZapis.Visible = False
        ListVPozycje.Focus()
        PVKlawisze()

    End Sub

    Private Sub CtlZapis_EndEdit(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles CtlZapis.EndEdit

        HideCtlZapis()

    End Sub

    Private Sub CtlZapis_CancelEdit(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles CtlZapis.CancelEdit

        HideCtlZapis()

    End Sub

    ''' <summary>
    ''' Writes the edited entry back into the model at its position and entry indexes and marks the
    ''' document as changed. Instead of rebuilding the list, it redraws only the edited row and its
    ''' position's total row, found as the first total row at or after the edited row.
    ''' </summary>
    Private Sub CtlZapis_CommitEdit(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles CtlZapis.CommitEdit

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item

        Dim lObjZapisKsiegowy As CZapisKsiegowy = DirectCast(e.Item, CZapisKsiegowy)
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu = DirectCast(lObjZapisKsiegowy.Parent, CPozycjaDokumentu)
        Dim lIntListVIndex As Integer


        ' Wskaźnik na obiekt Zapis
        mvarSaveBeforeRozrachunki = True
        lObjDokumentKsiegowy.Pozycje.Item(lObjPozycjaDokumentu.Index).Zapisy(lObjZapisKsiegowy.Index) = lObjZapisKsiegowy


        lIntListVIndex = FindListVItemIndex(lObjZapisKsiegowy)
        If lIntListVIndex >= 0 Then
            FillListVItem(ListVPozycje.Items(lIntListVIndex), lObjZapisKsiegowy)
            ListVPozycje.Items(lIntListVIndex).Focused = True

            lIntListVIndex = FindListVItemIndexSuma(lIntListVIndex)

            If lIntListVIndex >= 0 Then
                FillListVItemSuma(ListVPozycje.Items(lIntListVIndex), lObjPozycjaDokumentu)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Finds an entry row by matching the position index and entry index, not the object reference,
    ''' so a copy of the entry with the same indexes still matches. Total rows are skipped. Returns
    ''' -1 when no row matches.
    ''' </summary>
    Private Function FindListVItemIndex(ByVal lObjZapis As CZapisKsiegowy) As Integer

        Dim lObjListVItem As ListViewItem
        Dim lObjZapisKsiegowy As CZapisKsiegowy
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lIntPozId As Integer
        Dim lIntZapId As Integer

        lIntPozId = DirectCast(lObjZapis.Parent, CPozycjaDokumentu).Index
        lIntZapId = lObjZapis.Index

        For Each lObjListVItem In ListVPozycje.Items

            If Not IsNothing(lObjListVItem.Tag) Then

                lObjZapisKsiegowy = CType(lObjListVItem.Tag, CZapisKsiegowy)
                lObjPozycjaDokumentu = CType(lObjZapisKsiegowy.Parent, CPozycjaDokumentu)

                If lIntPozId = lObjPozycjaDokumentu.Index And lIntZapId = lObjZapisKsiegowy.Index Then
                    Return lObjListVItem.Index
                End If

            End If

        Next

        Return -1

    End Function

    ''' <summary>
    ''' Returns the first total row (Tag Nothing) at or after the start index. Because every
    ''' position's entries are followed by its total, starting from an entry row gives that entry's
    ''' own total. Returns -1 when there is none.
    ''' </summary>
    Private Function FindListVItemIndexSuma(ByVal lIntStartSearchIndex As Integer) As Integer

        Dim lIntI As Integer

        For lIntI = lIntStartSearchIndex To ListVPozycje.Items.Count - 1
            If IsNothing(ListVPozycje.Items(lIntI).Tag) Then
                Return lIntI
            End If
        Next

        Return -1

    End Function

    ''' <summary>
    ''' Fills one entry row. The first entry of a position shows the position number (Index + 1) and
    ''' the position description. Later entries show a ditto mark in the description column. Then
    ''' come account, Wn, Ma and, where applicable, the feature column. The entry is stored in Tag,
    ''' and the other handlers rely on that.
    ''' </summary>
    Private Sub FillListVItem(ByRef lObjListVItem As ListViewItem, ByVal lObjZapisKsiegowy As CZapisKsiegowy)

        Dim lObjPozycjaDokumentu As CPozycjaDokumentu


        lObjPozycjaDokumentu = DirectCast(lObjZapisKsiegowy.Parent, CPozycjaDokumentu)

        lObjListVItem.SubItems.Clear()

        lObjListVItem.Tag = lObjZapisKsiegowy

        If lObjZapisKsiegowy.Index = 0 Then
            lObjListVItem.Text = CStr(lObjPozycjaDokumentu.Index + 1)
            lObjListVItem.SubItems.Add(lObjPozycjaDokumentu.Opis)
            lObjListVItem.Font = New Font(lObjListVItem.Font, FontStyle.Regular)
        Else
            lObjListVItem.SubItems.Add("- "" -")
        End If

        lObjListVItem.SubItems.Add(lObjZapisKsiegowy.Konto.NrKonta)

        ' An account Id of 0 or below is shown in red to flag an account that is not a stored one.
        ' UseItemStyleForSubItems must be False, or the sub-item colour would be ignored.
        If lObjZapisKsiegowy.Konto.Id <= 0 Then
            lObjListVItem.UseItemStyleForSubItems = False
            lObjListVItem.SubItems(lObjListVItem.SubItems.Count - 1).ForeColor = Color.Red
        End If

        ' Trim removes the padding that the literal spaces in the mask can leave in front of small
        ' amounts.
        lObjListVItem.SubItems.Add(Trim(Format(lObjZapisKsiegowy.KwotaWn, "### ### ##0.00")))
        lObjListVItem.SubItems.Add(Trim(Format(lObjZapisKsiegowy.KwotaMa, "### ### ##0.00")))


        ' The feature column shows the feature symbol if there is one. If the account requires a
        ' feature but none is set, it shows "Brak cechy". If the account does not use features,
        ' the column is left out.
        If Not IsNothing(lObjZapisKsiegowy.CechaZapisu) Then
            lObjListVItem.SubItems.Add(lObjZapisKsiegowy.CechaZapisu.PelnySymbol)
        ElseIf IsNothing(lObjZapisKsiegowy.CechaZapisu) And Not IsNothing(CType(lObjZapisKsiegowy.Konto, CKonto).GrupaCechyZapisu) Then
            lObjListVItem.SubItems.Add("Brak cechy")
        End If

        ' State image 0 marks settlement accounts, and -1 clears the image when a reused row no
        ' longer needs it.
        If lObjZapisKsiegowy.Konto.Rozrachunkowe Then
            lObjListVItem.StateImageIndex = 0
        Else
            lObjListVItem.StateImageIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Fills a total row. Tag Nothing is what marks it as a total elsewhere. It is grey when Wn
    ''' equals Ma, and always grey in opening-balance documents with NrKontaBo. Otherwise it is red;
    ''' for example, Wn 100.00 and Ma 80.00 show red.
    ''' </summary>
    Private Sub FillListVItemSuma(ByRef lObjListVItem As ListViewItem, ByVal lObjPozycjaDokumentu As CPozycjaDokumentu)

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lCurSumaWn As Decimal = 0
        Dim lCurSumaMa As Decimal = 0


        lObjListVItem.SubItems.Clear()

        lObjListVItem.Tag = Nothing

        lObjListVItem.BackColor = Color.WhiteSmoke

        lObjListVItem.Text = ""
        lObjListVItem.SubItems.Add("Razem:")
        lObjListVItem.Font = New Font(lObjListVItem.Font, FontStyle.Bold)
        lObjListVItem.SubItems.Add("")

        lCurSumaWn = lObjPozycjaDokumentu.SumaWn
        lCurSumaMa = lObjPozycjaDokumentu.SumaMa

        lObjListVItem.SubItems.Add(Trim(Format(lCurSumaWn, "### ### ##0.00")))
        lObjListVItem.SubItems.Add(Trim(Format(lCurSumaMa, "### ### ##0.00")))

        If lCurSumaWn = lCurSumaMa Or (lObjDokumentKsiegowy.Okres.Miesiac = 0 And lObjDokumentKsiegowy.NrKontaBo <> "") Then
            lObjListVItem.ForeColor = Color.Gray
        Else
            lObjListVItem.ForeColor = Color.Red
        End If

        lObjListVItem.StateImageIndex = 1

    End Sub

    ''' <summary>
    ''' Selecting an entry row passes its account to CtlSumaZapisow. Selecting a total row keeps the
    ''' account shown before. Buttons are refreshed because Delete depends on the selection.
    ''' </summary>
    Private Sub ListVPozycje_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVPozycje.SelectedIndexChanged

        If ListVPozycje.SelectedItems.Count > 0 Then
            If Not IsNothing(ListVPozycje.SelectedItems(0).Tag) Then
                CtlSumaZapisow.AktKonto = CType(DirectCast(ListVPozycje.SelectedItems(0).Tag, CZapisKsiegowy).Konto, CKonto)
            End If
        End If

        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Adds an empty entry to an existing position and inserts its row at the given list index.
    ''' When the position's first entry is on Wn, the new entry gets PozostalaKwotaMa on Ma, and
    ''' when it is on Ma, it gets PozostalaKwotaWn on Wn. If the first entry has no amount, the new
    ''' entry starts empty.
    ''' </summary>
    Private Sub AddZapis(ByVal lObjPozycjaDokumentu As CPozycjaDokumentu, ByVal lListVIndexPos As Integer)

        Dim lObjZapisKsiegowy As CZapisKsiegowy
        Dim lObjListVItem As ListViewItem


        ' Wskaźnik że trzeba potem sprawdzić czy trzeba zapisać dokument
        ' przed wykonaniem rozrachunków
        mvarSaveBeforeRozrachunki = True

        lObjZapisKsiegowy = New CZapisKsiegowy

        If lObjPozycjaDokumentu.Zapisy.Count > 0 Then
            If lObjPozycjaDokumentu.Zapisy(0).KwotaWn <> 0 Then
                lObjZapisKsiegowy.KwotaMa = lObjPozycjaDokumentu.Zapisy.PozostalaKwotaMa()
            ElseIf lObjPozycjaDokumentu.Zapisy(0).KwotaMa <> 0 Then
                lObjZapisKsiegowy.KwotaWn = lObjPozycjaDokumentu.Zapisy.PozostalaKwotaWn()
            End If
        End If

        lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

        lObjListVItem = New ListViewItem
        ListVPozycje.SuspendLayout()

        FillListVItem(lObjListVItem, lObjZapisKsiegowy)
        ListVPozycje.Items.Insert(lListVIndexPos, lObjListVItem)

        ListVPozycje.Focus()

        lObjListVItem.EnsureVisible()
        lObjListVItem.Selected = True
        lObjListVItem.Focused = True

        ListVPozycje.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Adds a position with one entry, optionally preset to an account, then rebuilds the list with
    ''' that entry selected. The description is copied from TxtTresc, or in opening-balance
    ''' documents it is "BO " followed by the period's year.
    ''' </summary>
    Private Sub AddPozycja(Optional ByVal lStrNrKonta As String = "")

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lObjZapisKsiegowy As CZapisKsiegowy


        ' Wskaźnik że trzeba potem sprawdzić czy trzeba zapisać dokument
        ' przed wykonaniem rozrachunków
        mvarSaveBeforeRozrachunki = True

        lObjPozycjaDokumentu = New CPozycjaDokumentu

        If lObjDokumentKsiegowy.NrKontaBo = "" Then
            lObjPozycjaDokumentu.Opis = TxtTresc.Text
        Else
            lObjPozycjaDokumentu.Opis = "BO " & CStr(lObjDokumentKsiegowy.Okres.Rok)
        End If


        lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)


        lObjZapisKsiegowy = New CZapisKsiegowy

        If lStrNrKonta <> "" Then
            lObjZapisKsiegowy.Konto = New CKonto(lStrNrKonta, Nothing)
        End If

        lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

        FillListV(lObjPozycjaDokumentu.Index, lObjZapisKsiegowy.Index)

        ListVPozycje.Focus()

    End Sub

    ''' <summary>
    ''' Removes the selected entry, or the whole position when the selected entry is its first one.
    ''' The button is enabled only when a single entry row is selected, and that is what the cast of
    ''' Tag below relies on. Deleting is refused for the protected first position of a cash document
    ''' and for saved entries whose settlement already has items.
    ''' </summary>
    Private Sub BtDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDelete.Click

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lObjZapis As CZapisKsiegowy

        Dim lIntIndexLPozycja As Integer
        Dim lRet As New CRet
        Dim lBEditKasa As Boolean = False
        Dim lRefItemsExists As Boolean = (lObjDokumentKsiegowy.RefItems.Count > 0)

        If lObjDokumentKsiegowy.Id > 0 And _
            lObjDokumentKsiegowy.RejestrDokumentow.Rola = CRejestrDokumentow.eRole.Kasa _
        Then
            lBEditKasa = True
        End If

        lObjZapis = DirectCast(ListVPozycje.SelectedItems(0).Tag, CZapisKsiegowy)
        lObjPozycjaDokumentu = DirectCast(lObjZapis.Parent, CPozycjaDokumentu)


        ' 2009.04
        If lRet.BResult Then
            If lBEditKasa And lRefItemsExists And (lObjZapis.PozycjaDokumentu.Index = 0) Then
                lRet = New CRet(False, "Nie można usunąć pozycji pochodzącej z raportu kasowego!")
            End If
        End If

        ' Entry index 0 is the row that shows the position number and description, so deleting it
        ' removes the whole position. Any other index removes just that entry.
        If lObjZapis.Index > 0 Then

            If lRet.BResult = True Then
                If lObjZapis.Id > 0 AndAlso Not IsNothing(lObjZapis.Rozrachunek) Then
                    If lObjZapis.Rozrachunek.Pozycje.Count > 0 Then
                        lRet = New CRet(False, "Nie można usunąć pozycji dla której wypełnione są rozrachunki.")
                    End If
                End If
            End If

            If lRet.BResult Then
                mvarSaveBeforeRozrachunki = True
                lObjPozycjaDokumentu.Zapisy.Remove(lObjZapis)

                lIntIndexLPozycja = ListVPozycje.SelectedItems(0).Index()
                ' After the row is removed, the row above it is selected. Since the entry index
                ' was above 0, that row is another entry of the same position.
                ListVPozycje.SelectedItems(0).Remove()
                ListVPozycje.Items(lIntIndexLPozycja - 1).Selected = True

            Else
                lRet.MessageBox("", MsgBoxStyle.Information)
            End If

        Else
            ' For a whole position, only saved positions are checked for settlements. An unsaved
            ' position cannot have stored settlement items.
            If lObjPozycjaDokumentu.Id > 0 Then
                For Each lObjZapis In lObjPozycjaDokumentu.Zapisy
                    If lObjZapis.Id > 0 AndAlso Not IsNothing(lObjZapis.Rozrachunek) Then
                        If lObjZapis.Rozrachunek.Pozycje.Count > 0 Then
                            lRet = New CRet(False, "Nie można usunąć pozycji dla której wypełnione są rozrachunki.")
                            Exit For
                        End If
                    End If
                Next
            End If

            If lRet.BResult = True Then
                mvarSaveBeforeRozrachunki = True
                lObjDokumentKsiegowy.Pozycje.Remove(lObjPozycjaDokumentu)

                ' The list is rebuilt with the position before the removed one selected, or with
                ' the first position when nothing precedes it.
                If lObjPozycjaDokumentu.Index - 1 >= 0 Then
                    FillListV(lObjPozycjaDokumentu.Index - 1, 0)
                Else
                    FillListV(0, 0)
                End If

            Else
                lRet.MessageBox("", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' When focus enters the list with nothing selected, the first row is selected, so Enter and F2
    ''' have a row to work on.
    ''' </summary>
    Private Sub ListVPozycje_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVPozycje.Enter

        If ListVPozycje.SelectedItems.Count = 0 And ListVPozycje.Items.Count > 0 Then
            ListVPozycje.Items(0).Focused = True
            ListVPozycje.Items(0).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' The settlements menu item is enabled only for a single selected entry on a settlement
    ''' account whose Wn minus Ma is not zero, in a document not booked. For example, Wn 50 and Ma
    ''' 50 leaves it disabled, while Wn 50 and Ma 0 enables it.
    ''' </summary>
    Private Sub CtxMnuRozach_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuRozach.Popup

        Dim lObjZapis As CZapisKsiegowy
        Dim lObjDokKs As CDokumentKsiegowy = Item
        Dim lBRozliczenia As Boolean = True

        If lObjDokKs.Status = CBaseDokument.eStatusType.Ksiegi Then
            lBRozliczenia = False
        End If

        If ListVPozycje.SelectedItems.Count = 1 AndAlso Not IsNothing(ListVPozycje.SelectedItems(0).Tag) Then
            lObjZapis = CType(ListVPozycje.SelectedItems(0).Tag, CZapisKsiegowy)
            If lObjZapis.Konto.Rozrachunkowe = False Or lObjZapis.KwotaWn - lObjZapis.KwotaMa = 0 Then
                lBRozliczenia = False
            End If
        Else
            lBRozliczenia = False
        End If

        CtxMnuRozachRozliczenia.Enabled = lBRozliczenia

    End Sub

    ''' <summary>
    ''' True when there are unsaved changes or the document has never been saved (Id = 0). The
    ''' settlements window works from ObjApp.Db rather than from this in-memory document.
    ''' </summary>
    Private ReadOnly Property SaveBeforeRozrachunki() As Boolean
        Get

            Dim lObjDokKs As CDokumentKsiegowy = Item

            Return mvarSaveBeforeRozrachunki Or (lObjDokKs.Id = 0)

        End Get
    End Property

    ''' <summary>
    ''' When the settlements window closes, the document is reloaded from the database with Fill,
    ''' because settlements changed there are not in the objects shown here. The list is then
    ''' rebuilt, keeping the selection by position and entry index.
    ''' </summary>
    Private Sub fRozrachunkiKonta_PVFormEvent(ByVal sender As Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fRozrachunkiKonta.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                fRozrachunkiKonta = Nothing

                Dim lObjDokKs As CDokumentKsiegowy = Item

                Dim lRet As CRet = DirectCast(Item, CDokumentKsiegowy).Fill(lObjDokKs.Id)

                If lRet.BResult Then

                    If ListVPozycje.SelectedItems.Count = 1 AndAlso Not IsNothing(ListVPozycje.SelectedItems(0).Tag) Then

                        With DirectCast(ListVPozycje.SelectedItems(0).Tag, CZapisKsiegowy)
                            FillListV(.PozycjaDokumentu.Index, .Index)
                        End With

                    Else
                        FillListV(0, 0)
                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Marks the document as changed and refreshes the buttons. It has no Handles clause, so it
    ''' runs only for events attached to it with AddHandler.
    ''' </summary>
    Private Sub Control_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        mvarSaveBeforeRozrachunki = True

        PVKlawisze()

    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        MyBase.WndProc(m)

    End Sub

    ''' <summary>
    ''' Events from the VAT window. Close releases the reference. Add or update attaches the
    ''' returned VAT document and refreshes its totals. If the list is still empty and the VAT
    ''' document has items, a purchase posting is generated from it automatically.
    ''' </summary>
    Private Sub fDokumentVat_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fDokumentVat.PVFormEvent

        Dim lObjDokKs As CDokumentKsiegowy = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fDokumentVat = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjDokKs.DokumentVat = DirectCast(e.Item, CDokumentVat)
                FillTxtVat()
                If (ListVPozycje.Items.Count = 0) And (lObjDokKs.DokumentVat.Pozycje.Count > 0) Then
                    Call AddPozycjaFromRejestrVat()
                End If
        End Select

        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Adds or removes the linked VAT document. To add, an unsaved accounting document is saved
    ''' first, because the new CDokumentVat is created from it. The VAT document copies the number
    ''' and the document date, which is used as both its document and event date. Removing asks
    ''' first, with No as the default button. A stored VAT document is deleted in its own
    ''' transaction, and an unsaved one is simply detached.
    ''' </summary>
    Private Sub BtVatAddDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVatAddDelete.Click

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item

        Dim lObjRet As New CRet
        Dim lObjPozycjaSlownika As CPozycjaSlownika

        If IsNothing(lObjDokumentKsiegowy.DokumentVat) Then

            If lObjDokumentKsiegowy.Id = 0 Then
                ' Trzeba zapisać żeby móc wstawić dokument na przesłanie
                lObjRet = PVButtonClick("SAVE")

                If Not lObjRet.BResult Then
                    MsgBox("Nie można zapisać dokumentu księgowego", MsgBoxStyle.Exclamation, "Zapisywanie dokumentu księgowego")
                End If
            End If

            ' When no save was needed, lObjRet is still the CRet created at the top and its
            ' BResult decides. No second VAT window opens while one is already open.
            If lObjRet.BResult And IsNothing(fDokumentVat) Then
                Dim lObjDokumentVat As New CDokumentVat(lObjDokumentKsiegowy)

                lObjDokumentVat.DataDokumentu = lObjDokumentKsiegowy.DataDokumentu
                lObjDokumentVat.DataZdarzenia = lObjDokumentKsiegowy.DataDokumentu
                lObjDokumentVat.NrDokumentu = lObjDokumentKsiegowy.NrDokumentu

                ' The KSeF marker and number are set only when the box is ticked and a number was
                ' typed.
                If Me.ChkKsef.Checked = True And Me.TxtNrKsef.Text <> "" Then
                    lObjDokumentVat.ZnacznikKsef = CDokumentVat.EZnacznikKsef.NrKsef
                    lObjDokumentVat.KsefNumber = Me.TxtNrKsef.Text
                End If


                ' The VAT document's dictionary entry is preset from the first dictionary entry
                ' found in the accounting document, if there is one.
                lObjPozycjaSlownika = lObjDokumentKsiegowy.GetFirstPozycjaSlownika

                If Not IsNothing(lObjPozycjaSlownika) Then
                    lObjDokumentVat.PozycjaSlownika = New CPozycjaSlownika(lObjPozycjaSlownika.Id)
                End If

                fDokumentVat = New frmDokumentVat

                fDokumentVat.Item = lObjDokumentVat
                fDokumentVat.Show()
                fDokumentVat.PVSetFocus("DEFAULT")

            End If

        Else
            If CType(lObjDokumentKsiegowy.DokumentVat, CDokumentVat).Id > 0 Then
                If MsgBox("Usunąć dokument z rejestru vat?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Dokument vat") _
                  = MsgBoxResult.Yes Then
                    lObjDokumentKsiegowy.DokumentVat.BeginTrans()
                    lObjRet = lObjDokumentKsiegowy.DokumentVat.Delete()
                    If lObjRet.BResult Then
                        lObjDokumentKsiegowy.DokumentVat.CommitTrans()
                        lObjDokumentKsiegowy.DokumentVat = Nothing
                    Else
                        lObjDokumentKsiegowy.DokumentVat.RollbackTrans()
                    End If
                End If
            Else
                lObjDokumentKsiegowy.DokumentVat = Nothing
            End If

            FillTxtVat()

            PVKlawisze()
        End If

    End Sub

    ''' <summary>
    ''' Opens the linked VAT document for viewing or editing, unless a VAT window is already open.
    ''' </summary>
    Private Sub BtVatOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVatOpen.Click

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item

        If Not IsNothing(lObjDokumentKsiegowy.DokumentVat) Then
            If IsNothing(fDokumentVat) Then
                'czy jest rozpoczety/nie
                fDokumentVat = New frmDokumentVat
                fDokumentVat.Item = lObjDokumentKsiegowy.DokumentVat
                fDokumentVat.Show()
                fDokumentVat.PVSetFocus("DEFAULT")
            End If
        End If

    End Sub

    ''' <summary>
    ''' When the document date loses focus, the date is checked against the period. For unsaved
    ''' documents, a date that matches the period is also copied into the event date and the payment
    ''' term. A mismatching date leaves them unchanged.
    ''' </summary>
    Private Sub DtDataDokumentu_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDataDokumentu.LostFocus

        Dim lObjRet As CRet = Nothing
        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item


        lObjRet = CheckDataIOkres()

        If lObjRet.BResult And lObjDokumentKsiegowy.Id <= 0 Then
            DtDataZdarzenia.Value = DtDataDokumentu.Value
            DtTerminPlatnosci.Value = DtDataDokumentu.Value
        End If

    End Sub

    ''' <summary>
    ''' Compares the document date's year and month with those of the selected period. On a mismatch
    ''' it shows a warning and returns False, but it changes nothing. While PVFilling is True it
    ''' does no check and returns the default CRet.
    ''' </summary>
    Private Function CheckDataIOkres() As CRet

        Dim lRet As New CRet
        Dim lObjOkres As COkres
        Dim lDtData As Date


        If PVFilling = False Then
            If Not IsNothing(CboOkres.SelectedItem) And IsDate(DtDataDokumentu.Value) Then
                lObjOkres = New COkres(DirectCast(CboOkres.SelectedItem, CListItem).Id)
                lDtData = DtDataDokumentu.Value
                If (Year(lDtData) <> lObjOkres.Rok) Or (Month(lDtData) <> lObjOkres.Miesiac) Then
                    MsgBox("Data dokumentu i okres księgowy mogą być niezgodne!")
                    lRet = New CRet(False)
                End If
            End If
        End If

        Return lRet

    End Function

    ''' <summary>
    ''' Choosing another period checks it against the current document date, and any result is only
    ''' shown as a warning.
    ''' </summary>
    Private Sub CboOkres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOkres.SelectedIndexChanged

        CheckDataIOkres()

    End Sub

    ''' <summary>
    ''' Opens the amount-template picker, unless it is already open. The chosen template comes back
    ''' through fWzorzecKsKwota_PVFormEvent.
    ''' </summary>
    Private Sub BtWzorzec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtWzorzec.Click


        If IsNothing(fWzorzecKsKwota) Then

            fWzorzecKsKwota = New frmWzorzecKsKwota
            fWzorzecKsKwota.Item = New CWzorzecKsKwota
            fWzorzecKsKwota.Show()
            fWzorzecKsKwota.PVSetFocus("DEFAULT")
        End If

    End Sub

    ''' <summary>
    ''' Builds a posting from a purchase VAT document. If a position whose first entry is on the
    ''' dictionary account already exists, that position is selected instead; with several such
    ''' positions, the last one wins. Otherwise a new position is built with gross on Ma of the
    ''' dictionary account, deductible VAT per rate on Wn of that rate's input-VAT account, and net
    ''' plus non-deductible VAT on Wn of an empty account. Sales registers produce nothing.
    ''' </summary>
    Private Sub AddPozycjaFromRejestrVat()

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu = Nothing
        Dim lObjZapisKsiegowy As CZapisKsiegowy = Nothing
        Dim lObjPozycja As CPozycjaDokumentu

        If Not IsNothing(lObjDokumentKsiegowy.DokumentVat) Then
            Select Case lObjDokumentKsiegowy.DokumentVat.RejestrVat.Rodzaj
                Case CRejestrVat.eRodzajVat.Zakup
                    For Each lObjPozycja In lObjDokumentKsiegowy.Pozycje
                        If lObjPozycja.Zapisy.Count > 0 Then
                            If Not IsNothing(lObjPozycja.Zapisy(0).Konto) Then
                                If lObjPozycja.Zapisy(0).Konto.NrKonta = lObjDokumentKsiegowy.DokumentVat.PozycjaSlownikaNrKonta Then
                                    lObjPozycjaDokumentu = lObjPozycja
                                End If
                            End If
                        End If
                    Next

                    If IsNothing(lObjPozycjaDokumentu) Then

                        lObjPozycjaDokumentu = New CPozycjaDokumentu(lObjDokumentKsiegowy)
                        lObjPozycjaDokumentu.Opis = TxtTresc.Text
                        lObjZapisKsiegowy = Nothing
                        lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                        lObjZapisKsiegowy.Konto = New CKonto(lObjDokumentKsiegowy.DokumentVat.PozycjaSlownikaNrKonta, "")
                        lObjZapisKsiegowy.KwotaMa = lObjDokumentKsiegowy.DokumentVat.WrBrutto
                        lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

                        Dim lCurNetto As Decimal = 0
                        Dim lCurVat As Decimal = 0
                        ' SumyWgStawekVat groups the VAT items by rate, so one VAT entry is
                        ' created per rate with deductible VAT, and rates without deductible VAT
                        ' add none.
                        Dim lObjPDVCollection As CPozycjeDokumentuVat = lObjDokumentKsiegowy.DokumentVat.SumyWgStawekVat()

                        For Each lObjPDV As CPozycjaDokumentuVat In lObjPDVCollection

                            'Jeżeli jest do odliczenia VAT to robie odpowiedni zapis
                            If lObjPDV.WrVatDoOdliczenia <> 0 Then
                                lObjZapisKsiegowy = Nothing
                                lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                                ' When a rate has no input-VAT account, the entry gets an empty
                                ' CKonto. FillListVItem then shows its account in red until the
                                ' user sets one.
                                If Not IsNothing(lObjPDV.StawkaVat.KontoVatNaliczony) Then
                                    lObjZapisKsiegowy.Konto = lObjPDV.StawkaVat.KontoVatNaliczony

                                Else
                                    lObjZapisKsiegowy.Konto = New CKonto
                                End If

                                lObjZapisKsiegowy.KwotaWn = lObjPDV.WrVatDoOdliczenia
                                lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)
                            End If

                            lCurNetto += lObjPDV.WrNetto
                            lCurVat += (lObjPDV.WrVat - lObjPDV.WrVatDoOdliczenia)

                        Next lObjPDV

                        ' Remaining cost entry. For example, net 100.00 and VAT 23.00 with 11.50
                        ' deductible give Ma 123.00, Wn 11.50 and Wn 100.00 + 11.50 = 111.50, so
                        ' Wn totals 123.00. With full deduction it is Wn 23.00 and Wn 100.00.
                        lObjZapisKsiegowy = Nothing
                        lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                        lObjZapisKsiegowy.Konto = New CKonto
                        lObjZapisKsiegowy.KwotaWn = lCurNetto + lCurVat
                        lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)


                        lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)

                        ' The list is rebuilt with the cost entry selected, since its account is
                        ' the one the user still has to fill in.
                        FillListV(lObjPozycjaDokumentu.Index, lObjZapisKsiegowy.Index)

                        ' Ustaw Focus na liście
                        ListVPozycje.Select()
                    Else
                        FillListV(lObjPozycjaDokumentu.Index, 0)
                    End If

                    PVKlawisze()

                Case CRejestrVat.eRodzajVat.Sprzedaz

            End Select
        End If

    End Sub

    Private Sub BtVatNewPozycja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVatNewPozycja.Click

        AddPozycjaFromRejestrVat()

    End Sub

    ''' <summary>
    ''' Saves the document as a new amount template (Typ Kwoty) named after the description. Each
    ''' position becomes a template position sorted by its index, and each entry becomes a template
    ''' line with its account, side, amount and Wskaznik 1. One entry with no amount on either side
    ''' aborts the whole operation before anything is saved.
    ''' </summary>
    Private Sub BtSaveAsWzorzec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSaveAsWzorzec.Click

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lObjZapisKsiegowy As CZapisKsiegowy

        'Nowy wzorzec ze wzorca kwot
        Dim lObjWzorzecKwot As New CWzorzecKs
        lObjWzorzecKwot.Nazwa = lObjDokumentKsiegowy.Tresc
        lObjWzorzecKwot.Typ = CWzorzecKs.ETyp.Kwoty


        'Tworzę pozycje i zapisy wzorca
        Dim lObjPozycjaWzorcaKs As CPozycjaWzorcaKs
        Dim lObjZapisWzorcaKs As CZapisWzorcaKs
        Dim lEnWnMa As CApp.WnMa


        For Each lObjPozycjaDokumentu In lObjDokumentKsiegowy.Pozycje

            lObjPozycjaWzorcaKs = Nothing
            lObjPozycjaWzorcaKs = New CPozycjaWzorcaKs(lObjWzorzecKwot)
            lObjPozycjaWzorcaKs.Nazwa = lObjPozycjaDokumentu.Opis
            lObjPozycjaWzorcaKs.Sort = lObjPozycjaDokumentu.Index

            For Each lObjZapisKsiegowy In lObjPozycjaDokumentu.Zapisy

                If lObjZapisKsiegowy.KwotaWn = 0 And lObjZapisKsiegowy.KwotaMa = 0 Then
                    MsgBox("Nie można zapisać wzorca na podstawie dokumentu, w którym są pozycje bez kwot.", MsgBoxStyle.Exclamation, "Zapis wzorca")
                    Exit Sub
                End If

                lObjZapisWzorcaKs = Nothing
                lObjZapisWzorcaKs = New CZapisWzorcaKs(lObjPozycjaWzorcaKs)
                lObjZapisWzorcaKs.Index = lObjZapisKsiegowy.Index

                ' The side is taken from the first non-zero amount, checking Wn first. An entry
                ' with amounts on both sides keeps only Wn.
                If lObjZapisKsiegowy.KwotaWn <> 0 Then
                    lEnWnMa = CApp.WnMa.Wn
                    lObjZapisWzorcaKs.Kwota = lObjZapisKsiegowy.KwotaWn
                Else
                    lEnWnMa = CApp.WnMa.Ma
                    lObjZapisWzorcaKs.Kwota = lObjZapisKsiegowy.KwotaMa
                End If

                lObjZapisWzorcaKs.NrKonta = lObjZapisKsiegowy.Konto.NrKonta
                lObjZapisWzorcaKs.Wskaznik = 1
                lObjZapisWzorcaKs.Strona = lEnWnMa

                lObjPozycjaWzorcaKs.Zapisy.Add(lObjZapisWzorcaKs)

            Next

            lObjWzorzecKwot.Pozycje.Add(lObjPozycjaWzorcaKs)

        Next lObjPozycjaDokumentu

        ' A failed save is reported to the user as the template name probably being taken already.
        Dim lRet As CRet = lObjWzorzecKwot.Save

        If lRet.BResult Then

            MsgBox("Utworzono nowy wzorzec pod nazwą: " & lObjWzorzecKwot.Nazwa & ".", MsgBoxStyle.Information, "Zapis wzorca")
        Else
            MsgBox("Nie można zapisać. Wzorzec '" & lObjWzorzecKwot.Nazwa & "' prawdopodobnie już istnieje.", MsgBoxStyle.Exclamation, "Zapis wzorca")
        End If

    End Sub

    ''' <summary>
    ''' When a template is chosen, CreatePozycjeDokumentu adds its positions to the document, scaled
    ''' by the amount entered. The list is rebuilt with the previously selected entry still
    ''' selected, by its indexes. An empty description takes the template name.
    ''' </summary>
    Private Sub fWzorzecKsKwota_PVFormEvent(ByVal sender As Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fWzorzecKsKwota.PVFormEvent
        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lObjWzorzecKsKwota As CWzorzecKsKwota
        Dim lObjZapis As CZapisKsiegowy = Nothing
        Dim lIntIndexL As Integer = 0

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                lObjWzorzecKsKwota = DirectCast(e.Item, CWzorzecKsKwota)

                If Not IsNothing(lObjWzorzecKsKwota.Wzorzec) Then

                    If ListVPozycje.SelectedItems.Count > 0 Then
                        ' When a total row is selected, its Tag is Nothing and so is lObjZapis,
                        ' which leads to FillListV(0, 0) below.
                        lObjZapis = DirectCast(ListVPozycje.SelectedItems(0).Tag, CZapisKsiegowy)
                    End If

                    lObjWzorzecKsKwota.Wzorzec.CreatePozycjeDokumentu(lObjDokumentKsiegowy, lObjWzorzecKsKwota.Kwota)

                    If Not IsNothing(lObjZapis) Then
                        FillListV(lObjZapis.PozycjaDokumentu.Index, lObjZapis.Index)
                    Else
                        FillListV(0, 0)
                    End If

                    ListVPozycje.Focus()

                    If Trim(TxtTresc.Text) = "" Then
                        TxtTresc.Text = lObjWzorzecKsKwota.Wzorzec.Nazwa
                    End If

                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                fWzorzecKsKwota = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' Opens the cost-template window, unless it is already open. The result arrives in
    ''' fWzorzecKosztow_PVFormEvent.
    ''' </summary>
    Private Sub BtWzorzecKosztow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtWzorzecKosztow.Click


        If IsNothing(fWzorzecKosztow) Then

            fWzorzecKosztow = New frmWzorzecKosztow
            fWzorzecKosztow.Item = New CWzorzecKosztow
            fWzorzecKosztow.Show()
            fWzorzecKosztow.PVSetFocus("DEFAULT")
        End If

    End Sub

    ''' <summary>
    ''' AppendToDokKs adds a position built from the cost template to the document and returns it. A
    ''' blank position description takes the document description, and the list is rebuilt with that
    ''' position's first entry selected.
    ''' </summary>
    Private Sub fWzorzecKosztow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fWzorzecKosztow.PVFormEvent

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjWzorzecKoszty As CWzorzecKosztow = CType(e.Item, CWzorzecKosztow)
                Dim lObjPozycjaDokumentu As CPozycjaDokumentu = lObjWzorzecKoszty.AppendToDokKs(lObjDokumentKsiegowy)

                If lObjPozycjaDokumentu.Opis = "" Then
                    lObjPozycjaDokumentu.Opis = TxtTresc.Text
                End If

                If Not IsNothing(lObjPozycjaDokumentu) Then
                    FillListV(lObjPozycjaDokumentu.Index, 0)
                End If

                ListVPozycje.Focus()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fWzorzecKosztow = Nothing
        End Select

        PVKlawisze()

    End Sub

    Private Sub frmDokumentKsiegowy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKontPrzeksR = Nothing
        fPlanKontPrzeksM = Nothing
    End Sub

    ''' <summary>
    ''' Yearly rebooking of the picked account. For an account with analytical sub-accounts,
    ''' balances are accumulated from the opening-balance period up to the document's period. Wn
    ''' balances and Ma balances are each moved in a separate position, with one total entry on an
    ''' empty account. An analytical account with no sub-account list is moved in a single position
    ''' instead.
    ''' </summary>
    Private Sub fPlanKontPrzeksR_PVFormEvent(ByVal sender As System.Object, ByVal e As torlerel.CFormEvent) Handles fPlanKontPrzeksR.PVFormEvent

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lObjKonto As CKonto
        Dim lObjWybraneKonto As CKonto
        Dim lObjAllAnalCollection As Collection
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lObjZapisKsiegowy As CZapisKsiegowy
        Dim lObjZapis As CZapisKsiegowy
        Dim lCurSumaWn As Decimal = 0
        Dim lCurSaldoWn As Decimal = 0
        Dim lObjInfoKonta As CInfoKonta
        Dim lCurSumaMa As Decimal = 0
        Dim lCurSaldoMa As Decimal = 0


        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK


                ' GetAllAnal returns the analytical accounts under the picked account. An empty
                ' collection means the else-branch below handles the picked account on its own.
                lObjWybraneKonto = DirectCast(e.Item, CKonto)
                'Ustawiam kolekcję ze wszystkich kont analitykę od konta syntetycznego wybranego w formularzu
                lObjAllAnalCollection = lObjWybraneKonto.GetAllAnal()

                'Jeżeli jest tylko jeden element w kolekcji to lObjWybraneKonto jest kontem analitycznym
                'gdyby było syntetyczne, kolekcja ma dwa obiekty (od analitycznego wyzej)
                If lObjAllAnalCollection.Count > 0 Then

                    ' Wstawiam stronę MA i WN na konta analityczne. Kolejnośc nie ma znaczenia.

                    '1.Dekretuję na stronę Ma (czyli wstawiam do kolekcji zapisy z kwotami Wn).

                    ' Przypisywanie wstępnych informacji przed wypełnieniem
                    lObjPozycjaDokumentu = New CPozycjaDokumentu
                    lObjPozycjaDokumentu.Opis = "Przeksięgowanie"

                    ' Tworzenie zapisu
                    lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                    ' The first entry stays on an empty account and later receives the total as
                    ' the counter-entry. The user has to set its account before saving.
                    lObjZapisKsiegowy.Konto = New CKonto

                    ' Dodawanie zapisu do tego co ma być
                    lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

                    ' Wypełnianie z pętli właściwymi danymi
                    lCurSaldoWn = 0
                    For Each lObjKonto In lObjAllAnalCollection

                        If lObjKonto.Analityczne = True Then

                            lObjInfoKonta = New CInfoKonta(lObjKonto, ObjApp.Okresy.ItemBo, lObjDokumentKsiegowy.Okres)

                            ' Only positive Wn balances are moved off, each with an Ma entry of
                            ' the same amount. For example, Wn balances of 300 and 200 give Ma
                            ' entries of 300 and 200 and a Wn total of 500.
                            lCurSumaWn = lObjInfoKonta.Saldo(CWnMa.eStrona.Wn).KwotaWn

                            If lCurSumaWn > 0 Then
                                lCurSaldoWn = lCurSaldoWn + lCurSumaWn

                                lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentu)
                                lObjZapis.Konto = lObjKonto
                                lObjZapis.KwotaMa = lCurSumaWn

                                lObjPozycjaDokumentu.Zapisy.Add(lObjZapis)
                            End If

                        End If

                    Next

                    ' A position with no positive balances is discarded without being added. Its
                    ' first-entry total is set only here, once the sum is known.
                    If lCurSaldoWn > 0 Then
                        lObjZapisKsiegowy.KwotaWn = lCurSaldoWn

                        lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)

                        If Not IsNothing(lObjPozycjaDokumentu) Then
                            FillListV(lObjPozycjaDokumentu.Index, 0)
                        End If

                        ListVPozycje.Focus()
                    End If

                    '2.Dekretuję na stronę Wn (czyli wstawiam do kolekcji zapisy z kwotami Ma).

                    ' Przypisywanie wstępnych informacji przed wypełnieniem
                    lObjPozycjaDokumentu = New CPozycjaDokumentu
                    lObjPozycjaDokumentu.Opis = "Przeksięgowanie"

                    ' Tworzenie zapisu
                    lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                    lObjZapisKsiegowy.Konto = New CKonto

                    ' Dodawanie zapisu do tego co ma być
                    lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

                    ' Wypełnianie z pętli właściwymi danymi
                    lCurSaldoMa = 0
                    For Each lObjKonto In lObjAllAnalCollection

                        If lObjKonto.Analityczne = True Then

                            lObjInfoKonta = New CInfoKonta(lObjKonto, ObjApp.Okresy.ItemBo, lObjDokumentKsiegowy.Okres)
                            ' The same for Ma balances, moved with Wn entries. For example, a
                            ' sub-account with an Ma balance of 50 gives Wn 50, and the
                            ' empty-account entry gets Ma 50.
                            lCurSumaMa = lObjInfoKonta.Saldo(CWnMa.eStrona.Ma).KwotaMa

                            If lCurSumaMa > 0 Then
                                lCurSaldoMa = lCurSaldoMa + lCurSumaMa

                                lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentu)
                                lObjZapis.Konto = lObjKonto
                                lObjZapis.KwotaWn = lCurSumaMa

                                lObjPozycjaDokumentu.Zapisy.Add(lObjZapis)
                            End If

                        End If

                    Next

                    If lCurSaldoMa > 0 Then
                        lObjZapisKsiegowy.KwotaMa = lCurSaldoMa
                        lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)

                        If Not IsNothing(lObjPozycjaDokumentu) Then
                            FillListV(lObjPozycjaDokumentu.Index, 0)
                        End If

                        ListVPozycje.Focus()
                    End If

                    ' The warning appears only when neither side had anything to move.
                    If lCurSaldoWn = 0 And lCurSaldoMa = 0 Then
                        MsgBox("Brak sald do przeksięgowania.", MsgBoxStyle.Exclamation, "Przeksięgowania automatyczne")
                    End If

                Else
                    ' Nie ma konta syntetycznego

                    If lObjWybraneKonto.Analityczne = True Then
                        ' A single analytical account is moved using its default-side balance. If
                        ' the Wn amount is non-zero, it is moved with the empty-account entry on
                        ' Wn and the account on Ma. Otherwise the Ma amount is moved the other way
                        ' round.
                        lObjInfoKonta = New CInfoKonta(lObjWybraneKonto, ObjApp.Okresy.ItemBo, lObjDokumentKsiegowy.Okres)

                        Dim lCurSumaWnB As Decimal = lObjInfoKonta.Saldo(CWnMa.eStrona.Default).KwotaWn
                        Dim lCurSumaMaB As Decimal = lObjInfoKonta.Saldo(CWnMa.eStrona.Default).KwotaMa

                        If lCurSumaWnB <> 0 Or lCurSumaMaB <> 0 Then


                            lObjPozycjaDokumentu = New CPozycjaDokumentu
                            lObjPozycjaDokumentu.Opis = "Przeksięgowanie"

                            lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                            lObjZapisKsiegowy.Konto = New CKonto

                            If lCurSumaWnB <> 0 Then
                                lObjZapisKsiegowy.KwotaWn = lCurSumaWnB
                            Else
                                lObjZapisKsiegowy.KwotaMa = lCurSumaMaB
                            End If

                            lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)


                            lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                            lObjZapisKsiegowy.Konto = lObjWybraneKonto

                            If lCurSumaWnB <> 0 Then
                                lObjZapisKsiegowy.KwotaMa = lCurSumaWnB
                            Else
                                lObjZapisKsiegowy.KwotaWn = lCurSumaMaB
                            End If

                            lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)


                            lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)
                            FillListV(lObjPozycjaDokumentu.Index, 0)

                            ListVPozycje.Focus()

                        End If
                    End If
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontPrzeksR = Nothing

        End Select

        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Monthly rebooking: the same two-position scheme as the yearly one. Here the balances cover
    ''' only the document's own period, so they reflect that month alone. An account with no
    ''' analytical sub-accounts produces nothing and no message.
    ''' </summary>
    Private Sub fPlanKontPrzeksM_PVFormEvent(ByVal sender As System.Object, ByVal e As torlerel.CFormEvent) Handles fPlanKontPrzeksM.PVFormEvent

        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lObjKonto As CKonto
        Dim lObjWybraneKonto As CKonto
        Dim lObjAllAnalCollection As Collection
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lObjZapisKsiegowy As CZapisKsiegowy
        Dim lObjZapis As CZapisKsiegowy
        Dim lCurSumaWn As Decimal = 0
        Dim lCurSaldoWn As Decimal = 0
        Dim lObjInfoKonta As CInfoKonta
        Dim lCurSumaMa As Decimal = 0
        Dim lCurSaldoMa As Decimal = 0


        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjWybraneKonto = DirectCast(e.Item, CKonto)
                'Ustawiam kolekcję ze wszystkich kont analitykę od konta syntetycznego wybranego w formularzu
                lObjAllAnalCollection = lObjWybraneKonto.GetAllAnal()

                'Jeżeli jest tylko jeden element w kolekcji to lObjWybraneKonto jest kontem analitycznym
                'gdyby było syntetyczne, kolekcja ma dwa obiekty (od analitycznego wyzej)
                If lObjAllAnalCollection.Count > 0 Then

                    ' Wstawiam stronę MA i WN na konta analityczne. Kolejnośc nie ma znaczenia.

                    '1.Dekretuję na stronę Ma (czyli wstawiam do kolekcji zapisy z kwotami Wn).

                    ' Przypisywanie wstępnych informacji przed wypełnieniem
                    lObjPozycjaDokumentu = New CPozycjaDokumentu
                    lObjPozycjaDokumentu.Opis = "Przeksięgowanie"

                    ' Tworzenie zapisu
                    lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                    lObjZapisKsiegowy.Konto = New CKonto

                    ' Dodawanie zapisu do tego co ma być
                    lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

                    ' Wypełnianie z pętli właściwymi danymi
                    lCurSaldoWn = 0
                    For Each lObjKonto In lObjAllAnalCollection

                        If lObjKonto.Analityczne = True Then

                            ' Start and end period are both the document's period, unlike the
                            ' yearly variant, which starts at the opening-balance period.
                            lObjInfoKonta = New CInfoKonta(lObjKonto, lObjDokumentKsiegowy.Okres, lObjDokumentKsiegowy.Okres)
                            lCurSumaWn = lObjInfoKonta.Saldo(CWnMa.eStrona.Wn).KwotaWn

                            If lCurSumaWn > 0 Then
                                lCurSaldoWn = lCurSaldoWn + lCurSumaWn

                                lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentu)
                                lObjZapis.Konto = lObjKonto
                                lObjZapis.KwotaMa = lCurSumaWn

                                lObjPozycjaDokumentu.Zapisy.Add(lObjZapis)
                            End If

                        End If

                    Next

                    If lCurSaldoWn > 0 Then
                        lObjZapisKsiegowy.KwotaWn = lCurSaldoWn

                        lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)

                        If Not IsNothing(lObjPozycjaDokumentu) Then
                            FillListV(lObjPozycjaDokumentu.Index, 0)
                        End If

                        ListVPozycje.Focus()
                    End If

                    '2.Dekretuję na stronę Wn (czyli wstawiam do kolekcji zapisy z kwotami Ma).

                    ' Przypisywanie wstępnych informacji przed wypełnieniem
                    lObjPozycjaDokumentu = New CPozycjaDokumentu
                    lObjPozycjaDokumentu.Opis = "Przeksięgowanie"

                    ' Tworzenie zapisu
                    lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                    lObjZapisKsiegowy.Konto = New CKonto

                    ' Dodawanie zapisu do tego co ma być
                    lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

                    ' Wypełnianie z pętli właściwymi danymi
                    lCurSaldoMa = 0
                    For Each lObjKonto In lObjAllAnalCollection

                        If lObjKonto.Analityczne = True Then

                            lObjInfoKonta = New CInfoKonta(lObjKonto, lObjDokumentKsiegowy.Okres, lObjDokumentKsiegowy.Okres)
                            lCurSumaMa = lObjInfoKonta.Saldo(CWnMa.eStrona.Ma).KwotaMa

                            If lCurSumaMa > 0 Then
                                lCurSaldoMa = lCurSaldoMa + lCurSumaMa

                                lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentu)
                                lObjZapis.Konto = lObjKonto
                                lObjZapis.KwotaWn = lCurSumaMa

                                lObjPozycjaDokumentu.Zapisy.Add(lObjZapis)
                            End If

                        End If

                    Next

                    If lCurSaldoMa > 0 Then
                        lObjZapisKsiegowy.KwotaMa = lCurSaldoMa
                        lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)

                        If Not IsNothing(lObjPozycjaDokumentu) Then
                            FillListV(lObjPozycjaDokumentu.Index, 0)
                        End If

                        ListVPozycje.Focus()
                    End If

                    If lCurSaldoWn = 0 And lCurSaldoMa = 0 Then
                        MsgBox("Brak sald do przeksięgowania.", MsgBoxStyle.Exclamation, "Przeksięgowania automatyczne")
                    End If

                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontPrzeksM = Nothing

        End Select

        PVKlawisze()

    End Sub

    ''' <summary>
    ''' In a VAT-registered company, closing a document that uses output or input VAT accounts but
    ''' has no linked VAT document asks for confirmation. Any answer other than Yes cancels the
    ''' close.
    ''' </summary>
    Private Sub frmDokumentKsiegowy_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Item
        Dim lObjResult As CRet = Nothing

        If ObjApp.Config.FirmaVat = CApp.YesNo.Yes And IsNothing(lObjDokumentKsiegowy.DokumentVat) Then
            If lObjDokumentKsiegowy.ExistKontoVatNaleznyNaliczony = True Then
                If MsgBox("W dokumencie występuje konto vat należny/naliczony i brak jest powiązanego dokumentu vat. Kontynuować?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "Kontrola zapisów") _
                        <> MsgBoxResult.Yes Then

                    e.Cancel = True
                End If
            End If
        End If
    End Sub
End Class
