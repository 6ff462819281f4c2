' Lists stock documents that match the current filter in a read-only grid. It adds menu actions to
' create a document of any defined kind, book selected buffered documents, build an
' opening-balance receipt from the previous year's positions, and print documents, lists and stock
' reports. The base grid form drives everything: it takes the query from PVSqlCommand, the columns
' from PVFillDataGridColumns and the menus from PVSetToolStripMenus. It then passes each menu tag
' to PVButtonClick, which hands any tag it does not know to the base handler. Menu items are
' enabled from the filter and the grid's current row each time the context menu opens and whenever
' PVKlawisze runs. The two print-parameter dialogs report back through their PVFormEvent handlers,
' which turn the confirmed parameters into report windows.
Imports PvNetDataLayer.DataLayer.CDataLayer


''' <summary>
''' Grid form for CDokumentMagazynowy records, built on the overridable hooks of frmBaseDataGrid;
''' the class is sealed.
''' </summary>
Public NotInheritable Class frmDokumentyMagazynowe
    Inherits frmBaseDataGrid

    ''' <summary>
    ''' Held WithEvents so that fPrintMagStany_PVFormEvent receives the dialog's OK and close
    ''' events; it is set back to Nothing when the dialog reports closing.
    ''' </summary>
    Private WithEvents fPrintMagStany As frmPrintMagStany
    ''' <summary>
    ''' Same pattern for the goods-movement dialog, whose events go to fPrintMagRuchTow_PVFormEvent.
    ''' </summary>
    Private WithEvents fPrintMagRuchTow As frmPrintMagRuchTow
    ''' <summary>
    ''' Parameter object kept for the whole life of the form, so choices made in the stock dialog
    ''' survive between openings; its Magazyn is seeded from the filter only while it is still
    ''' Nothing.
    ''' </summary>
    Private lObjPrintMagStany As CPrintMagStany = New CPrintMagStany
    ''' <summary>
    ''' Persistent parameters for the goods-movement print, reused across openings in the same way
    ''' as lObjPrintMagStany.
    ''' </summary>
    Private lObjPrintMagRuchTow As CPrintMagRuchTow = New CPrintMagRuchTow

    Public Sub New()
        ' To jest wymagane przez projektanta.
        InitializeComponent()

        ' Wstaw wszelkie inicjalizacje po wywołaniu metody InitializeComponent().

    End Sub

    ''' <summary>
    ''' Supplies the role the base form uses for permission checks, built on the application
    ''' database with the DokumentyMagazynowe role value.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyMagazynowe)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            ' A new command object is built on every read; the base form assembles the grid query
            ' from its Command, From and OrderBy parts.
            Dim lObjCommand As CSqlCommand = New CSqlCommand
            ' Status is derived in SQL: Ksiegi = 1 shows "K", and any other value, NULL included,
            ' shows "B". This one-letter value fills the first grid column.
            lObjCommand.Command = "SELECT CASE tbDokumentyMagazynowe.Ksiegi" & _
             " WHEN 1 THEN 'K'" & _
             " ELSE 'B'" & _
             " END AS Status, tbDokumentyMagazynowe.Id, tbDokumentyMagazynowe.OwnerId, tbDokumentyMagazynowe.IdOkresu, tbDokumentyMagazynowe.RokMiesiac, tbDokumentyMagazynowe.DataDokumentu, tbDokumentyMagazynowe.NrDokumentu, tbDokumentyMagazynowe.Tresc, tbDokumentyMagazynowe.Ksiegi, tbDokumentyMagazynowe.IdRodzajuDokumentu, tbDokumentyMagazynowe.IdMagazynu, tbDokumentyMagazynowe.IdMagazynu2, tbDokumentyMagazynowe.IdKontrahenta, tbDokumentyMagazynowe.WrNetto, tbDokumentyMagazynowe.WrVat, tbDokumentyMagazynowe.WrBrutto, tbRodzajeDokumentowMagazynowych.Symbol AS SymbolRodzajuDokumentu, tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbMagazyny.Symbol AS SymbolMagazynu"
            ' Kind and warehouse are inner joins, so a document whose IdRodzajuDokumentu or
            ' IdMagazynu has no matching row is not listed. The counterparty is a left join, so
            ' documents without IdKontrahenta still appear, with an empty NazwaKontrahenta. Only
            ' IdMagazynu is joined, so SymbolMagazynu always comes from that column and not from
            ' IdMagazynu2.
            lObjCommand.From = "FROM  tbDokumentyMagazynowe INNER JOIN tbRodzajeDokumentowMagazynowych ON tbDokumentyMagazynowe.IdRodzajuDokumentu = tbRodzajeDokumentowMagazynowych.Id LEFT JOIN tbPozycjeSlownikow ON tbDokumentyMagazynowe.IdKontrahenta = tbPozycjeSlownikow.Id INNER JOIN tbMagazyny ON tbDokumentyMagazynowe.IdMagazynu = tbMagazyny.Id"
            ' Rows are ordered by period, then by the warehouse's Sort value and symbol, then by
            ' document date; Id breaks ties, so documents of the same day keep a stable order.
            lObjCommand.OrderBy = "ORDER BY IdOkresu, tbMagazyny.Sort, tbMagazyny.Symbol, tbDokumentyMagazynowe.DataDokumentu, tbDokumentyMagazynowe.Id"
            Return lObjCommand
        End Get
    End Property

    ''' <summary>
    ''' Each column names a field or alias from PVSqlCommand, so renaming an alias there needs the
    ''' same change here. The value columns use a custom pattern whose literal spaces separate the
    ''' digits into groups of three.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        lObjColumns.Add(New CFormDataGridColumn("Status", "", 20, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dok.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("SymbolMagazynu", "Magazyn", 60, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("SymbolRodzajuDokumentu", "Symbol", 40, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKontrahenta", "Kontrahent", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Tresc", "Treść", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("WrNetto", "Wartość netto", 120, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrBrutto", "Wartość brutto", 120, HorizontalAlignment.Right, "### ### ##0.00", True))

        ' Whole-row selection on a grid that cannot be edited in place; new documents are opened
        ' in a separate form from PVButtonClick.
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
    End Sub

    ''' <summary>
    ''' Builds the "New" drop-down with one entry per document kind, each tagged "NEW" plus the
    ''' kind's Id, then the fixed print and extra actions whose tags PVButtonClick handles.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        Dim lObjRodzajDokumentu As CRodzajDokumentuMagazynowego
        Dim lIntRodzajDok As Integer = 0, lIntTyp As Integer = 0

        ' Base entries are added first, so the items below come after anything the base form puts
        ' in these menus.
        MyBase.PVSetToolStripMenus()

        'dodanie nowych
        ObjApp.RodzajeDokumentowMagazynowych.FillCollection(True)
        For Each lObjRodzajDokumentu In ObjApp.RodzajeDokumentowMagazynowych
            ' A "-" entry goes in whenever Typ or Rodzaj differs from the last kind actually
            ' added, except before a kind whose Index is 0. For kinds with (Typ, Rodzaj) of (1,1),
            ' (1,1), (1,2), that gives one separator, before the third. Because both markers start
            ' at 0, the first kind also passes the test, and the Index check keeps a leading
            ' separator out when that kind has Index 0.
            If (lIntTyp <> lObjRodzajDokumentu.Typ) Or lIntRodzajDok <> lObjRodzajDokumentu.Rodzaj Then
                If lObjRodzajDokumentu.Index <> 0 Then
                    Me.PVAddToolStripDropDownItem(BaseToolStripNew, "-", "", "", Nothing)
                End If
            End If
            ' Opening-balance kinds P_BO and R_BO are offered only while the user's current period
            ' is open. When one is skipped, the markers are not updated, so the grouping continues
            ' from the previously added kind.
            If lObjRodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_BO Or lObjRodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.R_BO Then
                If ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Otwarty Then
                    Me.PVAddToolStripDropDownItem(BaseToolStripNew, lObjRodzajDokumentu.Symbol & " " & lObjRodzajDokumentu.Nazwa, "NEW" & lObjRodzajDokumentu.Id.ToString, "", Nothing)
                    lIntTyp = lObjRodzajDokumentu.Typ
                    lIntRodzajDok = lObjRodzajDokumentu.Rodzaj
                End If
            Else
                Me.PVAddToolStripDropDownItem(BaseToolStripNew, lObjRodzajDokumentu.Symbol & " " & lObjRodzajDokumentu.Nazwa, "NEW" & lObjRodzajDokumentu.Id.ToString, "", Nothing)
                lIntTyp = lObjRodzajDokumentu.Typ
                lIntRodzajDok = lObjRodzajDokumentu.Rodzaj
            End If
        Next

        ' Print entries, split into groups by "-" entries as in the New menu; PRINTDOKUMENT and
        ' PRINTDOKUMENTY are later enabled only while a row is current.
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "Zaznaczony dokument", "PRINTDOKUMENT", "PRINTDOKUMENT", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista dokumentów", "PRINTDOKUMENTY", "PRINTDOKUMENTY", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "Zestawienie dla rodzajów dokumentów", "PRINTDOKUMENTYRODZDOK", "PRINTDOKUMENTYRODZDOK", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "Ruch towaru", "PRINTRUCHTOW", "PRINTRUCHTOW", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "Stany magazynowe", "PRINTSTANY", "PRINTSTANY", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista towarów/usług", "PRINTTOWARYLISTA", "PRINTTOWARYLISTA", Nothing)

        ' KSIEGUJ is the only entry here with an icon, taken from the application resources by
        ' name.
        Me.PVAddToolStripDropDownItem(BaseToolStripExt, "Księguj zaznaczone dokumenty!", "KSIEGUJ", "KSIEGUJ", CApp.GetResIcon("Ksieguj16"))
        Me.PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        ' CREATEBO stays disabled outside month 1 of an open period; see PVOnBaseMnuStripOpening.
        Me.PVAddToolStripDropDownItem(BaseToolStripExt, "Automatyczny dokument BO+", "CREATEBO", "CREATEBO", Nothing)
    End Sub

    ''' <summary>
    ''' Recomputes enabled states each time the context menu opens, after the base form has set its
    ''' own.
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As System.Windows.Forms.ContextMenuStrip)
        Dim lObjFiltr As CFiltrDokumentyMagazynowe

        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

        lObjFiltr = Me.Filtr

        ' Delete needs a filter whose StatusDokumentu is active and equal to Bufor, plus a current
        ' row. AndAlso stops evaluation when there is no filter, while the inner And evaluates
        ' every part. Deleting is therefore possible only in a buffer-only view.
        PVSetEnabledToolStripItem(frmBaseDataGrid.eToolStripItemType.Delete, Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.StatusDokumentu.Is And lObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0))

        ' CurrentRowIndex is below 0 when no row is current, so printing one document or the list
        ' needs a selected row.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENT", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENTY", (DtGrid.CurrentRowIndex >= 0))


        ' Booking follows exactly the same rule as Delete: only from a buffer-only filter, with a
        ' current row.
        PVSetEnabledToolStripItem(BaseToolStripExt, "KSIEGUJ", Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.StatusDokumentu.Is And lObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0))
        ' Opening balance is offered only when the user's period is month 1 and open, matching the
        ' January period that CREATEBO writes into.
        PVSetEnabledToolStripItem(BaseToolStripExt, "CREATEBO", (ObjApp.CurrentUser.Config.Okres.Miesiac = 1 And ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Otwarty))

    End Sub

    ''' <summary>
    ''' Runs after the base refresh. Editing is allowed only while a filter exists; without one, the
    ''' form flag and the grid's own flag are both cleared.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrDokumentyMagazynowe = Me.Filtr

        MyBase.PVKlawisze()

        If Not IsNothing(lObjFiltr) Then
            ' Only the form flag is raised here; the grid's own IsEditable is not touched in this
            ' branch.
            IsEditable = True
        Else
            IsEditable = False
            DtGrid.IsEditable = IsEditable
        End If

        ' The toolbar button and the menu item use the same rule as the context-menu Delete, so
        ' all three stay in step.
        BaseToolStripBtDelete.Enabled = Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.StatusDokumentu.Is And lObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0)
        BaseToolStripMnuItemDelete.Enabled = Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.StatusDokumentu.Is And lObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0)
    End Sub

    ''' <summary>
    ''' Reacts to the base grid's notifications; the FiltrChange and CurrentRowChange cases do
    ''' nothing that affects the form.
    ''' </summary>
    Private Sub frmDokumentyMagazynowe_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim lObjFiltr As CFiltrDokumentyMagazynowe
        Dim lObjDokMag As CDokumentMagazynowy

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' After each fill, the title shows the number of rows in BaseDataView; 42 rows
                ' give "Dokumenty magazynowe (42)".
                Me.Text = "Dokumenty magazynowe (" & BaseDataView.Count.ToString & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = e.Item
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                lObjDokMag = e.Item
                ' After a document is added or updated, the grid moves to the row with that
                ' document's Id, so the user stays on the saved record.
                SetFocusRow(FindRowInDataView("Id", lObjDokMag.Id))
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub

    ''' <summary>
    ''' The DbItem argument is not used; every call returns a fresh frmDokumentMagazynowy, and the
    ''' caller assigns Item to it.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmDokumentMagazynowy
    End Function

    ''' <summary>
    ''' Filter dialog used by the base form; this form reads the result back through Filtr as
    ''' CFiltrDokumentyMagazynowe.
    ''' </summary>
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrDokumentyMagazynowe
    End Function

    ''' <summary>
    ''' Each call builds a new object and loads it by the Id held in the row tag, so booking and
    ''' printing work on the document as it currently stands in the database.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjDokMagazynowy As New CDokumentMagazynowy(ObjApp.Db)
        lObjDokMagazynowy.Fill(lObjTag.Id)
        Return lObjDokMagazynowy
    End Function

    ''' <summary>
    ''' Dispatches menu tags. Any tag starting with "NEW" creates a document, other tags are matched
    ''' exactly, and unmatched tags go to the base form.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Dim lObjDokMagazynowyZrodlo As CDokumentMagazynowy
        Dim lObjFiltr As CFiltrDokumentyMagazynowe
        Dim lStrToShow As String = ""
        Dim lArrSelectedRows As ArrayList
        Dim lIntItem As Integer
        Dim lObjReport As CBaseReport = Nothing
        Dim lObjSqlCommand As CSqlCommand = Nothing

        Dim lObjDokMag As CDokumentMagazynowy = Nothing
        Dim lObjRodzajDokMag As CRodzajDokumentuMagazynowego = Nothing
        Dim lRetCore As CRet

        Select Case Strings.Left(lStrButtonTag, 3)
            Case "NEW"
                ' The rest of the tag must be numeric. For "NEW17", Mid from position 4 gives "17"
                ' and kind 17 is loaded; an Id above 0 afterwards means the kind was found, and
                ' otherwise nothing happens.
                If IsNumeric(Mid(lStrButtonTag, 4)) Then
                    lObjRodzajDokMag = New CRodzajDokumentuMagazynowego(ObjApp.Db)
                    lObjRodzajDokMag.Fill(CInt(Mid(lStrButtonTag, 4)))
                    If lObjRodzajDokMag.Id > 0 Then
                        If PVGetUserSecurityRole.AllowAdd = CApp.YesNo.Yes Then
                            ' The new document takes the user's current period and the system date
                            ' for both of its date arguments.
                            lObjDokMag = New CDokumentMagazynowy(ObjApp.Db, ObjApp.CurrentUser.Config.Okres, ObjApp.CurrentUser.Config.DataSystemowa, ObjApp.CurrentUser.Config.DataSystemowa)
                            lObjDokMag.RodzajDokumentu = lObjRodzajDokMag
                            lObjFiltr = Filtr
                            ' If the filter is narrowed to one warehouse, the new document starts
                            ' in that warehouse, loaded from the database by the filter item's Id.
                            If lObjFiltr.Magazyn.Is Then
                                lObjDokMag.Magazyn = New CMagazyn(ObjApp.Db)
                                lObjDokMag.Magazyn.Fill(lObjFiltr.Magazyn.Item.Id)
                            End If
                            ' The document is assigned to the form before Show, so the form opens
                            ' already showing it.
                            FrmDbItem = PVGetFormDbItem()
                            If Not IsNothing(lObjDokMag) Then
                                FrmDbItem.Item = lObjDokMag
                                FrmDbItem.Show()
                                FrmDbItem.PVSetFocus("DEFAULT")
                            End If
                        Else
                            ' Shown when the role does not allow adding; no form is opened.
                            MsgBox("Brak wystarczających uprawnień.")
                        End If
                    End If
                End If
            Case Else
                Select Case lStrButtonTag
                    Case "KSIEGUJ"
                        ' The wait cursor is set before loading begins and restored only after the
                        ' grid has been refilled at the end.
                        Cursor.Current = Cursors.WaitCursor

                        ' Grid row indexes of every selected row; each one is turned into a
                        ' freshly loaded document.
                        lArrSelectedRows = DtGrid.PVGetSelectedRows

                        ' A progress window is shown with cancelling disabled, and its
                        ' ItemProgress is replaced for every row.
                        Dim lFrmProgres As frmProgress = New frmProgress
                        Dim lProgress As New CProgress(0, "Księgowanie ...", "Postęp")
                        lFrmProgres.ItemProgress = lProgress
                        lFrmProgres.AllowCancel = False
                        lFrmProgres.Show()

                        Dim lIntWsp As Integer = 0

                        For Each lIntItem In lArrSelectedRows
                            lIntWsp = lIntWsp + 1

                            ' The percentage is the share of rows started so far: the 2nd of 4
                            ' rows gives 2 / 4 * 100 = 50, with the caption "(2 z 4)". Count is at
                            ' least 1 inside the loop, so the division is never by zero.
                            lFrmProgres.ItemProgress = New CProgress((lIntWsp / lArrSelectedRows.Count) * 100, "Księgowanie ... (" & lIntWsp.ToString & " z " & lArrSelectedRows.Count.ToString & ")", "Postęp")

                            lObjDokMagazynowyZrodlo = Nothing

                            lObjDokMagazynowyZrodlo = GetDbItemAtRow(lIntItem)
                            If Not IsNothing(lObjDokMagazynowyZrodlo) Then
                                ' Documents already booked are passed over without a message, so a
                                ' selection may mix booked and buffered documents.
                                If lObjDokMagazynowyZrodlo.Ksiegi = CApp.YesNo.No Then
                                    ' Each document is booked in its own transaction: success
                                    ' commits it, and failure rolls back only that document.
                                    lObjDokMagazynowyZrodlo.BeginTrans()

                                    Dim lRetCore1 As CRet = New CRet()

                                    lRetCore1 = lObjDokMagazynowyZrodlo.Zaksieguj()
                                    If lRetCore1.BResult Then
                                        lObjDokMagazynowyZrodlo.CommitTrans()
                                    Else
                                        lObjDokMagazynowyZrodlo.RollbackTrans()
                                        ' The first failure shows the document number and the
                                        ' first item of the returned CRet, then stops the loop.
                                        ' Documents committed before it stay booked, and the ones
                                        ' after it are not attempted.
                                        lStrToShow = "Wystąpił problem podczas księgowania dokumentu: " & lObjDokMagazynowyZrodlo.NrDokumentu & ControlChars.NewLine
                                        lStrToShow = lStrToShow & "Opis problemu: " & lRetCore1.Item(0)
                                        MsgBox(lStrToShow, MsgBoxStyle.Critical, "Księgowanie dokumentów magazynowych")
                                        Exit For
                                    End If
                                End If
                            End If
                            If lFrmProgres.CancelPresed = True Then Exit For
                        Next

                        If Not IsNothing(lFrmProgres) Then
                            lFrmProgres.Close()
                        End If
                        lFrmProgres = Nothing

                        ' The grid is reloaded so the status letters and the filtered list show
                        ' the result of the booking.
                        FillDataGrid()
                        Cursor.Current = Cursors.Default
                    ' Builds an unsaved P_BO receipt, dated at the start of January, from the
                    ' previous year's net stock of the filtered warehouse, then opens it for
                    ' editing.
                    Case "CREATEBO"
                        Dim lObjGlobalChanges As CGlobalChanges = New CGlobalChanges
                        Dim lDTable As DataTable = New DataTable
                        Dim lDRow As DataRow = Nothing
                        Dim lObjDokumentMagazynowy As CDokumentMagazynowy = Nothing
                        Dim lObjPozycjaDokumentuMagazynowego As CPozycjaDokumentuMagazynowego = Nothing
                        Dim lObjTowar As CTowar = Nothing
                        Dim lObjJm As CJm = Nothing
                        Dim lObjStawkaVat As CStawkaVat = Nothing
                        Dim lObjMagazyn As CMagazyn = Nothing

                        ' Requires add permission. All remaining steps sit in one Try, so any
                        ' thrown message is shown in a single box.
                        If PVGetUserSecurityRole.AllowAdd <> CApp.YesNo.Yes Then
                            MsgBox("Brak wystarczających uprawnień.")
                        Else
                            Try
                                ' Needs the filter narrowed to a warehouse with a non-zero Id. A
                                ' missing warehouse throws here, and the Catch below reports it.
                                lObjMagazyn = CType(DirectCast(Filtr, CFiltrDokumentyMagazynowe).Magazyn.Item, CMagazyn)
                                If IsNothing(lObjMagazyn) OrElse lObjMagazyn.Id = 0 Then
                                    Throw New Exception("Nie wybrano magazynu!")
                                End If

                                lObjSqlCommand = New CSqlCommand
                                Dim lStrCenaEwid As String = ""

                                ' The price column follows the warehouse's CenaEwidencyjna: Netto
                                ' reads CenaNetto and Brutto reads CenaBrutto. The chosen column
                                ' is used both in the select list and in the grouping.
                                Select Case lObjMagazyn.CenaEwidencyjna
                                    Case CMagazyn.eCenaEwidencyjna.Netto
                                        lStrCenaEwid = "tbPozycjeDokumentowMagazynowych.CenaNetto"
                                    Case CMagazyn.eCenaEwidencyjna.Brutto
                                        lStrCenaEwid = "tbPozycjeDokumentowMagazynowych.CenaBrutto"
                                End Select

                                ' Quantities and values are summed with each row multiplied by its
                                ' kind's IdTypu, so the sign of IdTypu decides whether a document
                                ' adds or subtracts. With factors 1 and -1, a receipt of 10 and an
                                ' issue of 4 net to 6.
                                lObjSqlCommand.Command = "SELECT tbPozycjeDokumentowMagazynowych.IdTowaru, tbTowary.UniId AS UniIdTowaru, " & _
                                                            "tbTowary.Nazwa AS NazwaTowaru, " & _
                                                            "SUM(tbPozycjeDokumentowMagazynowych.Ilosc * tbRodzajeDokumentowMagazynowych.IdTypu) AS Ilosc, tbPozycjeDokumentowMagazynowych.IdJm, " & _
                                                            lStrCenaEwid & " AS Cena, " & _
                                                            "SUM(tbPozycjeDokumentowMagazynowych.WrNetto * tbRodzajeDokumentowMagazynowych.IdTypu) AS WrNetto, " & _
                                                            "SUM(tbPozycjeDokumentowMagazynowych.WrBrutto * tbRodzajeDokumentowMagazynowych.IdTypu) AS WrBrutto, " & _
                                                            "tbPozycjeDokumentowMagazynowych.IdStawkiVat, tbMagazyny.UniId AS UniIdMagazynu, tbJm.Nazwa AS NazwaJm, " & _
                                                            "tbJm.Typ AS TypJm, tbStawkiVat.Nazwa AS NazwaStawkiVat, " & _
                                                            "tbStawkiVat.Stawka AS StawkaStawkiVat, tbPozycjeDokumentowMagazynowych.DataDostawy"
                                lObjSqlCommand.From = "FROM tbDokumentyMagazynowe INNER JOIN tbPozycjeDokumentowMagazynowych ON tbDokumentyMagazynowe.Id = tbPozycjeDokumentowMagazynowych.IdDokumentuMagazynowego " & _
                                                      "INNER JOIN tbRodzajeDokumentowMagazynowych ON tbDokumentyMagazynowe.IdRodzajuDokumentu = tbRodzajeDokumentowMagazynowych.Id " & _
                                                      "INNER JOIN tbMagazyny ON tbDokumentyMagazynowe.IdMagazynu = tbMagazyny.Id " & _
                                                      "INNER JOIN tbTowary ON tbPozycjeDokumentowMagazynowych.IdTowaru = tbTowary.Id " & _
                                                      "INNER JOIN tbJm ON tbPozycjeDokumentowMagazynowych.IdJm = tbJm.Id " & _
                                                      "INNER JOIN tbStawkiVat ON tbPozycjeDokumentowMagazynowych.IdStawkiVat = tbStawkiVat.Id"
                                ' The warehouse is matched on UniId rather than Id; below, goods
                                ' are likewise found in the current database by UniId.
                                lObjSqlCommand.WhereItems.Add("tbMagazyny.UniId = " & lObjMagazyn.UniId)
                                ' Only goods marked with ObslugaMagazynu = 1 are counted.
                                lObjSqlCommand.WhereItems.Add("tbTowary.ObslugaMagazynu = " & CInt(1))
                                ' The grouping key keeps price, VAT rate, unit and delivery date,
                                ' so one product held at two prices or from two deliveries gives
                                ' two lines.
                                lObjSqlCommand.GroupBy = "GROUP BY tbPozycjeDokumentowMagazynowych.IdTowaru, tbPozycjeDokumentowMagazynowych.IdJm, " & _
                                                         lStrCenaEwid & ", tbPozycjeDokumentowMagazynowych.IdStawkiVat, tbMagazyny.UniId, tbTowary.UniId, " & _
                                                         "tbJm.Nazwa, tbJm.Typ, tbStawkiVat.Nazwa, tbStawkiVat.Stawka, tbTowary.Nazwa, tbPozycjeDokumentowMagazynowych.DataDostawy"
                                ' Only groups with a positive net quantity carry over; zero and
                                ' negative balances are dropped.
                                lObjSqlCommand.Having = "HAVING (SUM(tbPozycjeDokumentowMagazynowych.Ilosc * tbRodzajeDokumentowMagazynowych.IdTypu) > 0)"
                                lObjSqlCommand.OrderBy = "ORDER BY tbPozycjeDokumentowMagazynowych.IdTowaru, tbPozycjeDokumentowMagazynowych.DataDostawy"
                                ' Reads from the data for the year before the system date's year,
                                ' under the application's Ewidencja symbol. A failed read or an
                                ' empty result leads to the Else branch message.
                                lRetCore = lObjGlobalChanges.GlobalFillDataTable(ObjApp.Ewidencja.Symbol, lObjSqlCommand, lDTable, CShort(Year(ObjApp.CurrentUser.Config.DataSystemowa) - 1))
                                If lRetCore.BResult AndAlso lDTable.Rows.Count > 0 Then
                                    Dim lRet As CRet = New CRet

                                    lObjDokumentMagazynowy = New CDokumentMagazynowy(ObjApp.Db)
                                    ' The receipt kind is looked up by P_BO; if no kind is defined
                                    ' for it, the build stops with a message.
                                    lObjDokumentMagazynowy.RodzajDokumentu = ObjApp.RodzajeDokumentowMagazynowych.ItemByRodzajDok(CRodzajDokumentuMagazynowego.eRodzajDok.P_BO)
                                    If IsNothing(lObjDokumentMagazynowy.RodzajDokumentu) Then
                                        Throw New Exception("Nie zdefiniowano rodzaju dokumentu BO przychód!")
                                    End If
                                    ' The period is January of the system date's year. All four
                                    ' document dates are set to that period's MinDate.
                                    lObjDokumentMagazynowy.Okres = ObjApp.Okresy.ItemByRokMiesiac(CShort(Year(ObjApp.CurrentUser.Config.DataSystemowa)), CShort(1))
                                    lObjDokumentMagazynowy.DataDokumentu = lObjDokumentMagazynowy.Okres.MinDate()
                                    lObjDokumentMagazynowy.DataDowoduDostawy = lObjDokumentMagazynowy.Okres.MinDate()
                                    lObjDokumentMagazynowy.DataZdarzenia = lObjDokumentMagazynowy.Okres.MinDate()
                                    lObjDokumentMagazynowy.TerminPlatnosci = lObjDokumentMagazynowy.Okres.MinDate()
                                    lObjDokumentMagazynowy.Magazyn = CType(DirectCast(Filtr, CFiltrDokumentyMagazynowe).Magazyn.Item, CMagazyn)
                                    For Each lDRow In lDTable.Rows
                                        lObjJm = New CJm
                                        ' The unit is found by name and type together, split out
                                        ' of a ";"-joined string. A missing unit aborts the whole
                                        ' build.
                                        lObjJm.FillByFields(Split("Nazwa;Typ", ";"), Split(lDRow("NazwaJm") & ";" & lDRow("TypJm"), ";"))
                                        If lObjJm.Id <= 0 Then
                                            Throw New Exception("Nie zdefiniowano jednostki miary: " & lDRow("NazwaJm"))
                                        End If
                                        lObjStawkaVat = New CStawkaVat
                                        ' The VAT rate is found by name; single quotes are doubled
                                        ' so that a name containing one stays inside the SQL
                                        ' string literal.
                                        lObjStawkaVat.FillByAny("Nazwa = '" & Replace(CStr(lDRow("NazwaStawkiVat")), "'", "''") & "';")
                                        If lObjStawkaVat.Id <= 0 Then
                                            Throw New Exception("Nie zdefiniowano stawki vat: " & lDRow("NazwaStawkiVat"))
                                        End If
                                        lObjTowar = New CTowar
                                        ' Goods are found by UniId. A missing product does not
                                        ' abort the build but is recorded in lRet and reported
                                        ' after the document opens.
                                        lObjTowar.FillByField("UniId", lDRow("UniIdTowaru"))
                                        If lObjTowar.Id > 0 Then
                                            lObjPozycjaDokumentuMagazynowego = New CPozycjaDokumentuMagazynowego(lObjDokumentMagazynowy)
                                            lObjPozycjaDokumentuMagazynowego.Towar = lObjTowar
                                            lObjPozycjaDokumentuMagazynowego.DataDostawy = CDate(lDRow("DataDostawy"))
                                            lObjPozycjaDokumentuMagazynowego.Ilosc = CDec(lDRow("Ilosc"))
                                            lObjPozycjaDokumentuMagazynowego.Jm = lObjJm
                                            lObjPozycjaDokumentuMagazynowego.StawkaVat = lObjStawkaVat
                                            ' The value type is set to Reczna before prices are
                                            ' assigned, so the value branch that follows applies
                                            ' to each line.
                                            lObjPozycjaDokumentuMagazynowego.TypWartosc = CPozycjaDokumentuMagazynowego.eTypWartosc.Reczna
                                            ' The line's VatOd decides whether the carried price
                                            ' goes to CenaNetto or CenaBrutto. The Cena column
                                            ' itself was chosen earlier by the warehouse setting,
                                            ' separately from this.
                                            Select Case lObjPozycjaDokumentuMagazynowego.VatOd
                                                Case CApp.eVatOd.Netto
                                                    lObjPozycjaDokumentuMagazynowego.CenaNetto = CDec(lDRow("Cena"))
                                                Case CApp.eVatOd.Brutto
                                                    lObjPozycjaDokumentuMagazynowego.CenaBrutto = CDec(lDRow("Cena"))
                                            End Select
                                            ' With TypWartosc set to Reczna just above, the
                                            ' previous year's summed WrNetto or WrBrutto is copied
                                            ' in, again chosen by VatOd.
                                            If lObjPozycjaDokumentuMagazynowego.TypWartosc = CPozycjaDokumentuMagazynowego.eTypWartosc.Reczna Then
                                                Select Case lObjPozycjaDokumentuMagazynowego.VatOd
                                                    Case CApp.eVatOd.Netto
                                                        lObjPozycjaDokumentuMagazynowego.WrNetto = CDec(lDRow("WrNetto"))
                                                    Case CApp.eVatOd.Brutto
                                                        lObjPozycjaDokumentuMagazynowego.WrBrutto = CDec(lDRow("WrBrutto"))
                                                End Select
                                            End If
                                            lObjDokumentMagazynowy.Pozycje.Add(lObjPozycjaDokumentuMagazynowego)
                                        Else
                                            ' Each missing product becomes an error entry that
                                            ' names the goods from the source row.
                                            lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak towaru: " & lDRow("NazwaTowaru")), Nothing, Nothing, Nothing)
                                        End If
                                    Next

                                    ' The document is opened without being saved; saving is left
                                    ' to the user in the document form.
                                    FrmDbItem = PVGetFormDbItem()
                                    If Not IsNothing(lObjDokumentMagazynowy) Then
                                        FrmDbItem.Item = lObjDokumentMagazynowy
                                        FrmDbItem.Show()
                                        FrmDbItem.PVSetFocus("DEFAULT")
                                    End If
                                    ' Missing goods are listed in a separate info window, opened
                                    ' after the document form.
                                    If lRet.InfoItems.Count > 0 Then
                                        Dim lFrmInfoListObj As frmInfoList = New frmInfoList
                                        lFrmInfoListObj.Item = lRet.InfoItems
                                        lFrmInfoListObj.Show()
                                    End If
                                Else
                                    ' Reached when the read failed or found no positive stock;
                                    ' CRet shows its own message.
                                    lRetCore.MessageBox("BO towarów i materiałów", MsgBoxStyle.Information)
                                End If
                            Catch ex As Exception
                                ' Any thrown error ends here, including a missing warehouse, kind,
                                ' unit or VAT rate, or a failed conversion of a source value, and
                                ' no document form is opened.
                                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "BO towarów i materiałów")
                            End Try
                        End If
                    ' The report class depends on the kind's Typ and DokumentMM: Przychod uses
                    ' CReportDokMagPrzychMM for MM and CReportDokMagPrzych otherwise, Rozchod uses
                    ' the Rozch pair the same way, and None uses CReportDokMagNone.
                    Case "PRINTDOKUMENT"
                        lObjDokMag = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                        If Not IsNothing(lObjDokMag) Then
                            Select Case lObjDokMag.RodzajDokumentu.Typ
                                Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                                    Select Case lObjDokMag.RodzajDokumentu.DokumentMM
                                        Case CApp.YesNo.Yes
                                            lObjReport = New CReportDokMagPrzychMM(lObjDokMag)
                                        Case CApp.YesNo.No
                                            lObjReport = New CReportDokMagPrzych(lObjDokMag)
                                    End Select
                                Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                                    Select Case lObjDokMag.RodzajDokumentu.DokumentMM
                                        Case CApp.YesNo.Yes
                                            lObjReport = New CReportDokMagRozchMM(lObjDokMag)
                                        Case CApp.YesNo.No
                                            lObjReport = New CReportDokMagRozch(lObjDokMag)
                                    End Select
                                Case CRodzajDokumentuMagazynowego.eTyp.None
                                    lObjReport = New CReportDokMagNone(lObjDokMag)
                            End Select
                            ' The report window is shown first, and the chosen report is handed to
                            ' it afterwards.
                            Dim lFrmReport As frmBaseReport = New frmBaseReport
                            lFrmReport.Show()
                            lFrmReport.SetReport(lObjReport)
                        End If
                    Case "PRINTDOKUMENTY"
                        ' The list report is built from the current filter, and its
                        ' SelectionFormula is cleared before it is shown.
                        lObjReport = New CReportDokMagLista(Filtr, Nothing)
                        lObjReport.SelectionFormula = ""
                        Dim lFrmReport As frmBaseReport = New frmBaseReport
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)
                    Case "PRINTDOKUMENTYRODZDOK"
                        ' The per-kind summary also takes the current filter, with the selection
                        ' formula cleared.
                        lObjReport = New CReportDokMagRodzDok(Filtr)
                        lObjReport.SelectionFormula = ""
                        Dim lFrmReport As frmBaseReport = New frmBaseReport
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)
                    Case "PRINTSTANY" 'drukowanie stanów magazynowych
                        lObjFiltr = Filtr
                        ' The warehouse is seeded from the filter only on first use. RodzajStanow
                        ' is reset to Wszystkie every time, while the other settings persist in
                        ' the field.
                        If IsNothing(lObjPrintMagStany.Magazyn) And lObjFiltr.Magazyn.Is Then lObjPrintMagStany.Magazyn = New CMagazyn(lObjFiltr.Magazyn.Item.Id)
                        lObjPrintMagStany.RodzajStanow = CPrintMagStany.eRodzajStanow.Wszystkie

                        ' A new dialog is created each time; assigning it to the WithEvents field
                        ' connects fPrintMagStany_PVFormEvent.
                        fPrintMagStany = New frmPrintMagStany
                        fPrintMagStany.Item = lObjPrintMagStany
                        fPrintMagStany.Show()
                        fPrintMagStany.PVSetFocus("")
                    Case "PRINTRUCHTOW" 'ruch towaru
                        lObjFiltr = Filtr
                        ' As with stock, the warehouse is seeded only while still Nothing, but no
                        ' other setting is reset here.
                        If IsNothing(lObjPrintMagRuchTow.Magazyn) And lObjFiltr.Magazyn.Is Then lObjPrintMagRuchTow.Magazyn = New CMagazyn(lObjFiltr.Magazyn.Item.Id)
                        fPrintMagRuchTow = New frmPrintMagRuchTow
                        fPrintMagRuchTow.Item = lObjPrintMagRuchTow
                        fPrintMagRuchTow.Show()
                        fPrintMagRuchTow.PVSetFocus("")
                    Case "PRINTTOWARYLISTA" 'towary
                        ' The goods list report is built without a filter object, so it does not
                        ' depend on the grid's filter.
                        lObjReport = New CReportTowaryLista(Nothing)
                        lObjReport.SelectionFormula = ""
                        Dim lFrmReport As frmBaseReport = New frmBaseReport
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)
                    Case Else
                        ' Any other tag, including the standard toolbar actions, goes to the base
                        ' form.
                        MyBase.PVButtonClick(lStrButtonTag)
                End Select
        End Select

    End Sub

#Region "Wydruki"


    ''' <summary>
    ''' OK closes the dialog, then opens a stock report built from the parameters returned in
    ''' e.Item. CLOSE drops the reference, so the next PRINTSTANY creates a new dialog.
    ''' </summary>
    Private Sub fPrintMagStany_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPrintMagStany.PVFormEvent
        Dim lObjPrintItem As CPrintMagStany = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK 'wydruk
                Me.fPrintMagStany.Close()
                lObjPrintItem = e.Item
                Dim lObjReport As CBaseReport = New CReportMagStany(lObjPrintItem)
                Dim lFrmReport As frmBaseReport = New frmBaseReport
                lFrmReport.Show()
                lFrmReport.SetReport(lObjReport)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPrintMagStany = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Same flow for goods movement: OK closes the dialog and opens CReportMagRuchTow from e.Item,
    ''' and CLOSE clears the field.
    ''' </summary>
    Private Sub fPrintMagRuchTow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPrintMagRuchTow.PVFormEvent

        Dim lObjPrintItem As CPrintMagRuchTow = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK 'wydruk
                Me.fPrintMagRuchTow.Close()
                lObjPrintItem = e.Item
                Dim lObjReport As CBaseReport = New CReportMagRuchTow(lObjPrintItem)
                Dim lFrmReport As frmBaseReport = New frmBaseReport
                lFrmReport.Show()
                lFrmReport.SetReport(lObjReport)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPrintMagRuchTow = Nothing
        End Select

    End Sub

#End Region

End Class
