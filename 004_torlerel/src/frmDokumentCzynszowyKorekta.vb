''' <summary>
''' Edits a correction rent document: the source document's lines appear read-only in
''' ListVPozycjeBylo, and the corrected lines are built in ListVPozycjeMaByc through two child
''' windows. PVFillForm loads the header into the controls and fills both lists, PVFillObject copies
''' the edited header fields back, and PVKlawisze re-decides which controls are enabled after each
''' list refill, date change or selection change. Picking a component in the shared component window
''' raises an event here that builds a new line and opens the line editor. The editor's OK event
''' prorates prices for a partial date range, stores the line and refills the list. While either
''' child-form field is set, a second instance of that window is not opened.
''' </summary>
Public Class frmDokumentCzynszowyKorekta
    Inherits frmBaseDbItem
    ''' <summary>
    ''' Premises, payer and owner snapshot rebuilt in PVFillForm; PVValidateForm checks its three
    ''' members and PVKlawisze reads Lokal.Id to decide whether line editing is allowed.
    ''' </summary>
    Dim mvarLokalPlatnikWlasciciel As New CLokalPlatnikWlasciciel
    ''' <summary>
    ''' Declared WithEvents so fPozycjaDokumentuCzynszowego_PVFormEvent receives the editor's OK and
    ''' close events; Nothing means no line editor is open.
    ''' </summary>
    Private WithEvents fPozycjaDokumentuCzynszowego As frmPozycjaDokumentuCzynszowego
    ''' <summary>
    ''' Reference to the shared component picker from ObjApp; it is set only while this form listens
    ''' to it, and it is cleared on the picker's close event and when this form closes.
    ''' </summary>
    Private WithEvents fSkladniki As frmSkladniki

