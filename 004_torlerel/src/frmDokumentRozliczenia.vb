''' <summary>
''' Shows a settlement document taken from the base form's Item and lets the user pick its payer,
''' edit meter readings and edit additional positions. PVFillForm loads the header, the payer combo
''' and both lists. Each list refill and each selection change ends in PVKlawisze, which sets which
''' controls are enabled and gates OK/Save on PVValidateForm. Toolbar buttons, context menu items
''' and F2 all go through TbButtonClick, which opens at most one editor of each kind. Each editor
''' reports back through PVFormEvent, whose handler writes the edited object into the document by
''' its Index and refills the lists. For a new document (Id = 0), changing the payer rebuilds
''' advances, readings and positions.
''' </summary>
Public NotInheritable Class frmDokumentRozliczenia
    ''' <summary>
    ''' Holds the single open reading editor. Nothing means none is open: TbButtonClick only creates
    ''' one while this is Nothing, and the FORM_EVENT_CLOSE handler resets it.
    ''' </summary>
    Private WithEvents fWskazanieMiernika As frmWskazanieMiernika
    ''' <summary>
    ''' Same single-instance rule for the position editor, reset in
    ''' fPozycjaDokumentuRozliczenia_PVFormEvent on close.
    ''' </summary>
    Private WithEvents fPozycjaDokumentuRozliczenia As frmPozycjaDokumentuRozliczenia

    Private Sub frmDokumentRozliczenia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These menu items have no Handles clause, so they are wired here to CtxMnuStrip_Click,
        ' which forwards their Tag to TbButtonClick.
        AddHandler CtxMnuStripSkladnikiOpen.Click, AddressOf CtxMnuStrip_Click
        AddHandler CtxMnuStripWskazaniaOpen.Click, AddressOf CtxMnuStrip_Click

        Me.AcceptButton = Me.BtOk
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)

        Dim lDataOd As Date = lObjD.Rozliczenie.DataOd
        Dim lDataDo As Date = lObjD.Rozliczenie.DataDo

        Me.Text = lObjD.FriendName & " nr " & lObjD.NrDokumentu
        Me.TxtNrDokumentu.Text = lObjD.NrDokumentu
        Me.DtDataDokumentu.Value = lObjD.DataDokumentu

        Me.TxtLokal.Text = lObjD.Lokal.ToText

        ' A saved document (Id > 0) keeps its payer, so the combo gets just that one item. A new
        ' document gets its candidate payers from the query below.
        If lObjD.Id > 0 Then
            Me.CboPlatnikLokalu.Items.Clear()
            Me.CboPlatnikLokalu.Items.Add(New CListItem(lObjD.PlatnikLokalu.Id, lObjD.PlatnikLokalu.Platnik.Nazwa))
            Me.CboPlatnikLokalu.SelectedIndex = 0
        Else
            ' Selects the document's own payer plus every payer of the same Lokal whose
            ' DataOd..DataDo range overlaps the settlement period. For a January–March period, a
            ' payer valid February–December qualifies, while one that ended before January does
            ' not.
            Dim lStrSQL As String = "SELECT tbPlatnicyLokali.Id, tbPozycjeSlownikow.Nazwa, tbPlatnicyLokali.DataOd, tbPlatnicyLokali.DataDo " & _
                                    "FROM tbPlatnicyLokali INNER JOIN " & _
                                    "tbPozycjeSlownikow ON tbPlatnicyLokali.IdPlatnika = tbPozycjeSlownikow.Id " & _
                                    "WHERE tbPlatnicyLokali.Id = " & lObjD.PlatnikLokalu.Id & " OR ((tbPlatnicyLokali.IdLokalu = " & lObjD.Lokal.Id & ") " & _
                                        "AND (tbPlatnicyLokali.DataOd <= '" & Format(lDataDo, "yyyMMdd") & "') " & _
                                        "AND (tbPlatnicyLokali.DataDo >= '" & Format(lDataOd, "yyyMMdd") & "'))"
            ObjApp.FillAnyCbo(Me.CboPlatnikLokalu, lStrSQL, New CListItem(lObjD.PlatnikLokalu.Id), Nothing)
        End If
        ' The count is shown only when there is a choice, for example "Płatnik (3)". With one item
        ' the label keeps its designer text.
        If Me.CboPlatnikLokalu.Items.Count > 1 Then
            Me.LblPlatnikLokalu.Text = "Płatnik" & " (" & Me.CboPlatnikLokalu.Items.Count & ")"
        End If
        Me.DtDataOd.Value = lObjD.DataOd
        Me.DtDataDo.Value = lObjD.DataDo

        Me.TxtIloscDni.Text = lObjD.IloscDni

        ' Both fills end by calling PVKlawisze, so button states match the freshly filled lists.
        Me.FillListVWskazania(0)
        Me.FillListVPozycje(0)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)

        ' Only the payer is copied back here. The header dates are disabled in PVKlawisze, and
        ' readings and positions are written into the document directly by the editor event
        ' handlers.
        lObjD.PlatnikLokalu = New CPlatnikLokalu(CType(Me.CboPlatnikLokalu.SelectedItem, CListItem).Id)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)

        MyBase.PVKlawisze()
        ' All editing is blocked once the status is Ksiegi.
        Dim lBEdit As Boolean = (lObjD.Status <> CBaseDokument.eStatusType.Ksiegi)

        ' The payer can change only on a new document, matching
        ' CboPlatnikLokalu_SelectedIndexChanged, which rebuilds the contents only when Id = 0.
        Me.CboPlatnikLokalu.Enabled = (lObjD.Id = 0)

        Me.TxtNrDokumentu.Enabled = False
        Me.DtDataDokumentu.Enabled = False
        Me.DtDataOd.Enabled = False
        Me.DtDataDo.Enabled = False
        Me.TBarWskazania.Enabled = lBEdit And (lObjD.Lokal.Id > 0)
        If (lBEdit And (Me.ListVWskazania.SelectedItems.Count = 1)) Then
            Me.TBarWskazaniaBtOpen.Enabled = True
            Me.CtxMnuStripWskazaniaOpen.Enabled = Me.TBarWskazaniaBtOpen.Enabled
        Else
            Me.TBarWskazaniaBtOpen.Enabled = False
            Me.CtxMnuStripWskazaniaOpen.Enabled = False
        End If

        Me.TBarPozycje.Enabled = lBEdit And (lObjD.PlatnikLokalu.Id > 0)
        If (lBEdit And (Me.ListVPozycje.SelectedItems.Count = 1)) Then
            ' Open is allowed only for positions with PozDod = Yes. The ListView row index is used
            ' directly as the index into Pozycje, which works because FillListVPozycje adds rows
            ' in Pozycje order.
            Me.TBarPozycjeBtOpen.Enabled = (lObjD.Pozycje(Me.ListVPozycje.SelectedItems(0).Index).PozDod = CApp.YesNo.Yes)
            Me.CtxMnuStripSkladnikiOpen.Enabled = Me.TBarPozycjeBtOpen.Enabled
        Else
            Me.TBarPozycjeBtOpen.Enabled = False
            Me.CtxMnuStripSkladnikiOpen.Enabled = False
        End If

        ' Validation runs again on every selection change and refill, so OK/Save switch on as soon
        ' as a payer is chosen and positions exist.
        Dim lValid As Boolean = Me.PVValidateForm.BResult

        Me.BtOk.Enabled = lValid And lBEdit
        Me.BtSave.Enabled = lValid And lBEdit
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBRet As Boolean = True

        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)

        If (IsNothing(Me.CboPlatnikLokalu.SelectedItem)) Then
            Return New CRet(False, "Nie wybrano płatnika!")
        End If

        ' An empty position list makes the form invalid without a message, so OK/Save simply stay
        ' disabled.
        If (lObjD.Pozycje.Count = 0) Then Return New CRet(False)

        Return New CRet(lBRet)
    End Function

    ''' <summary>
    ''' IndexPozycji is matched against each reading's Index to reselect a row. After editing
    ''' reading 2, that row is selected again and scrolled into view.
    ''' </summary>
    Private Sub FillListVWskazania(ByVal IndexPozycji As Integer)
        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)

        ' Layout is suspended while the list is cleared and rebuilt.
        Me.ListVWskazania.SuspendLayout()

        Me.ListVWskazania.Items.Clear()

        For Each lWskazanieMiernika As CWskazanieMiernika In lObjD.WskazaniaMiernikow
            Dim lLItem As ListViewItem = Me.ListVWskazania.Items.Add(lWskazanieMiernika.Miernik.TypMiernika.Symbol & " " & lWskazanieMiernika.Miernik.NrMiernika)
            lLItem.SubItems.Add(Format(lWskazanieMiernika.StanPoprzedni, "### ##0.0000"))
            lLItem.SubItems.Add(Format(lWskazanieMiernika.StanAktualny, "### ##0.0000"))
            lLItem.SubItems.Add(Format(lWskazanieMiernika.Ilosc, "### ##0.0000"))

            If (lWskazanieMiernika.Index = IndexPozycji) Then
                lLItem.Selected = True
                lLItem.Focused = True
                lLItem.EnsureVisible()
            End If
            lLItem.ImageIndex = 0
        Next

        Me.ListVWskazania.ResumeLayout()

        Me.PVKlawisze()
    End Sub

    ''' <summary>
    ''' The default of -1 leaves no row selected unless some position's Index is -1.
    ''' </summary>
    Private Sub FillListVPozycje(Optional ByVal IndexPozycji As Integer = -1)
        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)

        Me.ListVPozycje.SuspendLayout()

        Me.ListVPozycje.Items.Clear()

        For Each lPozycja As CPozycjaDokumentuRozliczenia In lObjD.Pozycje
            Dim lLItem As ListViewItem = Me.ListVPozycje.Items.Add(lPozycja.Skladnik.Nazwa)
            lLItem.SubItems.Add(Format(lPozycja.Ilosc, "### ##0.0000"))
            lLItem.SubItems.Add(lPozycja.Jm.Nazwa)
            lLItem.SubItems.Add(Format(lPozycja.CenaNetto, "### ### ##0.00"))
            lLItem.SubItems.Add(lPozycja.StawkaVat.Nazwa)
            lLItem.SubItems.Add(Format(lPozycja.WrBrutto, "### ### ##0.00"))
            lLItem.SubItems.Add(Format(lPozycja.WrZaliczkiBrutto, "### ### ##0.00"))
            ' This column is WrZaliczkiNetto divided by CenaNetto, for example 150.00 / 2.50 =
            ' 60.00. A zero price shows 0 instead of dividing by zero.
            If (lPozycja.CenaNetto <> 0) Then
                lLItem.SubItems.Add(Format(lPozycja.WrZaliczkiNetto / lPozycja.CenaNetto, "### ### ##0.00"))
            Else
                lLItem.SubItems.Add(Format(0, "### ##0.0000"))
            End If
            lLItem.SubItems.Add(Format(lPozycja.WrRoznicBrutto, "### ### ##0.00"))
            ' The amount left to settle is gross value minus gross advances plus gross
            ' differences, for example 1000.00 - 800.00 + 12.50 = 212.50.
            lLItem.SubItems.Add(Format(lPozycja.WrBrutto - lPozycja.WrZaliczkiBrutto + lPozycja.WrRoznicBrutto, "### ### ##0.00"))
            If (lPozycja.Index = IndexPozycji) Then
                lLItem.Selected = True
                lLItem.Focused = True
                lLItem.EnsureVisible()
            End If
            lLItem.ImageIndex = 1
        Next

        Me.ListVPozycje.ResumeLayout()

        Me.PVKlawisze()
    End Sub

    Private Sub TBarPozycje_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarPozycje.ButtonClick
        ' The button's Tag string is the command. TbButtonClick decides what it opens from the
        ' focused list.
        Me.TbButtonClick(e.Button.Tag)
    End Sub

    Private Sub TBarWskazania_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarWskazania.ButtonClick
        Me.TbButtonClick(e.Button.Tag)
    End Sub

    Private Sub ListVWskazania_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVWskazania.KeyUp
        Select Case e.KeyCode
            Case Keys.F2
                ' F2 follows the same enable rules as the toolbar's open button.
                If Me.TBarWskazaniaBtOpen.Enabled Then TbButtonClick("OPENWSKAZANIE")
        End Select
    End Sub

    Private Sub TbButtonClick(ByVal lStrTag As String)
        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)

        Dim lCPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia = Nothing

        If Not IsNothing(Me.ActiveControl) Then

            ' The same tag, for example "OPEN", opens a position or a reading depending on which
            ' list is the ActiveControl. With focus anywhere else, nothing happens.
            Select Case Me.ActiveControl.Name
                Case Me.ListVPozycje.Name
                    Select Case lStrTag
                        Case "OPENPOZYCJA", "OPEN", "OPENSKLADNIK"
                            ' Positions open only in status Bufor, which is narrower than the
                            ' non-Ksiegi rule PVKlawisze uses to enable the button.
                            If (Me.ListVPozycje.SelectedItems.Count = 1) And (lObjD.Status = CBaseDokument.eStatusType.Bufor) Then
                                lCPozycjaDokumentuRozliczenia = lObjD.Pozycje(Me.ListVPozycje.SelectedItems(0).Index)

                                ' Only PozDod positions open, and only if no position editor is
                                ' already open.
                                If (lCPozycjaDokumentuRozliczenia.PozDod = CApp.YesNo.Yes) And IsNothing(Me.fPozycjaDokumentuRozliczenia) Then

                                    fPozycjaDokumentuRozliczenia = New frmPozycjaDokumentuRozliczenia

                                    ' The editor gets the object from Pozycje. Changes come back
                                    ' through FORM_EVENT_OK, which stores it again by its Index.
                                    fPozycjaDokumentuRozliczenia.Item = lCPozycjaDokumentuRozliczenia
                                    fPozycjaDokumentuRozliczenia.Show()
                                    fPozycjaDokumentuRozliczenia.PVSetFocus("DEFAULT")
                                End If
                            End If
                    End Select

                Case Me.ListVWskazania.Name
                    Select Case lStrTag
                        Case "OPEN", "OPENWSKAZANIE"
                            ' Only one reading editor may be open at a time. A second request is
                            ' ignored while fWskazanieMiernika is set.
                            If IsNothing(Me.fWskazanieMiernika) And (Me.ListVWskazania.SelectedItems.Count = 1) Then
                                fWskazanieMiernika = New frmWskazanieMiernika
                                fWskazanieMiernika.Item = lObjD.WskazaniaMiernikow(Me.ListVWskazania.SelectedItems(0).Index)
                                fWskazanieMiernika.Show()
                                fWskazanieMiernika.PVSetFocus("DEFAULT")
                            End If
                    End Select
            End Select
        End If
    End Sub

    Private Sub ListVPozycje_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVPozycje.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub

    Private Sub ListVWskazania_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVWskazania.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub

    Private Sub CboPlatnikLokalu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboPlatnikLokalu.SelectedIndexChanged
        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)

        ' Rebuilding happens only for unsaved documents. A saved one has a single fixed payer
        ' item.
        If (lObjD.Id = 0) Then
            If Not (IsNothing(Me.CboPlatnikLokalu.SelectedItem)) Then
                lObjD.PlatnikLokalu = New CPlatnikLokalu(CType(Me.CboPlatnikLokalu.SelectedItem, CListItem).Id)
            Else
                ' With no selection, an empty CPlatnikLokalu is stored before refilling, so the
                ' dependent lists are rebuilt for no payer.
                lObjD.PlatnikLokalu = New CPlatnikLokalu()
            End If
            ' The payer is set first and everything is refilled from it. Pozycje is cleared before
            ' FillPozycje, and the period and day count are reloaded because they are read from
            ' the document after the refill.
            lObjD.FillZaliczki()
            lObjD.FillWskazania()

            lObjD.Pozycje.Clear()
            lObjD.FillPozycje()

            Me.DtDataOd.Value = lObjD.DataOd
            Me.DtDataDo.Value = lObjD.DataDo

            Me.TxtIloscDni.Text = lObjD.IloscDni

            Me.FillListVWskazania(0)
            Me.FillListVPozycje()
        End If
    End Sub

    Private Sub fWskazanieMiernika_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fWskazanieMiernika.PVFormEvent
        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)
        Dim lPozycjaDoZaznaczenia As Integer = 0
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lCWskazanieMiernika As CWskazanieMiernika = CType(e.Item, CWskazanieMiernika)
                ' The edited reading replaces the list entry at its own Index.
                lObjD.WskazaniaMiernikow(lCWskazanieMiernika.Index) = lCWskazanieMiernika

                Me.FillListVWskazania(lCWskazanieMiernika.Index)

                ' odświeżenie listki pozycji (pozycje stałe)
                lObjD.RefreshPozycje()
                Me.FillListVPozycje()

                ' szybsze przechodzenie do edycji kolejnego miernika
                If Me.ListVWskazania.SelectedItems.Count > 0 Then
                    If (Me.ListVWskazania.SelectedItems(0).Index < Me.ListVWskazania.Items.Count - 1) Then
                        If Not (IsNothing(Me.fWskazanieMiernika)) Then
                            Me.fWskazanieMiernika.Close()
                            Me.fWskazanieMiernika = Nothing
                        End If
                        lPozycjaDoZaznaczenia = Me.ListVWskazania.SelectedItems(0).Index + 1
                        Me.ListVWskazania.Items(lPozycjaDoZaznaczenia).Selected = True
                        Me.ListVWskazania.Items(lPozycjaDoZaznaczenia).Focused = True
                        Me.TbButtonClick("OPENWSKAZANIE")
                    End If
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field lets TbButtonClick open a new editor next time.
                Me.fWskazanieMiernika = Nothing
        End Select
    End Sub

    Private Sub fPozycjaDokumentuRozliczenia_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaDokumentuRozliczenia.PVFormEvent
        Dim lObjD As CDokumentRozliczenia = CType(Me.Item, CDokumentRozliczenia)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lCPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia = CType(e.Item, CPozycjaDokumentuRozliczenia)
                ' An Index of 0 or more replaces that position, and a negative one appends it. The
                ' refill then reselects by that same Index.
                If (lCPozycjaDokumentuRozliczenia.Index >= 0) Then
                    lObjD.Pozycje(lCPozycjaDokumentuRozliczenia.Index) = lCPozycjaDokumentuRozliczenia
                Else
                    lObjD.Pozycje.Add(lCPozycjaDokumentuRozliczenia)
                End If
                Me.FillListVPozycje(lCPozycjaDokumentuRozliczenia.Index)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPozycjaDokumentuRozliczenia = Nothing
        End Select
    End Sub

    Private Sub CtxMnuStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Menu items carry the same Tag strings as the toolbar buttons, so they share
        ' TbButtonClick.
        Me.TbButtonClick(CType(sender, ToolStripItem).Tag)
    End Sub

End Class
