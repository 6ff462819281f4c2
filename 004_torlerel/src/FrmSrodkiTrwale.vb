''' <summary>
''' Lists fixed assets in a read-only grid and opens the documents and tools built around them.
''' PVSqlCommand joins each asset to its subgroup, its supplier dictionary entry and its
''' depreciation method, and PVFillDataGridColumns maps the query's aliases to grid columns.
''' PVSetToolStripMenus adds a "New" entry for each document kind with role OT or BO, tagged "NEW"
''' plus its Id. PVButtonClick reads that tag back, builds a dated CDokumentST and opens it in
''' FrmDokumentSTBO or FrmDokumentSTOT. Those forms are held in WithEvents fields, so their add and
''' update events refresh this grid and refocus the asset, while their close event clears the field.
''' </summary>
Public NotInheritable Class FrmSrodkiTrwale


#Region "KONSTRUKTOR"
    Public Sub New()

        ' To wywołanie jest wymagane przez projektanta.
        InitializeComponent()

        ' Dodaj wszelkie inicjowania po wywołaniu InitializeComponent().

    End Sub
#End Region

#Region "FORMY POWIĄZANE"
    ''' <summary>
    ''' Held WithEvents so FDokumentSTBO_PVFormEvent receives this form's events. Assigning a new
    ''' instance moves the handler to that instance, so an earlier BO form still open stops
    ''' refreshing this grid.
    ''' </summary>
    Private WithEvents FDokumentSTBO As FrmDokumentSTBO
    Private WithEvents FDokumentSTOT As FrmDokumentSTOT
#End Region

#Region "ZABEZPIECZENIA"
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.STSrodkiTrwale)
    End Function
#End Region

