''' <summary>
''' Edits one cash document (the form's Item), its counterparty fields and its list of lines, and
''' writes them back to the object in PVFillObject. The account comes from a typed number or from an
''' account picker bounded by the template's account range. When the picker returns an account,
''' lines are generated from its open settlement items and interest for a receipt (Kp) or its
''' Ma-side items for a payout (Kw), or from its balance if it is not a settlement account. A
''' receipt can go through a settlement window whose OK event adds the lines later. Helpers such as
''' FillListVPozycje, FillTxtPozycja and the event handlers end by calling PVKlawisze, which
''' re-derives every control's enabled state and the change amount and re-runs validation. Row N of
''' the list view is kept equal to line N of the document's Pozycje, and mvarCurrentListVIndex holds
''' the single selected row or -1.
''' </summary>
Public NotInheritable Class frmDokumentKasowy
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Account currently tied to the document; an Id of 0 means no resolved account, which keeps
    ''' the form invalid, enables the picker button and disables the context menu.
    ''' </summary>
    Private mvarKonto As New CKonto
    ''' <summary>
    ''' Account picker window; its PVFormEvent brings the chosen account back to this form and is
    ''' released on close or cancel.
    ''' </summary>
    Private WithEvents fPlanKontOdDo As frmPlanKontKsOdDo
    ''' <summary>
    ''' Index of the single selected row, which is also the index into Pozycje; -1 when zero or
    ''' several rows are selected.
    ''' </summary>
    Private mvarCurrentListVIndex As Integer = -1

#Region " Kontrolki na formularzu "
    Private Sub frmDokumentKasowy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All three context-menu items share one click handler, which tells them apart by their
        ' Tag.
        ListVPozycje.ContextMenu = CtxMnuListV
        AddHandler Me.CtxMnuListVNew.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuListVDelete.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuListVDeleteAll.Click, AddressOf Me.CtxMnuListV_Click
    End Sub
#End Region

#Region " Standardowe procedury obsługi formularza "
    Protected Overrides Sub PVFillForm()
        Dim lObjKonto As CKonto
        Dim lObjDokument As CDokumentKasowy

        lObjDokument = DirectCast(Item, CDokumentKasowy)

        ' Resolves the saved account number into an account object, so a document with an unknown
        ' or empty number starts with no usable account.
        lObjKonto = New CKonto(lObjDokument.NrKonta, "")
        mvarKonto = lObjKonto

        Me.Text = "Dokument kasowy (" & lObjDokument.NrDokumentu & ")"

        ' Fills the type combo from the lookup table ordered by Sort and preselects the document's
        ' own type; the combo is then kept disabled by PVKlawisze.
        MdlMain.ObjApp.FillAnyCbo(CboTypDokumentu, "SELECT * FROM tbTypyDokumentowKasowych ORDER BY Sort", New CListItem(lObjDokument.TypDokumentuKasowego.Id), Nothing)

        TxtNrRaportu.Text = lObjDokument.RaportKasowy.NrDokumentu
        ' Bounds the picker to the cash report's period before the value is set, so the document
        ' date can only fall inside that report.
        DtDataDokumentu.MinDate = lObjDokument.RaportKasowy.DataOd
        DtDataDokumentu.MaxDate = lObjDokument.RaportKasowy.DataDo
        DtDataDokumentu.Value = lObjDokument.DataDokumentu

        TxtKontrahentNazwa.Text = lObjDokument.KontrahentNazwa
        TxtKontrahentUlica.Text = lObjDokument.KontrahentUlica
        TxtKontrahentPoczta.Text = lObjDokument.KontrahentPoczta
        TxtInfoDod.Text = lObjDokument.InfoDod

        TxtWrRazem.Text = Format(lObjDokument.Kwota, "### ### ##0.00")

        TxtKontoNr.Text = lObjKonto.NrKonta
        TxtKontoNazwa.Text = lObjKonto.Nazwa


        ' The total label shows whether the amount is a receipt or a payout; a new receipt starts
        ' with focus on the change field.
        Select Case lObjDokument.TypDokumentuKasowego.TypKpw
            Case CTypDokumentuKasowego.eTypKpw.Kp
                LblRazem.Text = "Kwota wpłaty"
                If lObjDokument.Id = 0 Then
                    TxtReszta.Focus()
                End If

            Case CTypDokumentuKasowego.eTypKpw.Kw
                LblRazem.Text = "Kwota wypłaty"
        End Select

        ' Clears the line editors first, then builds the list, which also refreshes the total, the
        ' change and the control states.
        FillTxtPozycja(-1)
        FillListVPozycje()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjDokument As CDokumentKasowy

        lObjDokument = DirectCast(Item, CDokumentKasowy)

        ' Only the type Id is taken from the combo; a new type object is built from it and
        ' replaces the document's type.
        lObjDokument.TypDokumentuKasowego = New CTypDokumentuKasowego(DirectCast(CboTypDokumentu.SelectedItem, CListItem).Id)

        With lObjDokument
            ' The one picker value is used as document date, event date and payment due date.
            .DataDokumentu = DtDataDokumentu.Value
            .DataZdarzenia = DtDataDokumentu.Value
            .TerminPlatnosci = DtDataDokumentu.Value
            .KontrahentNazwa = TxtKontrahentNazwa.Text
            .KontrahentUlica = TxtKontrahentUlica.Text
            .KontrahentPoczta = TxtKontrahentPoczta.Text
            .InfoDod = TxtInfoDod.Text
            ' TxtTresc edits the selected line; the document's own text is built as on insert.
            .Tresc = .TypDokumentuKasowego.Symbol & " " & Trim(.KontrahentNazwa)
            ' Keeps the trimmed account number as typed, even if TxtKontoNr_Leave could not
            ' resolve it.
            .NrKonta = Trim(TxtKontoNr.Text)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lBlnIsOk As Boolean
        Dim lObjDokument As CDokumentKasowy
        lObjDokument = DirectCast(Item, CDokumentKasowy)

        ' The type is fixed once the form is open, since the generated lines and labels depend on
        ' Kp versus Kw.
        CboTypDokumentu.Enabled = False
        ' The date can change only for an unsaved document (Id 0) in an open cash report.
        DtDataDokumentu.Enabled = (lObjDokument.Id = 0) And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty)
        TxtKontrahentNazwa.Enabled = lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty)
        TxtKontrahentUlica.Enabled = lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty)
        TxtKontrahentPoczta.Enabled = lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty)
        ' The picker button is live only while no account is resolved; once an account is chosen
        ' or typed it is disabled, which also makes ShowPlanKont do nothing.
        BtPlanKont.Enabled = (mvarKonto.Id = 0) And (lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi) And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty)
        ' Line editors need an open report, a document not in the Ksiegi status, and exactly one
        ' selected row.
        TxtKwota.Enabled = lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty) And (mvarCurrentListVIndex >= 0)
        TxtTresc.Enabled = lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty) And (mvarCurrentListVIndex >= 0)
        ' Saving a line also needs a numeric amount and non-blank text, e.g. "12,50" with "Za
        ' FV/1" enables it while an empty text box disables it.
        BtPozycjaSave.Enabled = lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty) And (mvarCurrentListVIndex >= 0) And IsNumeric(TxtKwota.Text) And (Trim(TxtTresc.Text) <> "")
        ' The list, and so its context menu, is locked once the document has the Ksiegi status or
        ' the report is not open.
        ListVPozycje.Enabled = lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty)
        ' The account number box ignores the report status and needs the user to hold the
        ' accounting-documents security role.
        TxtKontoNr.Enabled = (lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi) And (MdlMain.ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))

        ' Cash-in and change fields are shown only for receipts, and the change is recalculated
        ' each time the states are refreshed.
        Select Case lObjDokument.TypDokumentuKasowego.TypKpw
            Case CTypDokumentuKasowego.eTypKpw.Kp
                TxtReszta.Visible = True
                TxtGotowka.Visible = True
                LblGotowka.Visible = True
                LblReszta.Visible = True
                FillTxtReszta()
            Case CTypDokumentuKasowego.eTypKpw.Kw
                TxtReszta.Visible = False
                TxtGotowka.Visible = False
                LblGotowka.Visible = False
                LblReszta.Visible = False
        End Select


        ' OK and Save follow the same validation as the base form, so any failed rule below
        ' disables both.
        lBlnIsOk = PVValidateForm.BResult

        BtOk.Enabled = lBlnIsOk
        BtSave.Enabled = lBlnIsOk
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBlnIsOk As Boolean
        Dim lObjDokument As CDokumentKasowy

        lBlnIsOk = True
        lObjDokument = DirectCast(Item, CDokumentKasowy)

        If (IsNothing(CboTypDokumentu.SelectedItem)) Then
            lBlnIsOk = False
        End If

        ' Compares dates only, so a time part on the picker or report bounds cannot push a date on
        ' the last day out of range.
        If Not (DtDataDokumentu.Value.Date >= lObjDokument.RaportKasowy.DataOd.Date And DtDataDokumentu.Value.Date <= lObjDokument.RaportKasowy.DataDo.Date) Then
            lBlnIsOk = False
        End If

        If (Trim(TxtKontrahentNazwa.Text) = "") Then
            lBlnIsOk = False
        End If

        ' The total box holds the formatted document amount, so a non-numeric text or a zero
        ' amount both block saving.
        If Not (IsNumeric(TxtWrRazem.Text)) Then
            lBlnIsOk = False
        End If

        If (IsNumeric(TxtWrRazem.Text)) Then
            ' A document whose only line is the zero-amount template line stays invalid until a
            ' real amount is entered.
            If (PVToDecimal(TxtWrRazem.Text, 2) = 0) Then
                lBlnIsOk = False
            End If
        End If

        ' An account must be resolved, either from the picker or from a typed number that CKonto
        ' found.
        If (mvarKonto.Id = 0) Then
            lBlnIsOk = False
        End If

        ' At least one line is required, even if the total is non-zero.
        If ListVPozycje.Items.Count = 0 Then
            lBlnIsOk = False
        End If

        Return New CRet(lBlnIsOk)
    End Function

    Private Sub FillTxtKontrahentKonto()
        Dim lObjDokument As CDokumentKasowy
        lObjDokument = DirectCast(Item, CDokumentKasowy)

        ' A dictionary-type account copies name, street, post and info from its dictionary entry;
        ' any other account copies only its name and clears the rest.
        If mvarKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
            TxtKontrahentNazwa.Text = mvarKonto.PozycjaSlownika.Nazwa
            TxtKontrahentUlica.Text = mvarKonto.PozycjaSlownika.Ulica
            TxtKontrahentPoczta.Text = mvarKonto.PozycjaSlownika.Poczta
            TxtInfoDod.Text = mvarKonto.PozycjaSlownika.InfoLokal
        Else
            TxtKontrahentNazwa.Text = mvarKonto.Nazwa
            TxtKontrahentUlica.Text = ""
            TxtKontrahentPoczta.Text = ""
            TxtInfoDod.Text = ""
        End If
        TxtKontoNr.Text = mvarKonto.NrKonta
        TxtKontoNazwa.Text = mvarKonto.Nazwa
    End Sub

    ''' <summary>
    ''' Loads the line at the given index into the text and amount editors, or clears them when the
    ''' index is negative, then refreshes control states.
    ''' </summary>
    Private Sub FillTxtPozycja(ByVal mvarCurrentListVIndex As Integer)
        Dim lObjDokument As CDokumentKasowy
        lObjDokument = DirectCast(Item, CDokumentKasowy)

        If (mvarCurrentListVIndex >= 0) Then
            Dim lObjPozycja As CPozycjaDokumentuKasowego
            ' Relies on the list view rows being built in Pozycje order, so row index equals line
            ' index.
            lObjPozycja = lObjDokument.Pozycje(mvarCurrentListVIndex)
            TxtTresc.Text = lObjPozycja.Tresc
            TxtKwota.Text = Format(lObjPozycja.Kwota, "### ### ##0.00")

        Else
            TxtTresc.Text = ""
            TxtKwota.Text = ""
        End If
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Works out the change for a receipt as cash given minus the document amount, never below
    ''' zero, e.g. cash 100.00 with amount 87.30 gives 12.70 and cash 50.00 gives 0.00.
    ''' </summary>
    Private Sub FillTxtReszta()
        Dim lObjDokument As CDokumentKasowy
        Dim lDcmKwota As Decimal
        lObjDokument = DirectCast(Item, CDokumentKasowy)


        lDcmKwota = 0
        If lObjDokument.TypDokumentuKasowego.TypKpw = CTypDokumentuKasowego.eTypKpw.Kp Then
            ' A blank or non-numeric cash entry shows zero change.
            If IsNumeric(TxtGotowka.Text) Then
                lDcmKwota = PVToDecimal(TxtGotowka.Text, 2)
                If lDcmKwota - lObjDokument.Kwota > 0 Then
                    TxtReszta.Text = Format(lDcmKwota - lObjDokument.Kwota, "### ### ##0.00")
                Else
                    TxtReszta.Text = Format(0, "### ### ##0.00")
                End If
            Else
                TxtReszta.Text = Format(0, "### ### ##0.00")
            End If
        Else
            ' Outside a receipt the field simply mirrors the document amount; it is hidden for
            ' payouts.
            TxtReszta.Text = Format(lObjDokument.Kwota, "### ### ##0.00")
        End If


    End Sub
    ''' <summary>
    ''' Rebuilds the list from Pozycje and selects the row whose index equals lIntIndex; the default
    ''' -1 leaves nothing selected.
    ''' </summary>
    Private Sub FillListVPozycje(Optional ByVal lIntIndex As Integer = -1)
        Dim lObjDokument As CDokumentKasowy
        Dim lObjPozycja As CPozycjaDokumentuKasowego
        Dim lObjListV As ListViewItem

        lObjDokument = DirectCast(Item, CDokumentKasowy)

        ' Clearing the items resets the selection, so callers that had a row selected must pass
        ' its index to keep it.
        ListVPozycje.Items.Clear()
        ListVPozycje.SmallImageList = ImgListV

        For Each lObjPozycja In lObjDokument.Pozycje
            lObjListV = ListVPozycje.Items.Add(lObjPozycja.Tresc)
            lObjListV.SubItems.Add(Format(lObjPozycja.Kwota, "### ### ##0.00"))
            ' Each row carries the line's Id in its Tag; the row's position, not the Tag, is used
            ' to find the line again.
            lObjListV.Tag = New CTag(lObjPozycja.Id)
            lObjListV.ImageIndex = 0

            If lObjListV.Index = lIntIndex Then
                lObjListV.EnsureVisible()
                lObjListV.Focused = True
                lObjListV.Selected = True
            End If
        Next


        ' The total and change are refreshed here so every add, edit or delete of a line is
        ' reflected at once.
        TxtWrRazem.Text = Format(lObjDokument.Kwota, "### ### ##0.00")

        FillTxtReszta()
        PVKlawisze()
    End Sub

    Private Sub BtPlanKont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPlanKont.Click
        Dim lObjDokument As CDokumentKasowy

        lObjDokument = DirectCast(Item, CDokumentKasowy)

        ' The picker is bounded by the template's account range, so both ends must be set or the
        ' user is warned and nothing opens.
        If (Trim(lObjDokument.Wzorzec.NrKontaOd) <> "") And (Trim(lObjDokument.Wzorzec.NrKontaDo) <> "") Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


            ' The window comes from the application object; the chosen account arrives later
            ' through fPlanKontOdDo_PVFormEvent.
            fPlanKontOdDo = MdlMain.ObjApp.fPlanKontKsOdDo(lObjDokument.Wzorzec.NrKontaOd, lObjDokument.Wzorzec.NrKontaDo)
            fPlanKontOdDo.Show()
            fPlanKontOdDo.SetFocus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Else
            MsgBox("Źle określone konta we wzorcu dokumentu kasowego. ", MsgBoxStyle.Exclamation, "Wybór konta")
        End If
    End Sub

