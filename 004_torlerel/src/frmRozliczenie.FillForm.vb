' Loads a CRozliczenie item into this edit form, reads it back, and decides which controls are
' usable. PVFillForm copies the header fields into controls and builds the four component lists.
' PVFillObject writes the controls back to the item, and PVValidateForm decides whether the data
' may be saved. PVKlawisze recomputes enabled and visible states from the item's Id, mvarKsiegi,
' list selections and validation, and each list filler calls it last so buttons follow the lists.
' When the item fills its document collection it raises FillingCollDokumenty, which drives a
' progress window that FillListVDokumenty also updates while that window exists.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public NotInheritable Class frmRozliczenie
    Inherits frmBaseDbItem

#Region "Events"

    Private Sub frmRozliczenie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Item is held as the base type, so it is cast here to reach the CRozliczenie event.
        Dim objItem As CRozliczenie = Item

        ' Routes the item's row-by-row loading reports (current row, total rows) to
        ' FillingCollDokumenty, which opens and closes the progress window.
        AddHandler objItem.FillingCollDokumenty, AddressOf FillingCollDokumenty

    End Sub

    Private Sub frmRozliczenie_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Drops the reference to the frmZasoby child form when this form closes.
        fZasoby = Nothing
    End Sub

#End Region

#Region "Var"

    ''' <summary>
    ''' Declared as the base item form, so one field can hold whichever item form is opened for a
    ''' component. WithEvents lets Handles clauses catch the child forms' events.
    ''' </summary>
    Private WithEvents fSkladnikRozliczenia As frmBaseItem

    Private WithEvents fTypMiernikaRozliczenia As frmTypMiernikaRozliczenia
    Private WithEvents fZasoby As frmZasoby
    Private WithEvents fDokumentRozliczenia As frmDokumentRozliczenia
    Private WithEvents fImportOdczyty As frmImportOdczyty
    ''' <summary>
    ''' Two fields of the same form type keep their Handles clauses and their instances apart.
    ''' </summary>
    Private WithEvents fPrintDokRozlPow As frmPrintDokRozlPow
    Private WithEvents fPrintDokRozlPowEmail As frmPrintDokRozlPow
    Private WithEvents fOdczytyWybor As frmOdczytyWybor

#End Region

#Region "Form"

    Protected Overloads Overrides Sub PVFillForm()
        Dim objItem As CRozliczenie = Item

        ListVDokumenty.FullRowSelect = True

        ' Must be set before the lists are filled, because each filler ends in PVKlawisze, which
        ' reads mvarKsiegi to lock editing.
        mvarKsiegi = (objItem.Ksiegi = CApp.YesNo.Yes)

        TxtNazwa.Text = objItem.Nazwa
        ObjApp.FillAnyCbo(CboTypRozliczenia, _
                          "SELECT Id, Nazwa FROM tbTypyRozliczen ", _
                          New CListItem(objItem.TypRozliczenia.Id), _
                          Nothing)
        ' The filter admits the item's own period by Id plus every period with Status 0 and
        ' Miesiac above 0. A saved item whose period no longer has Status 0 can therefore still
        ' show that period selected.
        ObjApp.FillAnyCbo(CboOkres, _
                          "SELECT * FROM tbOkresy " & _
                          "WHERE Id = " & objItem.Okres.Id & " OR (Status = 0 AND Miesiac > 0) " & _
                          "ORDER BY Rok, Miesiac", _
                          New CListItem(objItem.Okres.Id), _
                          Nothing)
        DtDataRozliczenia.Value = objItem.DataRozliczenia
        DtDataZdarzenia.Value = objItem.DataZdarzenia
        DtTerminPlatnosci.Value = objItem.TerminPlatnosci
        DtDataOd.Value = objItem.DataOd
        DtDataDo.Value = objItem.DataDo
        ChkOkresFa.Checked = (objItem.OkresFa = CApp.YesNo.Yes)

        ' Each filler rebuilds its list from the item's collections and refreshes the tab caption
        ' and button states.
        FillListVTypyMiernikow()
        FillListVSkladnikiMierniki()
        FillListVSkladnikiSkladniki()
        FillListVSkladnikiDod()

        Tab.SelectedTab = TabParametry
        ' A saved item (Id above 0) opens with focus on the metered components. A new one starts
        ' at the type combo, which PVKlawisze leaves enabled only while Id is 0.
        If objItem.Id > 0 Then
            ListVSkladnikiMierniki.Focus()
        Else
            CboTypRozliczenia.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the type and period objects from the selected list items' Ids. It relies on both
    ''' combos having a selection, which PVValidateForm requires before OK and Save are enabled.
    ''' </summary>
    Protected Overloads Overrides Sub PVFillObject()

        Dim objItem As CRozliczenie = Item

        objItem.Nazwa = TxtNazwa.Text
        objItem.TypRozliczenia = New CTypRozliczenia(CType(CboTypRozliczenia.SelectedItem, CListItem).Id)
        objItem.Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
        objItem.DataRozliczenia = DtDataRozliczenia.Value
        objItem.DataZdarzenia = DtDataZdarzenia.Value
        objItem.TerminPlatnosci = DtTerminPlatnosci.Value
        objItem.DataOd = DtDataOd.Value
        objItem.DataDo = DtDataDo.Value
        ' The checkbox maps onto the item's YesNo flag rather than a Boolean.
        If ChkOkresFa.Checked Then
            objItem.OkresFa = CApp.YesNo.Yes
        Else
            objItem.OkresFa = CApp.YesNo.No
        End If
    End Sub

    ''' <summary>
    ''' Called after every list refill and from menu opening, so it must tolerate an empty Item and
    ''' recompute everything from current state.
    ''' </summary>
    Protected Overloads Overrides Sub PVKlawisze()

        Dim objItem As CRozliczenie = Item

        If IsNothing(objItem) Then Exit Sub

        ' Type, period and date range can only be chosen while the item is unsaved (Id 0).
        ' Documents need a saved item.
        CboTypRozliczenia.Enabled = (objItem.Id = 0)
        CboOkres.Enabled = (objItem.Id = 0)
        DtDataRozliczenia.Enabled = (objItem.Id = 0)
        DtDataOd.Enabled = (objItem.Id = 0)
        DtDataDo.Enabled = (objItem.Id = 0)
        TabDokumenty.Enabled = (objItem.Id <> 0)

        ' These assignments run after the Id-based ones, so for DtDataRozliczenia the final state
        ' depends only on mvarKsiegi.
        DtDataRozliczenia.Enabled = Not mvarKsiegi
        DtDataZdarzenia.Enabled = Not mvarKsiegi
        ChkOkresFa.Enabled = Not mvarKsiegi

        TBarBtDokumentyNew.Enabled = (Not mvarKsiegi And objItem.Id <> 0)
        TBarBtDokumentyOpen.Enabled = (ListVDokumenty.SelectedItems.Count = 1)
        TBarBtDokumentyDelete.Enabled = (Not mvarKsiegi And ListVDokumenty.SelectedItems.Count > 0)
        TBarBtDokumentyPrzelicz.Enabled = (Not mvarKsiegi And ListVDokumenty.Items.Count > 0)
        TBarBtDokumentyPrint.Enabled = (ListVDokumenty.SelectedItems.Count = 1)
        ' Sending needs at least one selected document and a user holding the e-mail sending role
        ' of any type and scope.
        TBarBtDokumentySendDokument.Enabled = (ListVDokumenty.SelectedItems.Count >= 1) And
                                              (ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))

        ' Context menu entries mirror the toolbar so both paths obey the same rules.
        CtxMnuStripListVDokumentyNew.Enabled = TBarBtDokumentyNew.Enabled
        CtxMnuStripListVDokumentyOpen.Enabled = TBarBtDokumentyOpen.Enabled
        CtxMnuStripListVDokumentyDelete.Enabled = TBarBtDokumentyDelete.Enabled

        ' Each Open button is shown only for the component tab it belongs to. It is enabled only
        ' with exactly one selected row, a saved item and mvarKsiegi off.
        TBarSkladnikiBtOpenRm.Visible = (TabSkladniki.SelectedTab Is TabTypyMiernikow)
        TBarSkladnikiBtOpenRm.Enabled = (Not mvarKsiegi And ListVTypyMiernikow.SelectedItems.Count = 1 And objItem.Id <> 0)
        CtxMnuStripListVRmOpen.Enabled = (Not mvarKsiegi And ListVTypyMiernikow.SelectedItems.Count = 1 And objItem.Id <> 0)

        TBarSkladnikiBtOpenOp.Visible = (TabSkladniki.SelectedTab Is TabSkladnikiMierniki)
        TBarSkladnikiBtOpenOp.Enabled = (Not mvarKsiegi And ListVSkladnikiMierniki.SelectedItems.Count = 1 And objItem.Id <> 0)
        CtxMnuStripListVSkladnikiOpOpen.Enabled = (Not mvarKsiegi And ListVSkladnikiMierniki.SelectedItems.Count = 1 And objItem.Id <> 0)

        TBarSkladnikiBtOpenPk.Visible = (TabSkladniki.SelectedTab Is TabSkladnikiSkladniki)
        TBarSkladnikiBtOpenPk.Enabled = (Not mvarKsiegi And ListVSkladnikiSkladniki.SelectedItems.Count = 1 And objItem.Id <> 0)
        CtxMnuStripListVSkladnikiPkOpen.Enabled = (Not mvarKsiegi And ListVSkladnikiSkladniki.SelectedItems.Count = 1 And objItem.Id <> 0)
        TBarSkladnikiBtOpenDod.Visible = (TabSkladniki.SelectedTab Is TabSkladnikiDod)
        TBarSkladnikiBtOpenDod.Enabled = (Not mvarKsiegi And ListVSkladnikiDod.SelectedItems.Count = 1 And objItem.Id <> 0)
        CtxMnuStripListVSkladnikiDodOpen.Enabled = (Not mvarKsiegi And ListVSkladnikiDod.SelectedItems.Count = 1 And objItem.Id <> 0)

        ' Importing readings needs exactly one selected reading row, while exporting only needs
        ' the list to be non-empty.
        ToolStripWskazaniaImportPlik.Enabled = Not mvarKsiegi And ListVWskazania.SelectedItems.Count = 1
        ToolStripWskazaniaImportNotatnik.Enabled = Not mvarKsiegi And ListVWskazania.SelectedItems.Count = 1
        ToolStripWskazaniaExportPV2.Enabled = ListVWskazania.Items.Count > 0

        ' OK and Save share one state: the form must validate and mvarKsiegi must be off.
        Dim lBEnabled As Boolean = PVValidateForm().BResult And Not mvarKsiegi
        BtOk.Enabled = lBEnabled
        BtSave.Enabled = lBEnabled

    End Sub

    ''' <summary>
    ''' Refreshing just before the menu opens makes its entries match the current selection.
    ''' </summary>
    Private Sub CtxMnuStripListVSkladniki_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CtxMnuStripListVSkladnikiOp.Opening
        Dim objItem As CRozliczenie = Item
        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Collects every rule into one flag instead of stopping early, so the result is a plain pass
    ''' or fail with no reason attached.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim mvarbWartosc As Boolean = True

        If Trim(TxtNazwa.Text) = "" Then mvarbWartosc = False
        If IsNothing(CboTypRozliczenia.SelectedItem) Then mvarbWartosc = False
        If IsNothing(CboOkres.SelectedItem) Then mvarbWartosc = False
        ' At least one metered or cost-split component is required. Rows in the additional fees
        ' list alone do not satisfy this.
        If ListVSkladnikiMierniki.Items.Count = 0 And ListVSkladnikiSkladniki.Items.Count = 0 Then mvarbWartosc = False
        ' Adding 1 counts both end days, so equal dates give 0 + 1 = 1 and pass. DataOd on the
        ' 10th with DataDo on the 9th gives -1 + 1 = 0 and fails.
        If DateDiff(DateInterval.Day, DtDataOd.Value, DtDataDo.Value) + 1 <= 0 Then mvarbWartosc = False

        Return New CRet(mvarbWartosc)
    End Function

#End Region

#Region "Typy mierników"

    ''' <summary>
    ''' lIntIndex is the row position to reselect after a refresh. The default -1 matches no row, so
    ''' nothing is selected.
    ''' </summary>
    Private Sub FillListVTypyMiernikow(Optional ByVal lIntIndex As Integer = -1)

        Dim objItem As CRozliczenie = Item

        ' Columns are cleared and re-added on every call so repeated refills do not duplicate
        ' headers.
        ListVTypyMiernikow.Columns.Clear()
        ListVTypyMiernikow.Columns.Add("Nazwa", 250, HorizontalAlignment.Left)
        ListVTypyMiernikow.Columns.Add("Inny okres", 80, HorizontalAlignment.Center)
        ListVTypyMiernikow.Columns.Add("Od dnia", 80, HorizontalAlignment.Center)
        ListVTypyMiernikow.Columns.Add("Do dnia", 80, HorizontalAlignment.Center)

        ListVTypyMiernikow.Items.Clear()
        ListVTypyMiernikow.SmallImageList = ImgListV

        For Each objTM As CTypMiernikaRozliczenia In objItem.TypyMiernikow
            With objTM

                Dim mvarItmX As ListViewItem
                mvarItmX = ListVTypyMiernikow.Items.Add(.TypMiernika.Nazwa)
                ' Shows T or N for the item's own-date-range flag.
                If objTM.InnaDataOdDo = CApp.YesNo.Yes Then
                    mvarItmX.SubItems.Add("T")
                Else
                    mvarItmX.SubItems.Add("N")
                End If
                mvarItmX.SubItems.Add(Format(.DataOd, "yyyy-MM-dd"))
                mvarItmX.SubItems.Add(Format(.DataDo, "yyyy-MM-dd"))
                mvarItmX.ImageIndex = 0
                ' The tag keeps only the row's Id, which handlers elsewhere can use to find the
                ' matching object.
                mvarItmX.Tag = New CTag(.Id)

                ' The index is the row's position within this list, counted as rows are added.
                If (mvarItmX.Index = lIntIndex) Then
                    mvarItmX.Selected = True
                    mvarItmX.Focused = True
                    mvarItmX.EnsureVisible()
                End If

            End With
        Next

        ' The tab caption carries the row count, so it is reset on every refill.
        TabTypyMiernikow.Text = "Rodzaje mierników (" & ListVTypyMiernikow.Items.Count & ")"
        PVKlawisze()

    End Sub

#End Region

#Region "Składniki mierniki"

    Private Sub FillListVSkladnikiMierniki(Optional ByVal lIntIndex As Integer = -1)

        Dim objItem As CRozliczenie = Item

        ListVSkladnikiMierniki.Columns.Clear()
        ListVSkladnikiMierniki.Columns.Add("Składnik", 250, HorizontalAlignment.Left)
        ListVSkladnikiMierniki.Columns.Add("Od dnia", 80, HorizontalAlignment.Center)
        ListVSkladnikiMierniki.Columns.Add("Do dnia", 80, HorizontalAlignment.Center)
        ListVSkladnikiMierniki.Columns.Add("J.m.", 80, HorizontalAlignment.Center)
        ListVSkladnikiMierniki.Columns.Add("St. vat", 80, HorizontalAlignment.Center)
        ListVSkladnikiMierniki.Columns.Add("Cena netto", 80, HorizontalAlignment.Right)
        ListVSkladnikiMierniki.Columns.Add("Różnice", 80, HorizontalAlignment.Center)
        ListVSkladnikiMierniki.Columns.Add("Wartość kosztów", 80, HorizontalAlignment.Right)
        ListVSkladnikiMierniki.Columns.Add("Klucz podziałowy różnic", 300, HorizontalAlignment.Left)

        ListVSkladnikiMierniki.Items.Clear()
        ListVSkladnikiMierniki.SmallImageList = ImgListV

        For Each objSK As CSkladnikRozliczenia In objItem.Skladniki
            With objSK

                ' Skladniki holds every component type. This list takes only ZMiernika and
                ' ZPodzielnika, and the other fillers take Skladnik and DodPoz.
                If objSK.Typ = CSkladnikRozliczenia.ETyp.ZMiernika Or _
                    objSK.Typ = CSkladnikRozliczenia.ETyp.ZPodzielnika Then

                    Dim mvarItmX As ListViewItem
                    mvarItmX = ListVSkladnikiMierniki.Items.Add(.Skladnik.Nazwa)
                    mvarItmX.SubItems.Add(Format(.DataOd, "yyyy-MM-dd"))
                    mvarItmX.SubItems.Add(Format(.DataDo, "yyyy-MM-dd"))
                    mvarItmX.SubItems.Add(.Jm.Nazwa)
                    mvarItmX.SubItems.Add(.StawkaVat.Nazwa)

                    ' Only ZMiernika rows have a price, a differences flag and a differences key.
                    ' ZPodzielnika rows show "-" in those three cells but still show the cost
                    ' value, so each row keeps the same column count.
                    If objSK.Typ = CSkladnikRozliczenia.ETyp.ZMiernika Then
                        mvarItmX.SubItems.Add(Format(.CenaNetto, "### ### ##0.00"))
                        If objSK.RozliczRoznice = CApp.YesNo.Yes Then
                            mvarItmX.SubItems.Add("Tak")
                        Else
                            mvarItmX.SubItems.Add("Nie")
                        End If
                        mvarItmX.SubItems.Add(Format(.WrNettoKosztow, "### ### ##0.00"))
                        mvarItmX.SubItems.Add(.GetNazwaKluczRoznic(.KluczRoznic))
                    Else
                        mvarItmX.SubItems.Add("-")
                        mvarItmX.SubItems.Add("-")
                        mvarItmX.SubItems.Add(Format(.WrNettoKosztow, "### ### ##0.00"))
                        mvarItmX.SubItems.Add("-")
                    End If
                    mvarItmX.ImageIndex = 0
                    mvarItmX.Tag = New CTag(.Id)

                    ' lIntIndex counts only the rows added to this list, not positions in
                    ' Skladniki. A caller must pass the list row index.
                    If (mvarItmX.Index = lIntIndex) Then
                        mvarItmX.Selected = True
                        mvarItmX.Focused = True
                        mvarItmX.EnsureVisible()
                    End If

                End If

            End With
        Next

        TabSkladnikiMierniki.Text = "Składniki opomiarowane (" & ListVSkladnikiMierniki.Items.Count & ")"
        PVKlawisze()

    End Sub

#End Region

#Region "Składniki podział"

    ''' <summary>
    ''' Same pattern as the metered list, restricted to Skladnik rows, and it shows the cost-split
    ''' key instead of the differences key.
    ''' </summary>
    Private Sub FillListVSkladnikiSkladniki(Optional ByVal lIntIndex As Integer = -1)

        Dim objItem As CRozliczenie = Item

        ListVSkladnikiSkladniki.Columns.Clear()
        ListVSkladnikiSkladniki.SmallImageList = ImgListV
        ListVSkladnikiSkladniki.Columns.Add("Składnik", 250, HorizontalAlignment.Left)
        ListVSkladnikiSkladniki.Columns.Add("Od dnia", 80, HorizontalAlignment.Center)
        ListVSkladnikiSkladniki.Columns.Add("Do dnia", 80, HorizontalAlignment.Center)
        ListVSkladnikiSkladniki.Columns.Add("J.m.", 80, HorizontalAlignment.Center)
        ListVSkladnikiSkladniki.Columns.Add("St. vat", 80, HorizontalAlignment.Center)
        ListVSkladnikiSkladniki.Columns.Add("Wartość kosztów", 150, HorizontalAlignment.Right)
        ListVSkladnikiSkladniki.Columns.Add("Klucz podziałowy kosztów", 300, HorizontalAlignment.Left)

        ListVSkladnikiSkladniki.Items.Clear()
        ListVSkladnikiSkladniki.SmallImageList = ImgListV

        For Each objSK As CSkladnikRozliczenia In objItem.Skladniki
            With objSK

                If objSK.Typ = CSkladnikRozliczenia.ETyp.Skladnik Then

                    Dim mvarItmX As ListViewItem
                    mvarItmX = ListVSkladnikiSkladniki.Items.Add(.Skladnik.Nazwa)
                    mvarItmX.SubItems.Add(Format(.DataOd, "yyyy-MM-dd"))
                    mvarItmX.SubItems.Add(Format(.DataDo, "yyyy-MM-dd"))
                    mvarItmX.SubItems.Add(.Jm.Nazwa)
                    mvarItmX.SubItems.Add(.StawkaVat.Nazwa)

                    mvarItmX.SubItems.Add(Format(.WrNettoKosztow, "### ### ##0.00"))
                    ' The key is stored as a value, and the item supplies its display name.
                    mvarItmX.SubItems.Add(.GetNazwaKluczKosztow(.KluczKosztow))

                    mvarItmX.ImageIndex = 0
                    mvarItmX.Tag = New CTag(.Id)

                    If (mvarItmX.Index = lIntIndex) Then
                        mvarItmX.Selected = True
                        mvarItmX.Focused = True
                        mvarItmX.EnsureVisible()
                    End If

                End If

            End With
        Next

        TabSkladnikiSkladniki.Text = "Składniki - podział kosztów (" & ListVSkladnikiSkladniki.Items.Count & ")"
        PVKlawisze()

    End Sub

#End Region

#Region "Składniki inne"

    ''' <summary>
    ''' Lists DodPoz components. Quantity and price each come either from the stored value or from a
    ''' calculation, shown as "Wylicz".
    ''' </summary>
    Private Sub FillListVSkladnikiDod(Optional ByVal lIntIndex As Integer = -1)

        Dim objItem As CRozliczenie = Item

        ListVSkladnikiDod.Columns.Clear()
        ListVSkladnikiDod.SmallImageList = ImgListV
        ListVSkladnikiDod.Columns.Add("Składnik", 250, HorizontalAlignment.Left)
        ListVSkladnikiDod.Columns.Add("Od dnia", 80, HorizontalAlignment.Center)
        ListVSkladnikiDod.Columns.Add("Do dnia", 80, HorizontalAlignment.Center)
        ListVSkladnikiDod.Columns.Add("J.m.", 80, HorizontalAlignment.Center)
        ListVSkladnikiDod.Columns.Add("St. vat", 80, HorizontalAlignment.Center)
        ListVSkladnikiDod.Columns.Add("Ilość", 80, HorizontalAlignment.Right)
        ListVSkladnikiDod.Columns.Add("Cena netto", 80, HorizontalAlignment.Right)

        ListVSkladnikiDod.Items.Clear()
        ListVSkladnikiDod.SmallImageList = ImgListV

        For Each objSK As CSkladnikRozliczenia In objItem.Skladniki
            With objSK

                If objSK.Typ = CSkladnikRozliczenia.ETyp.DodPoz Then

                    Dim mvarItmX As ListViewItem
                    mvarItmX = ListVSkladnikiDod.Items.Add(.Skladnik.Nazwa)
                    mvarItmX.SubItems.Add(Format(.DataOd, "yyyy-MM-dd"))
                    mvarItmX.SubItems.Add(Format(.DataDo, "yyyy-MM-dd"))
                    mvarItmX.SubItems.Add(.Jm.Nazwa)
                    mvarItmX.SubItems.Add(.StawkaVat.Nazwa)

                    ' Wskazana shows the stored quantity to four decimals. WyliczZJm shows
                    ' "Wylicz" because the quantity is calculated rather than stored.
                    Select Case objSK.DodPozTypIlosc
                        Case CSkladnikRozliczenia.EDodPozTypIlosc.Wskazana
                            mvarItmX.SubItems.Add(Format(.IloscPozDod, "### ##0.0000"))
                        Case CSkladnikRozliczenia.EDodPozTypIlosc.WyliczZJm
                            mvarItmX.SubItems.Add("Wylicz")
                    End Select

                    ' Price follows the same idea: stored net price for Wskazana, "Wylicz" for
                    ' TypMiernika.
                    Select Case objSK.DodPozTypCena
                        Case CSkladnikRozliczenia.EDodPozTypCena.Wskazana
                            mvarItmX.SubItems.Add(Format(.CenaNetto, "### ### ##0.00"))
                        Case CSkladnikRozliczenia.EDodPozTypCena.TypMiernika
                            mvarItmX.SubItems.Add("Wylicz")
                    End Select

                    mvarItmX.ImageIndex = 0
                    mvarItmX.Tag = New CTag(.Id)

                    If (mvarItmX.Index = lIntIndex) Then
                        mvarItmX.Selected = True
                        mvarItmX.Focused = True
                        mvarItmX.EnsureVisible()
                    End If

                End If

            End With
        Next

        TabSkladnikiDod.Text = "Dodatkowe opłaty (" & ListVSkladnikiDod.Items.Count & ")"
        PVKlawisze()

    End Sub

#End Region

#Region "Dokumenty rozliczeń"

    ''' <summary>
    ''' Unlike the other fillers, this one keeps the existing columns and clears only the rows.
    ''' </summary>
    Private Sub FillListVDokumenty(Optional ByVal lIntIndex As Integer = -1)

        Dim objItem As CRozliczenie = Item

        Dim lIntRow As Integer = 0

        ListVDokumenty.Items.Clear()
        ListVDokumenty.SmallImageList = ImgListV

        ' The wait cursor stays on for the whole loop, since each document's nested properties are
        ' read to build the row.
        Application.UseWaitCursor = True
        For Each objDR As CDokumentRozliczenia In objItem.Dokumenty
            ' Progress is reported only while the progress window exists. For the 3rd of 120
            ' documents, 3 / 120 * 100 = 2.5, and CInt rounds to even, giving 2.
            If Not IsNothing(fProgressFillingColDokumenty) Then
                lIntRow = lIntRow + 1
                fProgressFillingColDokumenty.ItemProgress = New CProgress(CInt((lIntRow / objItem.Dokumenty.Count) * 100), "Dokument " & objDR.NrDokumentu, "Weryfikacja dokumentów")
            End If
            With objDR
                Dim mvarItmX As ListViewItem
                mvarItmX = ListVDokumenty.Items.Add(.NrDokumentu)
                mvarItmX.SubItems.Add(.Lokal.Budynek.Nazwa)
                mvarItmX.SubItems.Add(.Lokal.TypLokalu.Nazwa & " nr " & .Lokal.NrLokalu)
                mvarItmX.SubItems.Add(.PlatnikLokalu.Platnik.Nazwa)
                mvarItmX.SubItems.Add(Format(.WrZaliczkiNetto, "### ### ##0.00"))
                ' The sixth column is WrNetto plus WrRoznicNetto. The last two columns show the
                ' same two parts separately.
                mvarItmX.SubItems.Add(Format(.WrNetto + .WrRoznicNetto, "### ### ##0.00"))
                mvarItmX.SubItems.Add(Format(.WrRazemNetto, "### ### ##0.00"))
                mvarItmX.SubItems.Add(Format(.WrNetto, "### ### ##0.00"))
                mvarItmX.SubItems.Add(Format(.WrRoznicNetto, "### ### ##0.00"))
                ' The row holds the document object itself rather than a CTag, so handlers can use
                ' it directly without a lookup.
                mvarItmX.Tag = objDR
                mvarItmX.ImageIndex = 1
                If (mvarItmX.Index = lIntIndex) Then
                    mvarItmX.Selected = True
                    mvarItmX.Focused = True
                    mvarItmX.EnsureVisible()
                End If
            End With
        Next
        Application.UseWaitCursor = False
        ' After the loop the MDI parent is re-enabled and activated, then this form is activated
        ' so it ends up in front.
        ObjApp.FrmMdi.Enabled = True
        ObjApp.FrmMdi.Activate()
        Me.Activate()
        ' The caption counts the item's documents rather than the list rows.
        TabDokumenty.Text = "Dokumenty rozliczeń (" & objItem.Dokumenty.Count & ")"

        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Handler for the item's loading event. It opens a progress window only for large loads and
    ''' closes it on the last row.
    ''' </summary>
    Private Sub FillingCollDokumenty(ByVal lRow As Integer, ByVal lRows As Integer)
        Dim objItem As CRozliczenie = Item

        ' With 50 rows or fewer no window is ever created, so the later updates and the close are
        ' skipped. With 120 rows the window opens on the first call, showing CInt(1 / 120 * 100) =
        ' 1 percent.
        If lRows > 50 And IsNothing(fProgressFillingColDokumenty) Then
            fProgressFillingColDokumenty = New frmProgress
            ' Cancel is disabled because this handler has no way to stop the item's loading.
            fProgressFillingColDokumenty.AllowCancel = False
            fProgressFillingColDokumenty.ItemProgress = New CProgress(CInt((lRow / lRows) * 100), "Dokument " & lRow & " z " & lRows, "Wczytywanie dokumentów rozliczeń")
            fProgressFillingColDokumenty.Show(Me)
        End If
        If Not IsNothing(fProgressFillingColDokumenty) Then
            fProgressFillingColDokumenty.ItemProgress = New CProgress(CInt((lRow / lRows) * 100), "Dokument " & lRow & " z " & lRows, "Wczytywanie dokumentów rozliczeń")
        End If
        ' When lRow reaches lRows the window is closed and the reference cleared. Another large
        ' load can then open a fresh one, and FillListVDokumenty stops updating it.
        If lRows = lRow And Not IsNothing(fProgressFillingColDokumenty) Then
            fProgressFillingColDokumenty.Close()
            fProgressFillingColDokumenty = Nothing
        End If
    End Sub

#End Region

End Class