#Region "Init form"

    Protected Overrides Sub PVFillForm()
        With CType(Me.Item, CDokumentCzynszowy)

            ' Without a document type nothing else is loaded, so the controls keep their designer
            ' values and both lists stay empty.
            If IsNothing(.TypDokumentu) OrElse .TypDokumentu.Id = 0 Then
                MsgBox("Nie wybrano typu dokumentu!")
                Exit Sub
            End If
            Me.Text = .TypDokumentu.Nazwa & " nr " & .NrDokumentu

            ' Taken from the document header, so validation and button enabling depend on what the
            ' document already holds, not on any user choice in this form.
            mvarLokalPlatnikWlasciciel = New CLokalPlatnikWlasciciel(.Lokal, .Platnik, .Wlasciciel, Nothing)
            TxtLokalPlatnikWlasciciel.Text = .Platnik.ToText & ", " & .Lokal.ToText
            TxtSrcDok.Text = .NrDokumentuSrc & " z dnia: " & Format(.DataDokumentuSrc, "yyyy-MM-dd")
            ' The document's own period is always listed through the Id clause, even if it fails
            ' the Status/Miesiac filter, so an existing document still shows its period; the
            ' CListItem preselects it.
            ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Id = " & .Okres.Id & " OR (Status = 0 AND Miesiac > 0) ORDER BY Rok, Miesiac", New CListItem(.Okres.Id), Nothing)
            DtDataDokumentu.Value = .DataDokumentu
            DtDataZdarzenia.Value = .DataZdarzenia
            TxtNrDokumentu.Text = .NrDokumentu
            DtDataOd.Value = .DataOd.Date
            DtDataDo.Value = .DataDo.Date
            ' An empty Tresc gets a default text that names the source document number and its
            ' date.
            If .Tresc = "" Then
                TxtTresc.Text = "Dotyczy: " & .NrDokumentuSrc & " z dn: " & Format(.DataDokumentuSrc, "yyyy-MM-dd")
            Else
                TxtTresc.Text = .Tresc
            End If

            ' With no payment method stored, the combo is left without a preselection and the due
            ' date defaults to the document date plus the type's DniTerminuPlatnosci days.
            If Not IsNothing(.SposobZaplaty) Then
                ObjApp.FillAnyCbo(CboSposobZaplaty, "SELECT * FROM tbSposobyZaplaty ORDER BY Sort, Nazwa", New CListItem(.SposobZaplaty.Id), Nothing)
                DtTerminPlatnosci.Value = .TerminPlatnosci
            Else
                ObjApp.FillAnyCbo(CboSposobZaplaty, "SELECT * FROM tbSposobyZaplaty ORDER BY Sort, Nazwa", Nothing, Nothing)
                DtTerminPlatnosci.Value = .DataDokumentu.AddDays(.TypDokumentu.DniTerminuPlatnosci)
            End If

            TxtKwota.Text = Format(.WrBrutto, "### ### ##0.00")
            ' Index 0 selects the first line of each list; each fill also refreshes TxtKwota and
            ' calls PVKlawisze.
            FillListVBylo(0)
            FillListVWinnoByc(0)

        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Me.Item, CDokumentCzynszowy)
            ' Relies on both combos having a selection; PVKlawisze enables OK and Save only when
            ' PVValidateForm passes, and that check requires both.
            .Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
            .DataDokumentu = DtDataDokumentu.Value
            .DataZdarzenia = DtDataZdarzenia.Value
            .DataOd = DtDataOd.Value
            .DataDo = DtDataDo.Value
            ' With automatic numbering the number typed in the box is ignored and the document
            ' keeps its current NrDokumentu.
            If .TypDokumentu.AutoNumer = CApp.YesNo.No Then .NrDokumentu = TxtNrDokumentu.Text
            .Tresc = TxtTresc.Text
            ' New objects are built from the selected Id only, not from the list item itself.
            .SposobZaplaty = New CSposobZaplaty(CType(CboSposobZaplaty.SelectedItem, CListItem).Id)
            .TerminPlatnosci = DtTerminPlatnosci.Value

        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        With CType(Me.Item, CDokumentCzynszowy)
            MyBase.PVKlawisze()

            Dim bEdit As Boolean
            ' The document is editable only while Status is nonzero and no KsefNumber has been
            ' assigned; once a number exists, every field and line action below is locked.
            bEdit = (.Status <> 0) And (.KsefNumber = "")

            ' Period and document date can be changed only on a new document (Id = 0), not after
            ' it has been saved.
            CboOkres.Enabled = (.Id = 0) And bEdit
            DtDataDokumentu.Enabled = (.Id = 0) And bEdit
            DtDataZdarzenia.Enabled = bEdit
            TxtNrDokumentu.Enabled = (.TypDokumentu.AutoNumer = CApp.YesNo.No) And bEdit

            ' The date range and total are always read-only: the range comes from the document,
            ' and the total is refreshed from WrBrutto after each list fill.
            DtDataOd.Enabled = False
            DtDataDo.Enabled = False
            TxtTresc.Enabled = bEdit
            TxtKwota.Enabled = False
            CboSposobZaplaty.Enabled = bEdit
            DtTerminPlatnosci.Enabled = bEdit

            ' Line tools also need premises with a positive Id, because new lines take their
            ' quantities from the premises.
            TBarSkladniki.Enabled = (bEdit) And (mvarLokalPlatnikWlasciciel.Lokal.Id > 0)
            ' The toolbar delete is always disabled; lines can be deleted only through the context
            ' menu.
            TBarSkladnikiDelete.Enabled = False
            TBarSkladnikiNew.Enabled = bEdit
            ' Opening works on a single line, so it needs exactly one selected item in the
            ' corrected list.
            TBarSkladnikiOpen.Enabled = (bEdit) And (ListVPozycjeMaByc.SelectedItems.Count = 1)

            Dim bEditPoz As Boolean
            bEditPoz = (bEdit) And (mvarLokalPlatnikWlasciciel.Lokal.Id > 0)
            CtxMnuSkladnikiNew.Enabled = bEditPoz
            CtxMnuSkladnikiOpen.Enabled = (bEditPoz) And (ListVPozycjeMaByc.SelectedItems.Count = 1)
            CtxMnuSkladnikiDelete.Enabled = (bEditPoz) And (ListVPozycjeMaByc.SelectedItems.Count = 1)

            Dim bValidation As Boolean
            ' Validation runs on every refresh, so OK and Save follow the current state of the
            ' fields.
            bValidation = PVValidateForm().BResult
            BtOk.Enabled = (bValidation) And (bEdit)
            BtSave.Enabled = (bValidation) And (bEdit)

        End With
    End Sub

    ''' <summary>
    ''' Returns the message of the first failed check; a document date outside the chosen period
    ''' fails with no message.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim bRet As Boolean = True
        With CType(Me.Item, CDokumentCzynszowy)

            If IsNothing(.TypDokumentu) Then Return New CRet(False, "Nie wybrano typu dokumentu!")
            If IsNothing(mvarLokalPlatnikWlasciciel.Lokal) Or IsNothing(mvarLokalPlatnikWlasciciel.Platnik) Or IsNothing(mvarLokalPlatnikWlasciciel.Wlasciciel) Then Return New CRet(False, "Nie wybrano lokalu i płatnika!")
            If IsNothing(CboOkres.SelectedItem) Then Return New CRet(False, "Nie wybrano okresu księgowego!")
            If .TypDokumentu.AutoNumer = CApp.YesNo.No And Trim(TxtNrDokumentu.Text) = "" Then Return New CRet(False, "Brak numeru dokumentu!")
            If IsNothing(CboSposobZaplaty.SelectedItem) Then Return New CRet(False, "Nie wybrano sposobu zapłaty!")

            ' Always true here, since a missing period already returned above.
            If Not IsNothing(CboOkres.SelectedItem) Then
                Dim typOkresu As New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
                ' The document date must lie within the selected period's MinDate..MaxDate, both
                ' bounds inclusive.
                If DtDataDokumentu.Value < typOkresu.MinDate() Or DtDataDokumentu.Value > typOkresu.MaxDate() Then bRet = False
            End If

            Return New CRet(bRet)

        End With
    End Function

    ''' <summary>
    ''' Rebuilds the read-only list of source lines and selects the one whose Index equals
    ''' IndexPozycji; the number column shows Index + 1.
    ''' </summary>
    Private Sub FillListVBylo(ByVal IndexPozycji As Integer)
        With CType(Me.Item, CDokumentCzynszowy)
            ListVPozycjeBylo.SuspendLayout()
            ListVPozycjeBylo.Items.Clear()
            ' Sets the same price column header that FillListVWinnoByc sets, choosing net or gross
            ' by the document's VatOd.
            If .VatOd = CApp.eVatOd.Netto Then
                CHListVPozycjeCena.Text = "Cena netto"
            Else
                CHListVPozycjeCena.Text = "Cena brutto"
            End If
            For Each pozycjaSrc As CPozycjaDokumentuCzynszowegoSrc In .PozycjeSrc
                Dim lvItem As ListViewItem = ListVPozycjeBylo.Items.Add(CStr(pozycjaSrc.Index + 1))
                lvItem.SubItems.Add(pozycjaSrc.Skladnik.Nazwa)
                lvItem.SubItems.Add(Format(pozycjaSrc.Ilosc, "### ##0.0000"))
                lvItem.SubItems.Add(pozycjaSrc.Jm.Nazwa)
                If .VatOd = CApp.eVatOd.Netto Then
                    lvItem.SubItems.Add(Format(pozycjaSrc.CenaNetto, "### ### ##0.00"))
                Else
                    lvItem.SubItems.Add(Format(pozycjaSrc.CenaBrutto, "### ### ##0.00"))
                End If
                lvItem.SubItems.Add(pozycjaSrc.StawkaVat.Nazwa)
                lvItem.SubItems.Add(Format(pozycjaSrc.WrNetto, "### ### ##0.00"))
                lvItem.SubItems.Add(Format(pozycjaSrc.WrVat, "### ### ##0.00"))
                lvItem.SubItems.Add(Format(pozycjaSrc.WrBrutto, "### ### ##0.00"))
                ' Only a line with a matching Index is selected and scrolled into view; if none
                ' matches, nothing is selected.
                If pozycjaSrc.Index = IndexPozycji Then
                    lvItem.Selected = True
                    lvItem.Focused = True
                    lvItem.EnsureVisible()
                End If
            Next pozycjaSrc
            ListVPozycjeBylo.ResumeLayout()
            TxtKwota.Text = Format(.WrBrutto, "### ### ##0.00")
            PVKlawisze()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the corrected-lines list from PozycjeMaByc in collection order, which the open and
    ''' delete actions rely on when they use the list index as the collection index.
    ''' </summary>
    Private Sub FillListVWinnoByc(ByVal IndexPozycji As Integer)
        With CType(Me.Item, CDokumentCzynszowy)
            ListVPozycjeMaByc.SuspendLayout()
            ListVPozycjeMaByc.Items.Clear()
            If .VatOd = CApp.eVatOd.Netto Then
                CHListVPozycjeCena.Text = "Cena netto"
            Else
                CHListVPozycjeCena.Text = "Cena brutto"
            End If
            For Each pozycja As CPozycjaDokumentuCzynszowego In .PozycjeMaByc
                Dim lvItem As ListViewItem = ListVPozycjeMaByc.Items.Add(CStr(pozycja.Index + 1))
                lvItem.SubItems.Add(pozycja.Skladnik.Nazwa)
                lvItem.SubItems.Add(Format(pozycja.Ilosc, "### ##0.0000"))
                lvItem.SubItems.Add(pozycja.Jm.Nazwa)
                If .VatOd = CApp.eVatOd.Netto Then
                    lvItem.SubItems.Add(Format(pozycja.CenaNetto, "### ### ##0.00"))
                Else
                    lvItem.SubItems.Add(Format(pozycja.CenaBrutto, "### ### ##0.00"))
                End If
                lvItem.SubItems.Add(pozycja.StawkaVat.Nazwa)
                lvItem.SubItems.Add(Format(pozycja.WrNetto, "### ### ##0.00"))
                lvItem.SubItems.Add(Format(pozycja.WrVat, "### ### ##0.00"))
                lvItem.SubItems.Add(Format(pozycja.WrBrutto, "### ### ##0.00"))
                ' After an edit, the caller passes the edited line's Index, so that line stays
                ' selected.
                If pozycja.Index = IndexPozycji Then
                    lvItem.Selected = True
                    lvItem.Focused = True
                    lvItem.EnsureVisible()
                End If
            Next pozycja
            ListVPozycjeMaByc.ResumeLayout()
            TxtKwota.Text = Format(.WrBrutto, "### ### ##0.00")
            PVKlawisze()
        End With
    End Sub

    ''' <summary>
    ''' Handles the three line tags here and passes every other tag to the base form.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        With CType(Me.Item, CDokumentCzynszowy)
            Dim Ret As New CRet()

            Dim pozycja As CPozycjaDokumentuCzynszowego

            Select Case lStrTag
                Case "NEWSKLADNIK"
                    ' Opens the picker only if this form is not already listening to it; picks
                    ' come back through fSkladniki_PVFormEvent.
                    If IsNothing(fSkladniki) Then
                        fSkladniki = ObjApp.fSkladniki
                        fSkladniki.Show()
                        fSkladniki.SetFocus()
                    End If

                Case "OPENSKLADNIK"
                    ' Does nothing while an editor is open; otherwise the editor gets the
                    ' collection line at the selected list row, and Item is set before Show.
                    If IsNothing(fPozycjaDokumentuCzynszowego) Then
                        fPozycjaDokumentuCzynszowego = New frmPozycjaDokumentuCzynszowego
                        fPozycjaDokumentuCzynszowego.Item = .PozycjeMaByc.Item(ListVPozycjeMaByc.SelectedItems(0).Index)
                        fPozycjaDokumentuCzynszowego.Show()
                        fPozycjaDokumentuCzynszowego.PVSetFocus("DEFAULT")
                    End If

                Case "DELETESKLADNIK"
                    ' Assumes exactly one selected row, which the context menu's enabling rule
                    ' requires.
                    pozycja = .PozycjeMaByc.Item(ListVPozycjeMaByc.SelectedItems(0).Index)
                    ' The default button is No, so pressing Enter does not delete; after a removal
                    ' the list is rebuilt and its first line selected.
                    If MsgBox("Usunąć składnik " & pozycja.Skladnik.Nazwa & "?", vbYesNo Or vbDefaultButton2, "Usuwanie") = vbYes Then
                        .PozycjeMaByc.Remove(pozycja)
                        FillListVWinnoByc(0)
                    End If

                Case Else
                    Ret = MyBase.PVButtonClick(lStrTag)
            End Select

            Return Ret
        End With
    End Function


#End Region

#Region "Hanlers"

    Private Sub frmDokumentCzynszowyKorekta_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fSkladniki = Nothing
    End Sub

    Private Sub fSkladniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fSkladniki.PVFormEvent
        Dim RTItem As CSkladnik = Nothing
        Dim Pozycja As CPozycjaDokumentuCzynszowego = Nothing
        Dim Naglowek As CDokumentCzynszowy = CType(Me.Item, CDokumentCzynszowy)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field lets NEWSKLADNIK open the picker again.
                fSkladniki = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                RTItem = CType(e.Item, CSkladnik)

                ' A pick is ignored if that component is already in the corrected lines, or if an
                ' editor is open, so a component appears only once and only one line is edited at
                ' a time.
                If Not Naglowek.PozycjeMaByc.ExistSkladnik(RTItem) AndAlso IsNothing(fPozycjaDokumentuCzynszowego) Then
                    ' The line is not added to the collection here; the editor's OK handler adds
                    ' it when its Index is negative and replaces an existing line otherwise.
                    Pozycja = New CPozycjaDokumentuCzynszowego(Naglowek)
                    Pozycja.Skladnik = New CSkladnik(RTItem.Id)
                    Pozycja.Jm = New CJm(RTItem.Jm.Id)
                    Pozycja.StawkaVat = New CStawkaVat(RTItem.StawkaVat.Id)
                    'Ilosc skladnika
                    Select Case RTItem.Jm.Typ
                        ' The quantity comes from the premises for the unit type, e.g. M2 with
                        ' Powierzchnia 52.3 gives Ilosc 52.3; other types use the component's own
                        ' Ilosc.
                        Case CJm.eJmTyp.Lokal
                            Pozycja.Ilosc = 1
                        Case CJm.eJmTyp.M2
                            Pozycja.Ilosc = Naglowek.Lokal.Powierzchnia
                        Case CJm.eJmTyp.M2Dod
                            Pozycja.Ilosc = Naglowek.Lokal.PowierzchniaDod
                        Case CJm.eJmTyp.Osoba
                            Pozycja.Ilosc = Naglowek.Lokal.IloscOsob
                        Case CJm.eJmTyp.Udzial
                            Pozycja.Ilosc = Naglowek.Lokal.Udzial
                        Case Else
                            Pozycja.Ilosc = RTItem.Ilosc
                    End Select

                    Pozycja.CenaNetto = RTItem.CenaNetto
                    Pozycja.CenaBrutto = RTItem.CenaBrutto
                    ' If the form's date range starts after the period start or ends before the
                    ' period end, the line is flagged for proration and keeps the range; the
                    ' scaling is done only when the editor returns OK.
                    If DtDataOd.Value > Naglowek.Okres.MinDate.Date Or DtDataDo.Value < Naglowek.Okres.MaxDate.Date Then
                        Pozycja.BPrzeliczCene = True
                        Pozycja.DDataOd = DtDataOd.Value
                        Pozycja.DDataDo = DtDataDo.Value
                    End If

                    ' Opened only for a new line; picks that arrive while it is open are ignored
                    ' by the guard above.
                    fPozycjaDokumentuCzynszowego = New frmPozycjaDokumentuCzynszowego
                    fPozycjaDokumentuCzynszowego.Item = Pozycja
                    fPozycjaDokumentuCzynszowego.Show()
                    fPozycjaDokumentuCzynszowego.PVSetFocus("DEFAULT")
                End If

        End Select
    End Sub

    Private Sub fPozycjaDokumentuCzynszowego_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPozycjaDokumentuCzynszowego.PVFormEvent
        Dim Naglowek As CDokumentCzynszowy = CType(Me.Item, CDokumentCzynszowy)
        Dim Pozycja As CPozycjaDokumentuCzynszowego
        Dim iOkresH As Integer = 0
        Dim iOkresP As Integer = 0
        Dim Ilosc As Decimal = 1

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuCzynszowego = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Pozycja = CType(e.Item, CPozycjaDokumentuCzynszowego)
                If Pozycja.BPrzeliczCene Then
                    ' Proration ratio is range days over period days, both inclusive: for a 30-day
                    ' period and a range from day 11 to day 30, 20/30 scales a net price of 90.00
                    ' to about 60.00.
                    iOkresH = CInt(DateDiff(DateInterval.Day, Naglowek.Okres.MinDate, Naglowek.Okres.MaxDate) + 1)
                    iOkresP = CInt(DateDiff(DateInterval.Day, Pozycja.DDataOd, Pozycja.DDataDo) + 1)
                    Ilosc = CDec(iOkresP) / CDec(iOkresH)
                    'przeliczyc ceny
                    Pozycja.CenaNetto *= Ilosc
                    Pozycja.CenaBrutto *= Ilosc
                    ' Clearing the flag keeps a later edit of the same line from scaling the
                    ' prices a second time.
                    Pozycja.BPrzeliczCene = False
                End If
                ' A non-negative Index replaces the existing line in place; otherwise the line is
                ' appended.
                If Pozycja.Index >= 0 Then
                    Naglowek.PozycjeMaByc(Pozycja.Index) = Pozycja
                Else
                    Naglowek.PozycjeMaByc.Add(Pozycja)
                End If
                ' Refills the list and selects the line whose Index matches Pozycja.Index.
                FillListVWinnoByc(Pozycja.Index)
        End Select
    End Sub

    Private Sub DtTerminPlatnosci_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtTerminPlatnosci.ValueChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' A new document date is checked again against the period, which can enable or disable OK and
    ''' Save.
    ''' </summary>
    Private Sub DtDataDokumentu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDataDokumentu.ValueChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' The selection count decides whether the open and delete actions are enabled.
    ''' </summary>
    Private Sub ListVPozycje_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVPozycjeMaByc.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ListVPozycje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVPozycjeMaByc.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' F2 opens the editor only when exactly one line is selected and the Open button
                ' is enabled.
                If ListVPozycjeMaByc.SelectedItems.Count() = 1 AndAlso TBarSkladnikiOpen.Enabled Then
                    PVButtonClick("OPENSKLADNIK")
                    e.Handled = True
                End If
            Case Keys.Insert
                ' Insert opens the component picker through the same path as the toolbar's New
                ' button, and only while that button is enabled.
                If TBarSkladnikiNew.Enabled Then
                    PVButtonClick("NEWSKLADNIK")
                    e.Handled = True
                End If
        End Select
    End Sub

#End Region

End Class