#End Region

#Region " Menu Kontekstowe ListView "
    Private Sub CtxMnuListV_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuListV.Popup
        Dim lObjDokument As CDokumentKasowy
        lObjDokument = DirectCast(Item, CDokumentKasowy)

        ' New needs a resolved account, a document not in the Ksiegi status and an open report.
        CtxMnuListVNew.Enabled = ((mvarKonto.Id > 0) And (lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi) And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty))
        CtxMnuListVDelete.Enabled = ((mvarKonto.Id > 0) And (lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi) And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty) And (mvarCurrentListVIndex >= 0) And (ListVPozycje.SelectedItems.Count = 1))

        ' Delete needs the same conditions plus at least one selected row.
        CtxMnuListVDelete.Enabled = ((mvarKonto.Id > 0) And (lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi) And (lObjDokument.RaportKasowy.Status = CRaportKasowy.eStatus.Otwarty) And (ListVPozycje.SelectedItems.Count >= 1))

    End Sub

    Private Sub CtxMnuListV_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lCtxMnuItem As PVContextMenu.CMenuItem
        Dim lObjDokument As CDokumentKasowy

        lCtxMnuItem = DirectCast(sender, PVContextMenu.CMenuItem)
        lObjDokument = DirectCast(Item, CDokumentKasowy)

        ' The item's Tag picks the action, which ButtonClick carries out the same way as a toolbar
        ' command.
        Select Case lCtxMnuItem.Tag
            Case "NEW"
                ButtonClick("NEW")
            Case "DELETE"
                ButtonClick("DELETE")
            Case "DELETEALL"
                ButtonClick("DELETEALL")
        End Select
    End Sub

    Private Sub frmDokumentKasowy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKontOdDo = Nothing
    End Sub

    ''' <summary>
    ''' Handles the account picker's result; on OK it stores the account, appends generated lines to
    ''' the existing Pozycje and refreshes the counterparty and list.
    ''' </summary>
    Private Sub fPlanKontOdDo_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPlanKontOdDo.PVFormEvent
        Dim lObjKonto As CKonto
        Dim lObjRozrachunek As CRozrachunekKontaKs
        Dim lObjInfoKonta As CInfoKonta
        Dim lWnTmp, lMaTmp As CWnMa
        Dim lObjPozycjaKPW As CPozycjaDokumentuKasowego
        Dim lDblKwotaOdsetek As Decimal
        Dim lObjDokument As CDokumentKasowy
        Dim lObjRozrach As CBaseRozrachunek
        Dim lBlnIsOdsetki As Boolean
        Dim lBlnIsRozliczenie As Boolean

        ' Flags for whether interest should be recomputed and whether line creation was handed
        ' over to the settlement window.
        lBlnIsOdsetki = False
        lBlnIsRozliczenie = False


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lObjDokument = DirectCast(Item, CDokumentKasowy)

        Select Case e.Event
            Case Is = CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjKonto = DirectCast(e.Item, CKonto)
                mvarKonto = lObjKonto

                lWnTmp = New CWnMa
                lMaTmp = New CWnMa


                Select Case lObjDokument.TypDokumentuKasowego.TypKpw
                    Case CTypDokumentuKasowego.eTypKpw.Kp
                        ' For a receipt on a settlement account, settlement items are read up to
                        ' the last period.
                        If mvarKonto.Rozrachunkowe Then
                            lObjRozrachunek = New CRozrachunekKontaKs(MdlMain.ObjApp.Db, mvarKonto, MdlMain.ObjApp.Okresy.LastItem)

                            ' When both Wn and Ma items are open, the user may settle them first;
                            ' answering Yes opens the settlement window and defers the lines to
                            ' its OK event.
                            If lObjRozrachunek.PozycjeWn.Count > 0 And lObjRozrachunek.PozycjeMa.Count > 0 Then
                                If (MsgBox("Na koncie " & mvarKonto.NrKonta & " " & mvarKonto.Nazwa & " występują nie zarachowane zapłaty! Czy chcesz rozliczyć je teraz?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Dokument kasowy")) = MsgBoxResult.Yes Then


                                    fRozrachunkiKonta = New frmRozrachunkiKonta
                                    ' The settlement window is told to create and post an
                                    ' automatic note.
                                    lObjRozrachunek.Params.CreateAutoNota = CApp.YesNo.Yes
                                    lObjRozrachunek.Params.KsiegujAutoNota = CApp.YesNo.Yes
                                    fRozrachunkiKonta.Item = lObjRozrachunek
                                    fRozrachunkiKonta.Show()
                                    fRozrachunkiKonta.PVSetFocus("DEFAULT")
                                    lBlnIsRozliczenie = True
                                End If
                            Else
                                Dim lObjCBaseRozrachunek As CBaseRozrachunek
                                ' Otherwise asks once, at the first Wn item whose interest was
                                ' computed for a date other than the document date, whether to
                                ' recompute all interest for that date.
                                For Each lObjCBaseRozrachunek In lObjRozrachunek.PozycjeWn
                                    If lObjCBaseRozrachunek.KwotaOdsetek > 0 And DtDataDokumentu.Value.Date <> lObjCBaseRozrachunek.DataOdsetek.Date Then
                                        If (MsgBox("Dla konta " & mvarKonto.NrKonta & " " & mvarKonto.Nazwa & " istnieją odsetki naliczone na inny dzień niż data dokumentu kasowego!" & vbNewLine & _
                                                   "Obliczyć odsetki na " & Format(DtDataDokumentu.Value, "yyyy-MM-dd") & " ?" _
                                                        , MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Dokument kasowy")) = MsgBoxResult.Yes Then
                                            lBlnIsOdsetki = True
                                        End If
                                        Exit For
                                    End If
                                Next
                            End If

                            If Not (lBlnIsRozliczenie) Then
                                If lBlnIsOdsetki Then
                                    For Each lObjRozrach In lObjRozrachunek.PozycjeWn
                                        ' Recomputed interest is saved straight away, before the
                                        ' document itself is saved.
                                        lObjRozrach.ObliczOdsetki(DtDataDokumentu.Value.Date)
                                        lObjRozrach.Save()
                                    Next
                                End If

                                For Each lObjRozrach In lObjRozrachunek.PozycjeWn
                                    lObjPozycjaKPW = Nothing
                                    lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
                                    ' Line text is "Za" plus the item number, plus " - " and the
                                    ' description only when it differs, e.g. "Za FV/1" or "Za FV/1
                                    ' - abc"; the amount is what remains unpaid.
                                    lObjPozycjaKPW.Tresc = "Za " & lObjRozrach.NrDokumentu & IIf(lObjRozrach.NrDokumentu <> lObjRozrach.Opis, " - " & lObjRozrach.Opis, "")
                                    lObjPozycjaKPW.Kwota = lObjRozrach.KwotaPozostala
                                    lObjDokument.Pozycje.Add(lObjPozycjaKPW)

                                    'ODSETKI
                                    If lObjRozrach.KwotaOdsetek > 0 Then
                                        lObjPozycjaKPW = Nothing
                                        lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
                                        lObjPozycjaKPW.Tresc = "Odsetki do " & lObjRozrach.NrDokumentu
                                        lObjPozycjaKPW.Kwota = lObjRozrach.KwotaOdsetek
                                        lObjDokument.Pozycje.Add(lObjPozycjaKPW)
                                    End If
                                Next

                                ' Interest not tied to a single item is added as one extra line
                                ' when positive.
                                lDblKwotaOdsetek = lObjRozrachunek.OdsetkiNalezne + lObjRozrachunek.OdsetkiNotyNieZaksiegowane
                                If lDblKwotaOdsetek > 0 Then
                                    lObjPozycjaKPW = Nothing
                                    lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
                                    lObjPozycjaKPW.Tresc = "Odsetki "
                                    lObjPozycjaKPW.Kwota = lDblKwotaOdsetek
                                    lObjDokument.Pozycje.Add(lObjPozycjaKPW)
                                End If

                                ' The count includes lines that were already there, so the
                                ' zero-amount template line is added only when the document still
                                ' has none.
                                If lObjDokument.Pozycje.Count = 0 Then
                                    lObjPozycjaKPW = Nothing
                                    lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
                                    lObjPozycjaKPW.Tresc = lObjDokument.Wzorzec.Tresc
                                    lObjPozycjaKPW.Kwota = 0
                                    lObjDokument.Pozycje.Add(lObjPozycjaKPW)
                                End If
                            End If
                        Else
                            ' A non-settlement account gets one line holding its balance from the
                            ' opening-balance period to the last period.
                            lObjInfoKonta = New CInfoKonta(mvarKonto, MdlMain.ObjApp.Okresy.ItemBo, MdlMain.ObjApp.Okresy.LastItem)
                            lWnTmp = lObjInfoKonta.Saldo(CWnMa.eStrona.Default)

                            'SALDO
                            lObjPozycjaKPW = Nothing
                            lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
                            lObjPozycjaKPW.Tresc = lObjDokument.Wzorzec.Tresc
                            ' A receipt takes the Wn side of the balance.
                            lObjPozycjaKPW.Kwota = lWnTmp.Saldo(CWnMa.eStrona.Wn).KwotaWn
                            lObjDokument.Pozycje.Add(lObjPozycjaKPW)
                        End If
                    Case CTypDokumentuKasowego.eTypKpw.Kw
                        If mvarKonto.Rozrachunkowe Then
                            'ROZRACHUNKI WYPŁATY KASOWE
                            lObjRozrachunek = New CRozrachunekKontaKs(MdlMain.ObjApp.Db, mvarKonto, MdlMain.ObjApp.Okresy.LastItem)
                            ' A payout on a settlement account gets one line per open Ma item,
                            ' with the item number only and its remaining amount.
                            For Each lObjRozrach In lObjRozrachunek.PozycjeMa
                                lObjPozycjaKPW = Nothing
                                lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
                                lObjPozycjaKPW.Tresc = "Za " & lObjRozrach.NrDokumentu
                                lObjPozycjaKPW.Kwota = lObjRozrach.KwotaPozostala
                                lObjDokument.Pozycje.Add(lObjPozycjaKPW)
                            Next
                            If lObjDokument.Pozycje.Count = 0 Then
                                lObjPozycjaKPW = Nothing
                                lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
                                lObjPozycjaKPW.Tresc = lObjDokument.Wzorzec.Tresc
                                lObjPozycjaKPW.Kwota = 0
                                lObjDokument.Pozycje.Add(lObjPozycjaKPW)
                            End If

                        Else
                            'WYPŁATY KONT NIE ROZRACHUNKOWYCH
                            lObjInfoKonta = New CInfoKonta(mvarKonto, MdlMain.ObjApp.Okresy.ItemBo, MdlMain.ObjApp.Okresy.LastItem)
                            lWnTmp = lObjInfoKonta.Saldo(CWnMa.eStrona.Default)

                            'SALDO
                            lObjPozycjaKPW = Nothing
                            lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
                            lObjPozycjaKPW.Tresc = lObjDokument.Wzorzec.Tresc
                            ' A payout on a non-settlement account takes the Ma side of the
                            ' balance.
                            lObjPozycjaKPW.Kwota = lWnTmp.Saldo(CWnMa.eStrona.Ma).KwotaMa
                            lObjDokument.Pozycje.Add(lObjPozycjaKPW)
                        End If
                End Select


                ' Counterparty and account fields are filled from the new account before the list
                ' and totals are rebuilt.
                FillTxtKontrahentKonto()
                FillListVPozycje()

            Case Is = CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Closing or cancelling the picker leaves the account and lines unchanged and only
                ' releases the window.
                fPlanKontOdDo = Nothing

            Case Is = CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL
                fPlanKontOdDo = Nothing
        End Select

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        PVKlawisze()

        ' A new receipt returns focus to the change field, so the cash given can be typed next.
        If lObjDokument.Id = 0 And lObjDokument.TypDokumentuKasowego.TypKpw = CTypDokumentuKasowego.eTypKpw.Kp Then
            TxtReszta.Focus()
            TxtReszta.Select()
        End If
    End Sub

    Private Sub ListVPozycje_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVPozycje.SelectedIndexChanged
        ' Only a single selection counts; selecting several rows behaves as selecting none and
        ' clears and disables the editors.
        If ListVPozycje.SelectedItems.Count = 1 Then
            mvarCurrentListVIndex = ListVPozycje.SelectedItems(0).Index
        Else
            mvarCurrentListVIndex = -1
        End If
        FillTxtPozycja(mvarCurrentListVIndex)

        PVKlawisze()
    End Sub


    Private Sub BtPozycjaSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPozycjaSave.Click
        Dim lObjDokument As CDokumentKasowy

        lObjDokument = DirectCast(Item, CDokumentKasowy)

        ' Writes the editors back into the line at the stored index, then rebuilds the list with
        ' that row selected so the edit stays in view.
        If ListVPozycje.SelectedItems.Count = 1 Then
            lObjDokument.Pozycje.Item(mvarCurrentListVIndex).Tresc = TxtTresc.Text
            lObjDokument.Pozycje.Item(mvarCurrentListVIndex).Kwota = PVToDecimal(TxtKwota.Text, 2)
            FillListVPozycje(mvarCurrentListVIndex)
        End If
    End Sub

    ''' <summary>
    ''' Carries out NEW, DELETE and DELETEALL on Pozycje and rebuilds the list after each change.
    ''' </summary>
    Private Sub ButtonClick(ByVal lStrTag As String)
        Dim lStrMsg As String
        Dim lObjDokument As CDokumentKasowy
        Dim lObjPozycja As CPozycjaDokumentuKasowego

        lObjDokument = DirectCast(Item, CDokumentKasowy)

        Select Case lStrTag
            Case "NEW"
                ' A new line starts with the template text and no amount set, and the rebuilt list
                ' selects it so its amount can be typed.
                lObjPozycja = New CPozycjaDokumentuKasowego(lObjDokument)
                lObjPozycja.Tresc = lObjDokument.Wzorzec.Tresc
                lObjDokument.Pozycje.Add(lObjPozycja)
                FillListVPozycje(lObjPozycja.Index)
                TxtKwota.Focus()

            Case "DELETE"
                ' The question names the first selected row, and the removal below happens only if
                ' exactly one row is selected.
                lStrMsg = "Usunąć: " & ListVPozycje.SelectedItems(0).Text & " ?"
                If (MsgBox(lStrMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie")) = MsgBoxResult.Yes Then
                    If ListVPozycje.SelectedItems.Count = 1 Then
                        ' Removes by the stored index, which matches the row because the list
                        ' mirrors Pozycje in order.
                        lObjDokument.Pozycje.Remove(lObjDokument.Pozycje.Item(mvarCurrentListVIndex))
                        ' The selection is reset because the rebuilt list has no selected row.
                        mvarCurrentListVIndex = -1
                        FillListVPozycje()
                    End If

                End If

            Case "DELETEALL"
                If (MsgBox("Usunąć wszystkie pozycje ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie")) = MsgBoxResult.Yes Then
                    If ListVPozycje.Items.Count >= 1 Then
                        ' Clears every line, which makes the form invalid until new lines are
                        ' added.
                        lObjDokument.Pozycje.Clear()
                        mvarCurrentListVIndex = -1
                        FillListVPozycje()
                    End If
                End If
        End Select
    End Sub

#End Region

#Region "Toolbar"

    Private Sub BtPozycjaDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ButtonClick("DELETE")
    End Sub

#End Region

#Region " Akcje formularza "
    Private mvarDefWzorzec As CWzorzecDokumentuKasowego
    ''' <summary>
    ''' Template handed in by the caller; this form reads the template through the document's
    ''' Wzorzec instead.
    ''' </summary>
    Friend Property DefWzorzec() As CWzorzecDokumentuKasowego
        Get
            Return mvarDefWzorzec
        End Get
        Set(ByVal value As CWzorzecDokumentuKasowego)
            mvarDefWzorzec = value
        End Set
    End Property

    ''' <summary>
    ''' PerformClick raises Click only when the button can be selected, so this does nothing once an
    ''' account is resolved.
    ''' </summary>
    Friend Sub ShowPlanKont()
        BtPlanKont.PerformClick()
    End Sub

#End Region

    Private Sub TxtKontoNr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKontoNr.Leave
        ' A non-blank number is looked up and replaces the current account; a blank box keeps the
        ' previous account.
        If Trim(TxtKontoNr.Text) <> "" Then
            mvarKonto = New CKonto(Trim(TxtKontoNr.Text), "")
            TxtKontoNazwa.Text = mvarKonto.Nazwa
        End If
        PVKlawisze()
    End Sub

    Private Sub TxtKontoNr_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKontoNr.LostFocus
        ' Same lookup as on Leave, so the account and its name are refreshed however the box loses
        ' focus.
        If Trim(TxtKontoNr.Text) <> "" Then
            mvarKonto = New CKonto(Trim(TxtKontoNr.Text), "")
            TxtKontoNazwa.Text = mvarKonto.Nazwa
        End If
        PVKlawisze()
    End Sub

    Private WithEvents fRozrachunkiKonta As frmRozrachunkiKonta
    ''' <summary>
    ''' On OK from the settlement window, lines are built from the settled result; on close the
    ''' window is released.
    ''' </summary>
    Private Sub fRozrachunkiKonta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fRozrachunkiKonta.PVFormEvent
        Select Case e.Event
            Case Is = CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjRozrachunek As CBaseRozrachunekKonta
                lObjRozrachunek = DirectCast(e.Item, CBaseRozrachunekKonta)
                AddPozycjeKpRozrach(lObjRozrachunek)

            Case Is = CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fRozrachunkiKonta = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Builds receipt lines from a settlement result, matching the picker handler: an optional
    ''' interest recompute, a line per Wn item with its interest, a line for other interest, and a
    ''' template line if there are none.
    ''' </summary>
    Private Sub AddPozycjeKpRozrach(ByVal lObjRozrachunek As CBaseRozrachunekKonta)
        Dim lObjDokument As CDokumentKasowy
        lObjDokument = Item

        Dim lObjPozycjaKPW As CPozycjaDokumentuKasowego
        Dim lDblKwotaOdsetek As Decimal
        Dim lObjRozrach As CBaseRozrachunek

        lDblKwotaOdsetek = 0
        Dim lBlnIsOdsetki As Boolean
        lBlnIsOdsetki = False

        ' Only the first Wn item with interest computed for another date triggers the question,
        ' and the answer applies to all items.
        For Each lObjRozrach In lObjRozrachunek.PozycjeWn
            If lObjRozrach.KwotaOdsetek > 0 And DtDataDokumentu.Value.Date <> lObjRozrach.DataOdsetek.Date Then
                If (MsgBox("Dla konta " & lObjRozrachunek.Konto.NrKonta & " " & lObjRozrachunek.Konto.Nazwa & " istnieją odsetki naliczone na inny dzień niż data dokumentu kasowego!" & vbNewLine & _
                           "Obliczyć odsetki na " & Format(DtDataDokumentu.Value, "yyyy-MM-dd") & " ?" _
                            , MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Dokument kasowy")) = MsgBoxResult.Yes Then
                    lBlnIsOdsetki = True
                End If
                Exit For
            End If
        Next

        If lBlnIsOdsetki Then
            For Each lObjRozrach In lObjRozrachunek.PozycjeWn
                lObjRozrach.ObliczOdsetki(DtDataDokumentu.Value.Date)
                lObjRozrach.Save()
            Next
        End If

        ' Lines are appended after any existing ones, so running settlement twice adds the items
        ' twice.
        For Each lObjRozrach In lObjRozrachunek.PozycjeWn
            lObjPozycjaKPW = Nothing
            lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
            lObjPozycjaKPW.Tresc = "Za " & lObjRozrach.NrDokumentu & IIf(lObjRozrach.NrDokumentu <> lObjRozrach.Opis, " - " & lObjRozrach.Opis, "")
            lObjPozycjaKPW.Kwota = lObjRozrach.KwotaPozostala
            lObjDokument.Pozycje.Add(lObjPozycjaKPW)

            'ODSETKI
            If lObjRozrach.KwotaOdsetek > 0 Then
                lObjPozycjaKPW = Nothing
                lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
                lObjPozycjaKPW.Tresc = "Odsetki do " & lObjRozrach.NrDokumentu
                lObjPozycjaKPW.Kwota = lObjRozrach.KwotaOdsetek
                lObjDokument.Pozycje.Add(lObjPozycjaKPW)
            End If
        Next

        lDblKwotaOdsetek = lObjRozrachunek.OdsetkiNalezne + lObjRozrachunek.OdsetkiNotyNieZaksiegowane
        If lDblKwotaOdsetek > 0 Then
            lObjPozycjaKPW = Nothing
            lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
            lObjPozycjaKPW.Tresc = "Odsetki "
            lObjPozycjaKPW.Kwota = lDblKwotaOdsetek
            lObjDokument.Pozycje.Add(lObjPozycjaKPW)
        End If

        ' The count includes earlier lines, so the template line is added only to an otherwise
        ' empty document.
        If lObjDokument.Pozycje.Count = 0 Then
            lObjPozycjaKPW = Nothing
            lObjPozycjaKPW = New CPozycjaDokumentuKasowego(lObjDokument)
            lObjPozycjaKPW.Tresc = lObjDokument.Wzorzec.Tresc
            lObjPozycjaKPW.Kwota = 0
            lObjDokument.Pozycje.Add(lObjPozycjaKPW)
        End If

        ' The counterparty is filled from mvarKonto, set when the picker returned the account.
        FillTxtKontrahentKonto()
        FillListVPozycje()
        PVKlawisze()

    End Sub

    Private Sub LblKwota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblKwota.Click
    End Sub
End Class