#Region "DATA_VIEW"
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lQuery As CSqlCommand

            lQuery = New CSqlCommand
            ' Aliases here must match the field names used in PVFillDataGridColumns. Id is
            ' selected but not shown, because row lookup and the SCHEMATKS action read it.
            ' Likwidacja shows 'T' only when the flag equals 1; any other value, NULL included,
            ' gives an empty string.
            lQuery.Command = "SELECT" &
                             " ST.Id, " &
                             " ST.DataNabycia, " &
                             " ST.DataPrzDoUzytk, " &
                             " ST.Nazwa, " &
                             " ST.SymbolKST, " &
                             " MA.Nazwa AS NazwaMetodyAmortyzacji," &
                             " ST.StawkaPodProc," &
                             " PS.Nazwa AS NazwaDostawcy, " &
                             " CASE ST.Likwidacja WHEN 1 THEN 'T' ELSE '' END AS Likwidacja"

            lQuery.From = "FROM" & _
                          " tbSrodkiTrwale ST"

            ' Every join is INNER, so an asset with no matching subgroup, supplier or method row
            ' is left out of the list, even though no PGST column is selected.
            lQuery.From += " INNER JOIN tbPodgrupyST PGST ON ST.IdPodGrupyST = PGST.Id "
            lQuery.From += " INNER JOIN tbPozycjeSlownikow PS ON ST.IdDostawcy = PS.Id "
            lQuery.From += " INNER JOIN tbMetodyAmortyzacjiST MA ON ST.IdMetodyAmortyzacji = MA.Id "

            lQuery.OrderBy = "ORDER BY ST.DataPrzDoUzytk"

            Return lQuery

        End Get
    End Property
    ''' <summary>
    ''' Each column names a query alias, a header, a width, an alignment and a display format; dates
    ''' use yyyy-MM-dd.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(lObjColumns As CFormDataGridColumns)
        lObjColumns.Add(New CFormDataGridColumn("SymbolKST", "Symbol KST", 40, HorizontalAlignment.Left, "", False))
        lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa ST", 150, HorizontalAlignment.Left, "", False))
        lObjColumns.Add(New CFormDataGridColumn("DataNabycia", "Data nab.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", False))
        lObjColumns.Add(New CFormDataGridColumn("DataPrzDoUzytk", "Data prz.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", False))
        lObjColumns.Add(New CFormDataGridColumn("NazwaMetodyAmortyzacji", "Metoda amort.", 100, HorizontalAlignment.Left, "", False))
        lObjColumns.Add(New CFormDataGridColumn("StawkaPodProc", "Stawka", 120, HorizontalAlignment.Right, "### ### ##0.00", False))
        lObjColumns.Add(New CFormDataGridColumn("NazwaDostawcy", "Dostawca / wytwórca", 200, HorizontalAlignment.Left, "", False))
        lObjColumns.Add(New CFormDataGridColumn("Likwidacja", "Likwidacja", 80, HorizontalAlignment.Center, "", False))


        ' Whole-row selection and a non-editable grid make the grid a picker for the menu actions,
        ' not an editor.
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False

    End Sub
#End Region

#Region "DEKLARACJA_MENU_FORMY"
    ''' <summary>
    ''' Base menus are built first, then the document kinds are reloaded with FillCollection(True).
    ''' For a kind with Id 7, the tag is "NEW7", which PVButtonClick splits after three characters.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        Dim lObjRodzDok As CRodzajDokumentuST

        MyBase.PVSetToolStripMenus()

        ObjApp.RodzajeDokumentowST.FillCollection(True)
        For Each lObjRodzDok In ObjApp.RodzajeDokumentowST

            If lObjRodzDok.Rola = CRodzajDokumentuST.ERola.OT _
            Or lObjRodzDok.Rola = CRodzajDokumentuST.ERola.BO Then
                PVAddToolStripDropDownItem(BaseToolStripNew, lObjRodzDok.Symbol & " " & lObjRodzDok.Nazwa, "NEW" & lObjRodzDok.Id)
            End If

        Next

        ' A separator goes before the item whose tag "DOKUMENTY" opens the selected asset's
        ' documents.
        PVAddItemToContexMnu(BaseCtxMnuStrip, "-")
        PVAddItemToContexMnu(BaseCtxMnuStrip, "Dokumenty środka trwałego", "DOKUMENTY", "DOKUMENTY")

        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista środków trwałych", "PRINTLISTA", "PRINTLISTA")

        PVAddToolStripDropDownItem(BaseToolStripExt, "Zmiana schematu księgowania", "SCHEMATKS", "SCHEMATKS")

    End Sub
    ''' <summary>
    ''' Add is enabled unconditionally here. Open, Delete, the posting scheme change and the list
    ''' print need a current row (CurrentRowIndex &gt;= 0), so an empty grid disables printing as
    ''' well.
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(lObjMenuStrip As ContextMenuStrip)

        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

        Dim lFiltr As CFiltrSrodkiTrwale = Filtr

        PVSetEnabledToolStripItem(eToolStripItemType.Add, True)
        PVSetEnabledToolStripItem(eToolStripItemType.Open, DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(eToolStripItemType.Delete, DtGrid.CurrentRowIndex >= 0)

        PVSetEnabledToolStripItem(BaseToolStripExt, "SCHEMATKS", DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTLISTA", DtGrid.CurrentRowIndex >= 0)
    End Sub
#End Region

#Region "KLAWIATURA"
    ''' <summary>
    ''' Runs after the base key handling and overrides its result. With no filter set, the form and
    ''' grid are made non-editable and both delete controls are disabled; with a filter, delete
    ''' follows whether a row is current.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lFiltr As CFiltrSrodkiTrwale = Filtr

        MyBase.PVKlawisze()
        If Not IsNothing(lFiltr) Then
            IsEditable = True
        Else
            IsEditable = False
            DtGrid.IsEditable = False
        End If

        If Not IsNothing(lFiltr) Then
            BaseToolStripBtDelete.Enabled = DtGrid.CurrentRowIndex >= 0
            BaseToolStripMnuItemDelete.Enabled = DtGrid.CurrentRowIndex >= 0
        Else
            BaseToolStripBtDelete.Enabled = False
            BaseToolStripMnuItemDelete.Enabled = False
        End If

        Dim lIsVisibleAddBtn As Boolean = True
        If BaseToolStrip.Items.Item(0).Height = 0 Then
        End If
    End Sub
#End Region

#Region "ZDARZENIA_FORMULARZA"
    ''' <summary>
    ''' AfterFillDataGrid puts the row count in the title, so 12 rows give "Środki trwałe (12)".
    ''' After an add or update, e.Item is cast to CSrodekTrwaly and its Id is used to find and focus
    ''' the row.
    ''' </summary>
    Private Sub FrmSrodkiTrwale_PVBaseDataGridFormEvent(sender As Object, e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                Text = "Środki trwałe" & " (" & BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                Dim lFiltr As CFiltrSrodkiTrwale = e.Item

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd
                Dim lDokument As CSrodekTrwaly = e.Item
                SetFocusRow(FindRowInDataView("Id", lDokument.Id))
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lDokument As CSrodekTrwaly = e.Item
                SetFocusRow(FindRowInDataView("Id", lDokument.Id))
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select

    End Sub
#End Region

    ''' <summary>
    ''' Returns a new FrmSrodekTrwaly whatever DbItem is passed.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New FrmSrodekTrwaly
    End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New FrmFiltrSrodkiTrwale
    End Function
    ''' <summary>
    ''' Reloads the asset from the database by the Id carried in the row tag.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        Dim lSrodek As New CSrodekTrwaly(ObjApp.Db)
        lSrodek.Fill(lObjTag.Id)
        Return lSrodek
    End Function

    Protected Overrides Sub PVButtonClick(lStrButtonTag As String)

        Dim lSrodek As CSrodekTrwaly = Nothing

        Select Case lStrButtonTag
            Case "DOKUMENTYGEN"

            Case "DOKUMENTY"

                ' When no asset comes back for the current row, nothing opens.
                lSrodek = GetDbItemAtRow(DtGrid.CurrentRowIndex)

                If Not IsNothing(lSrodek) Then
                    Dim lFiltrDokST As New CFiltrDokumentyST(ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres, ObjApp.Db)
                    lFiltrDokST.OkresKsiegowy.Is = False
                    lFiltrDokST.StatusDokumentu.Is = False

                    lFiltrDokST.SrodekTrwaly.Item = lSrodek
                    lFiltrDokST.SrodekTrwaly.Is = True

                    Dim lFormDokumentySrodkaTrwalego As New FrmDokumentySrodkaTrwalego
                    ' The filter is assigned before FillDataGrid, so the first fill already limits
                    ' the list to this asset, with period and status criteria switched off.
                    lFormDokumentySrodkaTrwalego.Filtr = lFiltrDokST
                    lFormDokumentySrodkaTrwalego.FillDataGrid()
                    lFormDokumentySrodkaTrwalego.Show()
                    lFormDokumentySrodkaTrwalego.PVSetFocus()
                End If
            Case "NALICZAM"
                ' Runs for the user's current period. The dialog is modal, so Close and Dispose
                ' run only after it returns.
                Dim lNaliczanieAM As New CNaliczanieAM(ObjApp.CurrentUser.Config.Okres)

                Dim lFormNaliczanieAM As New FrmNaliczanieAM
                lFormNaliczanieAM.PVSetItem(lNaliczanieAM)
                lFormNaliczanieAM.ShowDialog(Me)
                lFormNaliczanieAM.Close()
                lFormNaliczanieAM.Dispose()
            Case "SCHEMATKS"

                Dim lIdSrodkow As New List(Of Integer)
                Dim lSelectedRows As ArrayList
                ' Each selected index is used directly as a position in BaseDataView. For example,
                ' rows 0 and 3 give the Ids of view rows 0 and 3. With no selection, no dialog
                ' opens.
                lSelectedRows = DtGrid.PVGetSelectedRows()

                If lSelectedRows.Count > 0 Then

                    For Each lRowIndex As Integer In lSelectedRows
                        lIdSrodkow.Add(BaseDataView(lRowIndex).Item("Id"))
                    Next
                    Dim lZmianaSchematuKs As New CZmianaSchematuKs(lIdSrodkow)
                    Dim lFormZmianaSchematuKs As New FrmZmianaSchematuKsST
                    lFormZmianaSchematuKs.PVSetItem(lZmianaSchematuKs)
                    lFormZmianaSchematuKs.ShowDialog(Me)
                    lFormZmianaSchematuKs.Close()
                    lFormZmianaSchematuKs.Dispose()
                End If

            Case "PRINTLISTA"
                ' The report is built from the form's current Filtr. The report form is shown
                ' first, then given the report.
                Dim lReport As New CReportSrodkiTrwaleLst(Filtr)
                Dim lFormReportSrodkiTrwaleLst As New frmBaseReport
                lFormReportSrodkiTrwaleLst.Show()
                lFormReportSrodkiTrwaleLst.SetReport(lReport)
            Case Else
                ' Unmatched tags are routed by their first three characters: "NEW" creates a
                ' document, and anything else goes to the base handler.
                Select Case Strings.Left(lStrButtonTag, 3)
                    Case "NEW"

                        ' The permission check comes before the tag is parsed, so a user without
                        ' AllowAdd = Yes gets only the message.
                        If PVGetUserSecurityRole.AllowAdd <> CApp.YesNo.Yes Then
                            MsgBox("Brak wystarczających uprawnień.")
                            Exit Sub
                        End If

                        ' "NEW12" gives Mid = "12", then CLng and CInt give 12. A bare "NEW" gives
                        ' an empty suffix that fails IsNumeric, so nothing happens.
                        If IsNumeric(Mid(lStrButtonTag, 4)) Then

                            Dim lRodzDok As New CRodzajDokumentuST(ObjApp.Db)
                            lRodzDok.Fill(CInt(CLng(Mid(lStrButtonTag, 4))))

                            Dim lDokument As CDokumentST
                            Select Case lRodzDok.Rola

                                Case CRodzajDokumentuST.ERola.BO
                                    ' An opening-balance document takes the BO period and sets all
                                    ' four dates to its MinDate. Depreciation starts one month
                                    ' after the in-service date; AddMonths clamps the day to the
                                    ' month's length, so the 31st becomes the 30th in a 30-day
                                    ' month.
                                    lDokument = New CDokumentST(ObjApp.Db) With {.RodzajDokumentuST = lRodzDok}
                                    lDokument.Okres = ObjApp.Okresy.ItemBo
                                    lDokument.DataDokumentu = lDokument.Okres.MinDate
                                    lDokument.DataZdarzenia = lDokument.Okres.MinDate
                                    lDokument.SrodekTrwaly.DataNabycia = lDokument.Okres.MinDate
                                    lDokument.SrodekTrwaly.DataPrzDoUzytk = lDokument.Okres.MinDate

                                    lDokument.SrodekTrwaly.DataRozpAmort = lDokument.SrodekTrwaly.DataPrzDoUzytk.AddMonths(1)

                                    ' Assigning the WithEvents field before Show wires the refresh
                                    ' handler. The form opens modeless.
                                    FDokumentSTBO = New FrmDokumentSTBO
                                    FDokumentSTBO.PVSetItem(lDokument)
                                    FDokumentSTBO.Show()
                                Case CRodzajDokumentuST.ERola.OT
                                    ' An OT document uses the user's current period and system
                                    ' date for the document, event, acquisition and in-service
                                    ' dates, with depreciation starting one month later.
                                    lDokument = New CDokumentST(ObjApp.Db) With {.RodzajDokumentuST = lRodzDok}
                                    lDokument.Okres = ObjApp.CurrentUser.Config.Okres
                                    lDokument.DataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
                                    lDokument.DataZdarzenia = ObjApp.CurrentUser.Config.DataSystemowa
                                    lDokument.SrodekTrwaly.DataNabycia = ObjApp.CurrentUser.Config.DataSystemowa
                                    lDokument.SrodekTrwaly.DataPrzDoUzytk = ObjApp.CurrentUser.Config.DataSystemowa
                                    lDokument.SrodekTrwaly.DataRozpAmort = ObjApp.CurrentUser.Config.DataSystemowa.AddMonths(1)
                                    FDokumentSTOT = New FrmDokumentSTOT
                                    FDokumentSTOT.PVSetItem(lDokument)
                                    FDokumentSTOT.Show()
                                Case Else
                                    MsgBox("Nieznany rodzaj dokumentu ST.")
                            End Select
                        End If
                    Case Else
                        MyBase.PVButtonClick(lStrButtonTag)
                End Select
        End Select
    End Sub


    ''' <summary>
    ''' e.Item is cast before the event type is checked. Close clears the field. Add and update
    ''' reload the grid and focus the row of the document's asset, not the document itself.
    ''' </summary>
    Private Sub FDokumentSTBO_PVFormEvent(sender As Form, e As CFormEvent) Handles FDokumentSTBO.PVFormEvent

        Dim lDokument As CDokumentST = e.Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                FDokumentSTBO = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                FillDataGrid()
                SetFocusRow(FindRowInDataView("Id", lDokument.SrodekTrwaly.Id))

        End Select
    End Sub

    ''' <summary>
    ''' Same handling as for the BO form, applied to FDokumentSTOT.
    ''' </summary>
    Private Sub FDokumentSTOT_PVFormEvent(sender As Form, e As CFormEvent) Handles FDokumentSTOT.PVFormEvent
        Dim lDokument As CDokumentST = e.Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                FDokumentSTOT = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                FillDataGrid()
                SetFocusRow(FindRowInDataView("Id", lDokument.SrodekTrwaly.Id))

        End Select
    End Sub

End Class
