''' <summary>
''' A form for editing one sales document of this kind. It shows the source lines (PozycjeSrc) in a
''' read-only list and the editable lines (PozycjeMaByc) in a second list. PVFillForm loads the
''' document into the controls, PVFillObject writes the header fields back, and PVKlawisze, which
''' runs PVValidateForm, enables controls from the document status and the validation result.
''' Toolbar buttons, context-menu items and keys all send a tag string to ButtonClick. A pick in the
''' product list builds a new line and opens the line editor, and the editor's OK event stores the
''' line in PozycjeMaByc and redraws the list. Each of the two child-form fields holds at most one
''' open window and is reset to Nothing when that window reports closing.
''' </summary>
Public NotInheritable Class frmDokumentSprzedazyKorekta
    Inherits frmBaseDbItem

    ''' <summary>
    ''' The single open line editor. Nothing means no editor is open; both ways of opening one check
    ''' this first, and the editor's FORM_EVENT_CLOSE resets it.
    ''' </summary>
    Private WithEvents fPozycjaDokumentuSprzedazy As frmPozycjaDokumentuSprzedazyKorekta
    ''' <summary>
    ''' Not created here: ButtonClick takes the instance held by MdlMain.ObjApp.fTowaryList. The
    ''' field is cleared when that form reports closing and when this form closes.
    ''' </summary>
    Private WithEvents fTowary As frmTowaryList

