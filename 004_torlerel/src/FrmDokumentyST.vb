' Lists fixed-asset documents in a grid and routes the user to the matching editor, report or
' posting step. The base form uses the SQL in PVSqlCommand and the column list to fill the grid.
' The toolbar built in PVSetToolStripMenus gives each item a tag, and PVButtonClick dispatches on
' that tag. Delete is enabled by the same buffer-status filter rule in both
' PVOnBaseMnuStripOpening and PVKlawisze, so a change to that rule must be made in both places.
Imports System.Windows.Forms
Public NotInheritable Class FrmDokumentyST

    ''' <summary>
    ''' Supplies the fixed-assets security role. The base form checks permissions against it,
    ''' including the AllowAdd check made before creating a document from a NEW tag.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.STSrodkiTrwale)
    End Function

    Public Sub New()
        MyBase.New()
        ' To jest wymagane dla projektanta formularzy systemu Windows
        InitializeComponent()

    End Sub

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjCmd As New CSqlCommand
            With lObjCmd
                ' Status is derived from Ksiegi: a value of 1 gives 'K', while 0, any other value
                ' or NULL falls to ELSE and gives 'B'.
                .Command = "SELECT DST.Id, CASE DST.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, DST.DataDokumentu, RDST.Nazwa AS NazwaRodzajuDokumentuST, DST.NrDokumentu, PS.Nazwa AS NazwaDostawcy, ST.Nazwa AS NazwaSrodkaTrwalego, ST.NrInwentarzowy, MA.Nazwa AS NazwaMetodyAmortyzacji, DST.Tresc, DST.WrDokumentu"
                ' Every join is INNER, so a document whose fixed asset, depreciation method,
                ' supplier dictionary entry or document type row is missing does not appear in the
                ' list.
                .From = "FROM tbDokumentyST DST " &
                        "INNER JOIN tbSrodkiTrwale ST ON ST.Id = DST.IdSrodkaTrwalego " &
                        " INNER JOIN tbMetodyAmortyzacjiST MA ON MA.Id = ST.IdMetodyAmortyzacji " &
                        "INNER JOIN tbPozycjeSlownikow PS ON ST.IdDostawcy = PS.Id " &
                        "INNER JOIN tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id"
                ' Ordering by Id after the date keeps documents that share a date in a stable
                ' order between refreshes.
                .OrderBy = "ORDER BY DST.DataDokumentu, DST.Id"
            End With
            Return lObjCmd
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        ' Each column key must match a column name or alias in the SELECT above. Status, Tresc and
        ' NazwaDostawcy are fetched but given no grid column here.
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dok.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaRodzajuDokumentuST", "Nazwa dokumentu", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaSrodkaTrwalego", "Nazwa ST", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrInwentarzowy", "Nr inwent.", 80, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaMetodyAmortyzacji", "Metoda amort.", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("WrDokumentu", "Kwota", 120, HorizontalAlignment.Right, "### ### ##0.00", True))
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        Dim lObjRodzajDok As CRodzajDokumentuST
        MyBase.PVSetToolStripMenus()
        ' The document types are reloaded before the menu is built. Only types with role BO or OT
        ' get a "New" entry, tagged "NEW" plus the type Id, for example "NEW12" for Id 12.
        ObjApp.RodzajeDokumentowST.FillCollection(True)
        For Each lObjRodzajDok In ObjApp.RodzajeDokumentowST
            If lObjRodzajDok.Rola = CRodzajDokumentuST.ERola.BO Or lObjRodzajDok.Rola = CRodzajDokumentuST.ERola.OT Then
                Me.PVAddToolStripDropDownItem(BaseToolStripNew, lObjRodzajDok.Symbol & " " & lObjRodzajDok.Nazwa,
                   "NEW" & lObjRodzajDok.Id,
                   "", Nothing)
            End If
        Next
        ' These tags must match the Case labels in PVButtonClick. A "-" caption with an empty tag
        ' adds a separator between the two print entries.
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "Zaznaczony dokument", "PRINTDOKUMENT", "PRINTDOKUMENT", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista dokumentów", "PRINTDOKUMENTY", "PRINTDOKUMENTY", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripExt, "Naliczanie amortyzacji!", "NALICZAM", "NALICZAM", CApp.GetResIcon("Procent"))
        Me.PVAddToolStripDropDownItem(BaseToolStripExt, "Polecenie księgowania", "PK", "PK", CApp.GetResIcon("Ksieguj16"))
    End Sub

    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As System.Windows.Forms.ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        Dim lObjFD As CFiltrDokumentyST = Filtr
        ' Delete requires a filter whose status criterion is switched on and set to buffer, plus a
        ' selected row. Without a filter, AndAlso stops before the filter fields are read.
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Delete, Not IsNothing(lObjFD) AndAlso (lObjFD.StatusDokumentu.Is And lObjFD.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0))
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENT", (DtGrid.CurrentRowIndex >= 0))
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENTY", (DtGrid.CurrentRowIndex >= 0))
        ' Depreciation calculation does not act on the selected rows, so it stays enabled even
        ' when the grid is empty.
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "NALICZAM", True)
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "PK", (DtGrid.CurrentRowIndex >= 0))
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjFD As CFiltrDokumentyST = Filtr
        MyBase.PVKlawisze()
        If Not IsNothing(lObjFD) Then
            ' Editing is allowed only while a filter object exists. Without one, both the form and
            ' the grid are made read-only.
            Me.IsEditable = True
        Else
            Me.IsEditable = False
            DtGrid.IsEditable = False
        End If
        If Not IsNothing(lObjFD) Then
            ' Repeats the Delete rule used in PVOnBaseMnuStripOpening so that the toolbar button
            ' and the menu item stay consistent with the context menu.
            BaseToolStripBtDelete.Enabled = lObjFD.StatusDokumentu.Is And lObjFD.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0
            BaseToolStripMnuItemDelete.Enabled = lObjFD.StatusDokumentu.Is And lObjFD.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0
        Else
            BaseToolStripBtDelete.Enabled = False
            BaseToolStripMnuItemDelete.Enabled = False
        End If
    End Sub

    Private Sub FrmDokumentyST_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim lObjDok As CDokumentST
        Dim lObjFiltr As CFiltrDokumentyST
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' The window title shows the number of rows currently in the data view.
                Me.Text = "Dokumenty środków trwałych (" & Me.BaseDataView.Count & ")"

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = e.Item

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd,
               CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                lObjDok = e.Item
                ' After an add or update, the grid row with the saved document's Id is found and
                ' focused, so the user lands on the record they just edited.
                SetFocusRow(FindRowInDataView("Id", lObjDok.Id))

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange

        End Select
    End Sub

   ''' <summary>
   ''' Chooses the editor form from the role of the current row's document type. It returns Nothing
   ''' when no row is selected, when the Id is not positive, or when the role is not one of the six
   ''' listed.
   ''' </summary>
   Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
      If DtGrid.CurrentRowIndex >= 0 Then
         Dim lObjDoc As CDokumentST = GetDbItemAtRow(DtGrid.CurrentRowIndex)
         If lObjDoc.Id > 0 Then
            Select Case lObjDoc.RodzajDokumentuST.Rola
               Case CRodzajDokumentuST.ERola.BO
                  Return New FrmDokumentSTBO

               Case CRodzajDokumentuST.ERola.OT
                  Return New FrmDokumentSTOT

               Case CRodzajDokumentuST.ERola.MT
                  Return New FrmDokumentSTMT

               Case CRodzajDokumentuST.ERola.AM_POD
                  Return New FrmDokumentSTAM

               Case CRodzajDokumentuST.ERola.LT
                  Return New FrmDokumentSTLT

               Case CRodzajDokumentuST.ERola.PT
                  Return New FrmDokumentSTPT

            End Select
         End If
      End If
      Return Nothing

   End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New FrmFiltrDokumentyST
    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjDBItem As New CDokumentST(ObjApp.Db)
        ' The tag Id is used to load the full document from the database, not from the grid row.
        lObjDBItem.Fill(lObjTag.Id)
        Return lObjDBItem
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjDBItem As CDokumentST = Nothing
        Dim lObjFiltr As CFiltrDokumentyST = Filtr
        Select Case lStrButtonTag
            Case "NALICZAM"
                ' Calculation runs for the user's configured period. The dialog is modal, and the
                ' grid is refilled afterwards so that any documents it created become visible.
                Dim lObjNalAM As New CNaliczanieAM(ObjApp.CurrentUser.Config.Okres)
                Dim lFrmNalAM As New FrmNaliczanieAM
                lFrmNalAM.PVSetItem(lObjNalAM)
                lFrmNalAM.ShowDialog(Me)
                lFrmNalAM.Close()
                lFrmNalAM.Dispose()
                Me.FillDataGrid()

            Case "PK"
                ' Posting creates an accounting document, so the user needs AllowAdd on accounting
                ' documents, not just the fixed-asset role of this form.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe,
                   CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień. Wymagane jest uprawnienie do tworzenia dokumentów księgowych.")
                    Exit Sub
                End If
                ' The filter must exist, have its accounting period criterion on, and start and
                ' end in the same year-month. The posting document is dated within that single
                ' period.
                If IsNothing(lObjFiltr) OrElse lObjFiltr.OkresKsiegowy.Is = False OrElse lObjFiltr.OkresKsiegowy.OkresOd.RokMiesiac <> lObjFiltr.OkresKsiegowy.OkresDo.RokMiesiac Then
                    MsgBox("Ustaw w kryteriach jeden okres księgowy.", vbExclamation, "Polecenie księgowania")
                    Exit Sub
                End If
                ' The selected rows are indices into BaseDataView. Each document is reloaded by
                ' its Id so that the posting works on full database objects rather than grid
                ' values.
                Dim lArlRows As ArrayList = DtGrid.PVGetSelectedRows
                If lArlRows.Count > 0 Then
                    Dim lColDok As New List(Of CDokumentST)
                    Dim lObjDok As CDokumentST = Nothing
                    Dim lIntRow As Integer
                    For Each lIntRow In lArlRows
                        lObjDok = New CDokumentST(ObjApp.Db)
                        lObjDok.Fill(BaseDataView.Item(lIntRow)("Id"))
                        lColDok.Add(lObjDok)
                    Next
                    If lColDok.Count > 0 Then
                        Dim lObjToolsDok As New CToolsSrodkiTrwale(ObjApp)
                        Dim lObjDokKsieg As New CDokumentKsiegowy(ObjApp.Db)
                        Dim lObjRejestrDokumentow As CRejestrDokumentow = Nothing
                        lObjDokKsieg.Okres = lObjFiltr.OkresKsiegowy.OkresOd
                        ' The register with the fixed-assets role is used when one exists.
                        ' Otherwise a new register object is assigned.
                        lObjRejestrDokumentow = ObjApp.RejestrDokumentowByRola(CRejestrDokumentow.eRole.SrodkiTrwale)
                        If Not IsNothing(lObjRejestrDokumentow) Then
                            lObjDokKsieg.RejestrDokumentow = lObjRejestrDokumentow
                        Else
                            lObjDokKsieg.RejestrDokumentow = New CRejestrDokumentow(ObjApp.Db)
                        End If
                        ' The document, event and payment dates are all set to the MaxDate of the
                        ' filter's starting period.
                        lObjDokKsieg.DataDokumentu = lObjFiltr.OkresKsiegowy.OkresOd.MaxDate
                        lObjDokKsieg.DataZdarzenia = lObjFiltr.OkresKsiegowy.OkresOd.MaxDate
                        lObjDokKsieg.TerminPlatnosci = lObjFiltr.OkresKsiegowy.OkresOd.MaxDate
                        lObjDokKsieg.Tresc = "Dokumenty środków trwałych"
                        ' Fills the accounting document with entries built from the collected
                        ' fixed-asset documents. The result is then shown in a non-modal
                        ' accounting document form.
                        lObjToolsDok.GenerujPKSchematProsty(lColDok, lObjDokKsieg, True)
                        Dim lFrmDokKsieg As New frmDokumentKsiegowy
                        lFrmDokKsieg.PVSetItem(lObjDokKsieg)
                        lFrmDokKsieg.Show()
                        lFrmDokKsieg.PVSetFocus("")
                    End If
                End If

            Case "PRINTDOKUMENT"
                ' The document at the current row is printed. The Nothing and Id checks stop a
                ' report from being built for an empty or unsaved row.
                Dim lObjDok As CDokumentST = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)
                If Not IsNothing(lObjDok) Then
                    If lObjDok.Id > 0 Then
                        Dim lRola As CRodzajDokumentuST.ERola = lObjDok.RodzajDokumentuST.Rola
                        Dim lObjReport As CBaseReport = New CReportDokumentST(lObjDok)
                        Dim lObjFrmReport As frmBaseReport = New frmBaseReport
                        lObjFrmReport.Show()
                        lObjFrmReport.SetReport(lObjReport)
                    End If
                End If

            Case "PRINTDOKUMENTY"
                ' The list report receives the current filter, so it covers the same criteria as
                ' the grid.
                Dim lObjReport As CBaseReport = New CReportDokumentyST(Filtr)
                Dim lObjFrmReport As New frmBaseReport
                lObjFrmReport.Show()
                lObjFrmReport.SetReport(lObjReport)

            Case Else
                ' The first three characters select the branch and the remainder is the type Id.
                ' For "NEW12", Left gives "NEW" and Mid from position 4 gives "12", which passes
                ' IsNumeric and becomes 12.
                Select Case Strings.Left(lStrButtonTag, 3)
                    Case "NEW"
                        If PVGetUserSecurityRole.AllowAdd = CApp.YesNo.Yes Then
                            If IsNumeric(Mid(lStrButtonTag, 4)) Then
                                Dim lObjRodzDokST As New CRodzajDokumentuST(ObjApp.Db)
                                lObjRodzDokST.Fill(CLng(Mid(lStrButtonTag, 4)))
                                Select Case lObjRodzDokST.Rola
                                    Case CRodzajDokumentuST.ERola.BO
                                        lObjDBItem = New CDokumentST(ObjApp.Db)
                                        lObjDBItem.RodzajDokumentuST = lObjRodzDokST
                                        ' Opening-balance documents go into the application's
                                        ' opening-balance period. All their dates start at that
                                        ' period's MinDate.
                                        lObjDBItem.Okres = ObjApp.Okresy.ItemBo
                                        lObjDBItem.DataDokumentu = lObjDBItem.Okres.MinDate
                                        lObjDBItem.DataZdarzenia = lObjDBItem.Okres.MinDate
                                        lObjDBItem.SrodekTrwaly.DataNabycia = lObjDBItem.Okres.MinDate
                                        lObjDBItem.SrodekTrwaly.DataPrzDoUzytk = lObjDBItem.Okres.MinDate
                                        ' Depreciation starts one month after the asset is put
                                        ' into use. The same offset is applied for OT documents.
                                        lObjDBItem.SrodekTrwaly.DataRozpAmort = lObjDBItem.SrodekTrwaly.DataPrzDoUzytk.AddMonths(1)
                                        FrmDbItem = New FrmDokumentSTBO
                                     Case CRodzajDokumentuST.ERola.OT
                                        lObjDBItem = New CDokumentST(ObjApp.Db)
                                        lObjDBItem.RodzajDokumentuST = lObjRodzDokST
                                        ' Acceptance documents use the user's configured period
                                        ' and system date rather than the opening-balance period.
                                        lObjDBItem.Okres = ObjApp.CurrentUser.Config.Okres
                                        lObjDBItem.DataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
                                        lObjDBItem.DataZdarzenia = ObjApp.CurrentUser.Config.DataSystemowa
                                        lObjDBItem.SrodekTrwaly.DataNabycia = ObjApp.CurrentUser.Config.DataSystemowa
                                        lObjDBItem.SrodekTrwaly.DataPrzDoUzytk = ObjApp.CurrentUser.Config.DataSystemowa
                                        lObjDBItem.SrodekTrwaly.DataRozpAmort = ObjApp.CurrentUser.Config.DataSystemowa.AddMonths(1)
                                        FrmDbItem = New FrmDokumentSTOT


                                    Case CRodzajDokumentuST.ERola.MT

                                    Case CRodzajDokumentuST.ERola.LT

                                    Case CRodzajDokumentuST.ERola.PT

                                    Case CRodzajDokumentuST.ERola.AM_POD

                                    Case Else
                                        MsgBox("Nieznany rodzaj dokumentu ST.")
                                End Select
                                ' The editor opens only when one of the branches above has created
                                ' a document. The form receives the item before it is shown, and
                                ' focus is then set to its default control.
                                If Not IsNothing(lObjDBItem) And Not IsNothing(FrmDbItem) Then
                                    FrmDbItem.Item = lObjDBItem
                                    FrmDbItem.Show()
                                    FrmDbItem.PVSetFocus("DEFAULT")
                                End If
                            End If
                        Else
                            MsgBox("Brak wystarczających uprawnień.")
                        End If
                    Case Else
                        ' Any tag not handled here, such as the standard toolbar actions, is
                        ' passed to the base form.
                        MyBase.PVButtonClick(lStrButtonTag)
                End Select
        End Select
    End Sub


End Class