#Region " Standard "

    ''' <summary>
    ''' All three menu items go to Ctx_Click, which dispatches on the item's Tag. The menu is
    ''' attached only to ListVPozycjeMaByc, so the source list has no context menu.
    ''' </summary>
    Private Sub frmDokumentSprzedazy_Load(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandler CtxMnuTowary.Popup, AddressOf CtxMnu_Popup
        AddHandler CtxMnuTowaryNew.Click, AddressOf Ctx_Click
        AddHandler CtxMnuTowaryOpen.Click, AddressOf Ctx_Click
        AddHandler CtxMnuTowaryDelete.Click, AddressOf Ctx_Click

        ListVPozycjeMaByc.ContextMenu = CtxMnuTowary
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lVDok As CDokumentSprzedazy = Item
        ' With no document kind, or kind Id 0, a message is shown and every control is left
        ' unfilled; PVValidateForm then fails on the missing combos.
        If IsNothing(lVDok.RodzajDokumentu) OrElse lVDok.RodzajDokumentu.Id = 0 Then
            MsgBox("Nie wybrano typu dokumentu!")
            Exit Sub
        End If

        Me.Text = lVDok.RodzajDokumentu.Nazwa & " nr " & lVDok.NrDokumentu
        TxtKontrahent.Text = lVDok.Kontrahent.ToText
        TxtSrcDok.Text = lVDok.NrDokumentuSrc & " z dnia: " & Format(lVDok.DataDokumentuSrc, "yyyy-MM-dd")

        '!!! pierw okres !!!
        MdlMain.ObjApp.FillAnyCbo(CboOkres, _
                                  "SELECT * FROM tbOkresy " & _
                                  "WHERE Id = " & lVDok.Okres.Id & _
                                  " OR (Status = 0 AND Miesiac > 0) " & _
                                  "ORDER BY Rok, Miesiac", _
                                  New CListItem(lVDok.Okres.Id), _
                                  Nothing)

        ' The period combo above lists the document's own period even when it fails the
        ' Status/Miesiac filter, so the stored value stays selectable. It is filled before the
        ' date is set because setting the date raises ValueChanged, which runs PVKlawisze and
        ' validation, and validation reads CboOkres.SelectedItem.
        DtDataDokumentu.Value = lVDok.DataDokumentu
        TxtNrDokumentu.Text = lVDok.NrDokumentu

        ' An empty Tresc gets a default built from the source document's number and its date in
        ' yyyy-MM-dd form; otherwise the stored text is kept.
        If lVDok.Tresc = "" Then
            TxtTresc.Text = "Dotyczy: " & lVDok.NrDokumentuSrc & " z dn: " & Format(lVDok.DataDokumentuSrc, "yyyy-MM-dd")
        Else
            TxtTresc.Text = lVDok.Tresc
        End If

        ' With a payment method set, that method is selected and the stored due date is kept.
        ' Without one, the combo is asked for Id 0 and the due date is derived: for example, a
        ' document date plus DniTerminuPlatnosci of 14 gives a due date 14 days later.
        If Not IsNothing(lVDok.SposobZaplaty) Then
            MdlMain.ObjApp.FillAnyCbo(CboSposobZaplaty, _
                                      "SELECT * FROM tbSposobyZaplaty " & _
                                      "ORDER BY Sort, Nazwa", _
                                      New CListItem(lVDok.SposobZaplaty.Id), _
                                      Nothing)

            DtTerminPlatnosci.Value = lVDok.TerminPlatnosci
        Else
            MdlMain.ObjApp.FillAnyCbo(CboSposobZaplaty, _
                                      "SELECT * FROM tbSposobyZaplaty " & _
                                      "ORDER BY Sort, Nazwa", _
                                      New CListItem(0), _
                                      Nothing)

            DtTerminPlatnosci.Value = lVDok.DataDokumentu.AddDays(lVDok.RodzajDokumentu.DniTerminuPlatnosci)
        End If

        ' The format groups digits with spaces, so 1234567.5 is shown as "1 234 567.50".
        TxtKwota.Text = Format(lVDok.WrBrutto, "### ### ##0.00")

        ' A stored bank account object is selected by its Id, passing the Glowny account kind.
        ' Without one, only the stored account number text is passed to the fill routine.
        If Not IsNothing(lVDok.RachunekBankowy) Then
            MdlMain.ObjApp.FillCboRachunkiBankowe(CboRachunekBankowy, lVDok.RachunekBankowy.Id, CApp.ERodzajRachunkuBankowego.Glowny)
        Else
            MdlMain.ObjApp.FillCboRachunkiBankowe(CboRachunekBankowy, lVDok.NrRachunkuBankowego)
        End If

        ' Both lists are filled with index 0, so the first line of each is selected. Each fill
        ' ends with PVKlawisze, so the buttons are set once loading finishes.
        FillListVBylo(0)
        FillListVWinnoByc(0)

    End Sub

    ''' <summary>
    ''' The combo selections are cast straight to CListItem, so each combo must have a selection; OK
    ''' and Save are enabled only when PVValidateForm confirms this. DataZdarzenia is always set
    ''' equal to the document date. The bank account is rebuilt and loaded from the selected Id, and
    ''' its number and bank name are copied onto the document as plain values.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lVDok As CDokumentSprzedazy = Item

        lVDok.Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
        lVDok.DataDokumentu = DtDataDokumentu.Value
        lVDok.DataZdarzenia = DtDataDokumentu.Value
        lVDok.Tresc = TxtTresc.Text
        lVDok.SposobZaplaty = New CSposobZaplaty(CType(CboSposobZaplaty.SelectedItem, CListItem).Id)
        lVDok.TerminPlatnosci = DtTerminPlatnosci.Value
        lVDok.RachunekBankowy = New CRachunekBankowy(MdlMain.ObjApp.Db)
        lVDok.RachunekBankowy.Fill(CType(CboRachunekBankowy.SelectedItem, CListItem).Id)
        lVDok.NrRachunkuBankowego = lVDok.RachunekBankowy.NrRachunku
        lVDok.NazwaBanku = lVDok.RachunekBankowy.NazwaBanku
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lVDok As CDokumentSprzedazy = Item
        MyBase.PVKlawisze()
        Dim lPVValidate As Boolean

        ' True for every status except Ksiegi. This one flag decides which fields, toolbar
        ' buttons and OK/Save are enabled here and in CtxMnu_Popup.
        Dim lHasStatusRoboczy As Boolean = lVDok.Status <> CBaseDokument.eStatusType.Ksiegi

        ' Period, date, number and amount can never be edited here, whatever the status.
        CboOkres.Enabled = False
        DtDataDokumentu.Enabled = False
        TxtNrDokumentu.Enabled = False

        TxtTresc.Enabled = lHasStatusRoboczy
        TxtKwota.Enabled = False

        CboSposobZaplaty.Enabled = lHasStatusRoboczy
        DtTerminPlatnosci.Enabled = lHasStatusRoboczy
        CboRachunekBankowy.Enabled = lHasStatusRoboczy

        TBarTowary.Enabled = lHasStatusRoboczy
        ' The toolbar never offers delete, while the context menu in CtxMnu_Popup does.
        TBarTowaryDelete.Enabled = False 'nie usuwamy

        TBarTowaryNew.Enabled = lHasStatusRoboczy
        ' Opening a line needs exactly one selected row, because ButtonClick reads
        ' SelectedItems(0).
        TBarTowaryOpen.Enabled = lHasStatusRoboczy And ListVPozycjeMaByc.SelectedItems.Count = 1

        ' Validation is recomputed on every call. PVKlawisze runs after every list fill, date
        ' change and selection change.
        lPVValidate = PVValidateForm.BResult

        BtOk.Enabled = lPVValidate And lHasStatusRoboczy
        BtSave.Enabled = lPVValidate And lHasStatusRoboczy
    End Sub

    ''' <summary>
    ''' Checks run in order and return the first failure with its message. The final date-range
    ''' check returns False with no message.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lRet As Boolean = True
        Dim lVDok As CDokumentSprzedazy = Item

        If IsNothing(lVDok.RodzajDokumentu) Then
            Return New CRet(False, "Nie wybrano typu dokumentu!")
        End If

        If IsNothing(lVDok.Kontrahent) Then
            Return New CRet(False, "Nie wybrano kontrahenta!")
        End If

        If IsNothing(CboOkres.SelectedItem) Then
            Return New CRet(False, "Nie wybrano okresu księgowego!")
        End If

        If IsNothing(CboSposobZaplaty.SelectedItem) Then
            Return New CRet(False, "Nie wybrano sposobu zapłaty!")
        End If

        If IsNothing(CboRachunekBankowy.SelectedItem) Then
            Return New CRet(False, "Nie wybrano rachunku bankowego!")
        End If

        If Not IsNothing(CboOkres.SelectedItem) Then
            Dim lOkres As New COkres(CType(CboOkres.SelectedItem, CListItem).Id)

            ' The document date must lie in the selected period, with both MinDate and MaxDate
            ' inclusive. A date one day past MaxDate fails, and OK and Save stay disabled.
            If DtDataDokumentu.Value < lOkres.MinDate() Or DtDataDokumentu.Value > lOkres.MaxDate() Then
                lRet = False
            End If
        End If

        Return New CRet(lRet)
    End Function

#End Region

#Region " Local "

    ''' <summary>
    ''' Rebuilds the source-lines list from scratch. The price column header and the price shown
    ''' follow VatOd: net price for Netto, gross price otherwise.
    ''' </summary>
    Private Sub FillListVBylo(ByVal IndexPozycji As Integer)
        Dim lVDok As CDokumentSprzedazy = Item
        Dim lVPozL As CPozycjaDokumentuSprzedazySrc
        Dim lVItem As ListViewItem
        With ListVPozycjeBylo
            .SuspendLayout()
            .Items.Clear()

            If lVDok.VatOd = CApp.eVatOd.Netto Then
                CHListVPozycjeCena.Text = "Cena netto"
            Else
                CHListVPozycjeCena.Text = "Cena brutto"
            End If

            For Each lVPozL In lVDok.PozycjeSrc
                ' The shown number is Index + 1, so the line with Index 0 appears as "1".
                lVItem = .Items.Add(CStr(lVPozL.Index + 1))
                lVItem.SubItems.Add(lVPozL.Towar.Nazwa)
                lVItem.SubItems.Add(Format(lVPozL.Ilosc, lVPozL.Towar.FormatStringIlosc))
                lVItem.SubItems.Add(lVPozL.Jm.Nazwa)
                If lVDok.VatOd = CApp.eVatOd.Netto Then
                    lVItem.SubItems.Add(Format(lVPozL.CenaNetto, "### ### ##0.00"))
                Else
                    lVItem.SubItems.Add(Format(lVPozL.CenaBrutto, "### ### ##0.00"))
                End If
                lVItem.SubItems.Add(lVPozL.StawkaVat.Nazwa)
                lVItem.SubItems.Add(Format(lVPozL.WrNetto, "### ### ##0.00"))
                lVItem.SubItems.Add(Format(lVPozL.WrVat, "### ### ##0.00"))
                lVItem.SubItems.Add(Format(lVPozL.WrBrutto, "### ### ##0.00"))

                ' The row to select is matched on the line's Index property, not on its position
                ' in the list.
                If lVPozL.Index = IndexPozycji Then
                    lVItem.Selected = True
                    lVItem.Focused = True
                    lVItem.EnsureVisible()
                End If
            Next

            .ResumeLayout()
            ' The total always comes from the document's WrBrutto, so it stays in step after any
            ' list change.
            TxtKwota.Text = Format(lVDok.WrBrutto, "### ### ##0.00")
            PVKlawisze()
        End With


    End Sub

    ''' <summary>
    ''' Same layout as FillListVBylo, but for PozycjeMaByc; ColumnHeader5 is this list's price
    ''' column. Row order follows the collection, which ButtonClick relies on when it maps a
    ''' selected row back to a line.
    ''' </summary>
    Private Sub FillListVWinnoByc(ByVal IndexPozycji As Integer)
        Dim lVDok As CDokumentSprzedazy = Item
        Dim lVPoz As CPozycjaDokumentuSprzedazy
        Dim lVItem As ListViewItem
        With ListVPozycjeMaByc
            .SuspendLayout()
            .Items.Clear()

            If lVDok.VatOd = CApp.eVatOd.Netto Then
                ColumnHeader5.Text = "Cena netto"
            Else
                ColumnHeader5.Text = "Cena brutto"
            End If

            For Each lVPoz In lVDok.PozycjeMaByc
                lVItem = .Items.Add(CStr(lVPoz.Index + 1))
                lVItem.SubItems.Add(lVPoz.Towar.Nazwa)
                lVItem.SubItems.Add(Format(lVPoz.Ilosc, lVPoz.Towar.FormatStringIlosc))
                lVItem.SubItems.Add(lVPoz.Jm.Nazwa)
                If lVDok.VatOd = CApp.eVatOd.Netto Then
                    lVItem.SubItems.Add(Format(lVPoz.CenaNetto, "### ### ##0.00"))
                Else
                    lVItem.SubItems.Add(Format(lVPoz.CenaBrutto, "### ### ##0.00"))
                End If
                lVItem.SubItems.Add(lVPoz.StawkaVat.Nazwa)
                lVItem.SubItems.Add(Format(lVPoz.WrNetto, "### ### ##0.00"))
                lVItem.SubItems.Add(Format(lVPoz.WrVat, "### ### ##0.00"))
                lVItem.SubItems.Add(Format(lVPoz.WrBrutto, "### ### ##0.00"))

                If lVPoz.Index = IndexPozycji Then
                    lVItem.Selected = True
                    lVItem.Focused = True
                    lVItem.EnsureVisible()
                End If
            Next

            .ResumeLayout()
            TxtKwota.Text = Format(lVDok.WrBrutto, "### ### ##0.00")
            PVKlawisze()
        End With
    End Sub

    ''' <summary>
    ''' Applies the toolbar's status rule to the menu, except that delete is enabled whenever
    ''' exactly one row is selected.
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As Object, _
                             ByVal e As System.EventArgs)

        Dim lVDok As CDokumentSprzedazy = Item
        Dim lHasStatusRoboczy As Boolean = lVDok.Status <> CBaseDokument.eStatusType.Ksiegi

        CtxMnuTowaryNew.Enabled = lHasStatusRoboczy
        CtxMnuTowaryOpen.Enabled = lHasStatusRoboczy And ListVPozycjeMaByc.SelectedItems.Count = 1
        CtxMnuTowaryDelete.Enabled = lHasStatusRoboczy And ListVPozycjeMaByc.SelectedItems.Count = 1
    End Sub

    Private Sub Ctx_Click(ByVal sender As Object, _
                          ByVal e As System.EventArgs)

        ' Menu item tags carry the same command strings as the toolbar buttons, so both take the
        ' same path through ButtonClick.
        Dim lCtxMnu As PVContextMenu.CMenuItem = sender

        ButtonClick(lCtxMnu.Tag)
    End Sub

    Private Sub ButtonClick(ByVal lStrTag As String)
        Dim lVDok As CDokumentSprzedazy = Item
        Dim lVPoz As CPozycjaDokumentuSprzedazy = Nothing
        ' Tags other than NEWTOWAR, OPENTOWAR and DELETETOWAR do nothing.
        Select Case lStrTag

            Case "NEWTOWAR"
                ' While the product list is already attached, a second request does nothing, not
                ' even refocusing it.
                If IsNothing(fTowary) Then
                    fTowary = MdlMain.ObjApp.fTowaryList
                    fTowary.Show()
                    fTowary.SetFocus()
                End If

            Case "OPENTOWAR"
                ' The selected row's position is used as the index into PozycjeMaByc, which holds
                ' because FillListVWinnoByc adds rows in collection order. FillDostepnaIlosc runs
                ' before the line is handed to the editor.
                If IsNothing(fPozycjaDokumentuSprzedazy) Then
                    fPozycjaDokumentuSprzedazy = New frmPozycjaDokumentuSprzedazyKorekta
                    lVPoz = lVDok.PozycjeMaByc(ListVPozycjeMaByc.SelectedItems(0).Index)
                    lVPoz.FillDostepnaIlosc()
                    fPozycjaDokumentuSprzedazy.Item = lVPoz
                    fPozycjaDokumentuSprzedazy.Show()
                    fPozycjaDokumentuSprzedazy.PVSetFocus("DEFAULT")
                End If

            Case "DELETETOWAR"
                ' The confirmation defaults to No (DefaultButton2). After removal the list is
                ' rebuilt with the line whose Index is 0 selected.
                lVPoz = lVDok.PozycjeMaByc(ListVPozycjeMaByc.SelectedItems(0).Index)

                If MsgBox("Usunąć towar " & lVPoz.Towar.Nazwa & "?", _
                          MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                          "Usuwanie") = MsgBoxResult.Yes Then

                    lVDok.PozycjeMaByc.Remove(lVPoz)
                    FillListVWinnoByc(0)
                End If


        End Select

    End Sub

    ''' <summary>
    ''' Toolbar button tags are passed as strings, so they must match the Case labels in ButtonClick
    ''' exactly.
    ''' </summary>
    Private Sub TBarTowary_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
                                                               Handles TBarTowary.ButtonClick
        ButtonClick(CStr(e.Button.Tag))
    End Sub

    ''' <summary>
    ''' Closing clears the field so another editor can be opened. On OK, a line with Index 2
    ''' replaces the third element of PozycjeMaByc, while a negative Index appends the line. The
    ''' list is then redrawn selecting that Index.
    ''' </summary>
    Private Sub fPozycjaDokumentuSprzedazy_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaDokumentuSprzedazy.PVFormEvent
        Dim lVDok As CDokumentSprzedazy = Item
        Dim lVLPozMaByc As CPozycjaDokumentuSprzedazy

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuSprzedazy = Nothing
                Exit Sub

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lVLPozMaByc = CType(e.Item, CPozycjaDokumentuSprzedazy)

                If lVLPozMaByc.Index >= 0 Then
                    lVDok.PozycjeMaByc(lVLPozMaByc.Index) = lVLPozMaByc
                Else
                    lVDok.PozycjeMaByc.Add(lVLPozMaByc)
                End If

                FillListVWinnoByc(lVLPozMaByc.Index)
        End Select
    End Sub

    ''' <summary>
    ''' Each due-date change re-runs enabling and validation.
    ''' </summary>
    Private Sub DtTerminPlatnosci_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtTerminPlatnosci.ValueChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' The date control is disabled here, so this fires mainly when PVFillForm sets the value.
    ''' </summary>
    Private Sub DtDataDokumentu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtDataDokumentu.ValueChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Selection changes decide whether Open is enabled.
    ''' </summary>
    Private Sub ListVPozycje_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVPozycjeMaByc.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' F2 opens the line only with exactly one row selected. Insert works only while the toolbar
    ''' New button is enabled, so it follows the same status rule. The key is marked handled only
    ''' when an action runs.
    ''' </summary>
    Private Sub ListVPozycje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVPozycjeMaByc.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                If ListVPozycjeMaByc.SelectedItems.Count = 1 Then
                    ButtonClick("OPENTOWAR")
                    e.Handled = True
                End If
            Case Keys.Insert
                If TBarTowaryNew.Enabled Then
                    ButtonClick("NEWTOWAR")
                    e.Handled = True
                End If

        End Select
    End Sub


    Private Sub frmDokumentSprzedazyKorekta_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fTowary = Nothing
    End Sub

    ''' <summary>
    ''' On OK, the picked product becomes a new line prefilled with the product's unit, VAT rate,
    ''' default quantity (IloscNaDok) and both prices, and it is sent to the line editor.
    ''' </summary>
    Private Sub fTowary_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fTowary.PVFormEvent
        Dim lVDok As CDokumentSprzedazy = Item
        Dim lVTowar As CTowar = Nothing
        Dim lVPoz As CPozycjaDokumentuSprzedazy = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fTowary = Nothing
                Exit Sub

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lVTowar = CType(e.Item, CTowar)

                ' Each product may appear only once. Picking a product already on the list, or
                ' any product while a line editor is open, is ignored, with no message.
                If Not lVDok.PozycjeMaByc.ExistTowar(lVTowar) AndAlso IsNothing(fPozycjaDokumentuSprzedazy) Then

                    '!!! jedna pozycja może wystąpić tylko raz!!!
                    lVPoz = New CPozycjaDokumentuSprzedazy(lVDok)
                    ' The line gets its own objects created from Ids instead of sharing the
                    ' product's instances.
                    lVPoz.Towar = New CTowar(lVTowar.Id)
                    lVPoz.Jm = New CJm(lVTowar.Jm.Id)
                    lVPoz.StawkaVat = New CStawkaVat(lVTowar.StawkaVat.Id)
                    lVPoz.Ilosc = lVTowar.IloscNaDok
                    lVPoz.CenaNetto = lVTowar.CenaNetto
                    lVPoz.CenaBrutto = lVTowar.CenaBrutto

                    ' The new line is not yet in PozycjeMaByc. It is added only when the editor
                    ' raises FORM_EVENT_OK, so closing the editor without OK discards it.
                    fPozycjaDokumentuSprzedazy = New frmPozycjaDokumentuSprzedazyKorekta
                    fPozycjaDokumentuSprzedazy.Item = lVPoz
                    fPozycjaDokumentuSprzedazy.Show()
                    fPozycjaDokumentuSprzedazy.PVSetFocus("DEFAULT")
                End If
        End Select
    End Sub


#End Region

End Class
