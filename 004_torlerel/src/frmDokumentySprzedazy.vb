''' <summary>
''' Presents sales documents in a read-only grid and drives the actions on them: opening, printing,
''' booking and sending to KSeF. The inherited grid form reads its query, columns, menus, permission
''' role and item loading from the overrides here. PVButtonClick is the hub for menu actions, and
''' the filter (Filtr) decides which delete, booking and print entries are enabled. Correction
''' documents open in a form held in a WithEvents field, and its add, update and OK events refill
''' the grid and raise the base grid events that move focus to the changed row. Booking works one
''' database transaction per document, while a KSeF send runs as a chain of checks that stops at the
''' first failure.
''' </summary>
Public NotInheritable Class frmDokumentySprzedazy
    Inherits frmBaseDataGrid


    Public Sub New()
        MyBase.new()

        'Wywołanie wymagane przez Projektanta formularzy systemu Windows
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The role is built on the application database connection with the sales-documents role
    ''' value, so all permission checks on this form come from that role.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentySprzedazy)
    End Function

    ''' <summary>
    ''' A new CSqlCommand is built on each read, with the column list, FROM clause and ORDER BY kept
    ''' in separate parts; no WHERE items are added here.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim LObjSqlCommand As New CSqlCommand
            ' Status is computed from Ksiegi: 1 becomes 'K' and any other value becomes 'B'. The
            ' aliases here (Status, SymbolRodzajuDokumentu, NazwaKontrahenta) and Id must match
            ' the column names in PVFillDataGridColumns and the "Id" lookups in FindRowInDataView.
            LObjSqlCommand.Command = _
            "SELECT CASE tbDokumentySprzedazy.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, tbDokumentySprzedazy.Id, tbDokumentySprzedazy.KsefServiceName , " & _
            "tbDokumentySprzedazy.OwnerId, tbDokumentySprzedazy.IdOkresu, tbDokumentySprzedazy.RokMiesiac, " & _
            "tbDokumentySprzedazy.DataDokumentu, tbDokumentySprzedazy.NrDokumentu, tbDokumentySprzedazy.Tresc, " & _
            "tbDokumentySprzedazy.Ksiegi, tbDokumentySprzedazy.IdRodzajuDokumentu, tbDokumentySprzedazy.IdKontrahenta, " & _
            "tbDokumentySprzedazy.WrNetto, tbDokumentySprzedazy.WrVat, tbDokumentySprzedazy.WrBrutto, tbRodzajeDokumentowSprzedazy.Symbol AS SymbolRodzajuDokumentu, " & _
            "tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta"

            ' The INNER JOIN to document kinds drops documents whose kind id has no matching kind
            ' row. The LEFT JOIN to dictionary items keeps documents without a contractor, and for
            ' those NazwaKontrahenta is NULL.
            LObjSqlCommand.From = _
            "FROM  tbDokumentySprzedazy INNER JOIN " & _
            "tbRodzajeDokumentowSprzedazy ON tbDokumentySprzedazy.IdRodzajuDokumentu = tbRodzajeDokumentowSprzedazy.Id LEFT JOIN " & _
            "tbPozycjeSlownikow ON tbDokumentySprzedazy.IdKontrahenta = tbPozycjeSlownikow.Id "

            ' Rows are grouped by year-month period, then by each kind's Sort value and kind id,
            ' and then ordered by NrKolejny within a kind.
            LObjSqlCommand.OrderBy = _
            "ORDER BY tbDokumentySprzedazy.RokMiesiac, tbRodzajeDokumentowSprzedazy.Sort, tbDokumentySprzedazy.IdRodzajuDokumentu, NrKolejny"

            Return LObjSqlCommand
        End Get
    End Property

    ''' <summary>
    ''' Each column's first argument must be a field or alias returned by PVSqlCommand. Dates use
    ''' the yyyy-MM-dd pattern and the three amounts use a two-decimal numeric pattern.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        lObjColumns.Add(New CFormDataGridColumn("Status", "", 20, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("KsefServiceName", "Ksef", 50, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dok.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("SymbolRodzajuDokumentu", "Symbol", 40, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKontrahenta", "Kontrahent", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Tresc", "Treść", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("WrNetto", "Wartość netto", 120, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrVat", "Wartość vat", 120, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrBrutto", "Wartość brutto", 120, HorizontalAlignment.Right, "### ### ##0.00", True))
        ' The grid selects whole rows and cannot be edited in place, so changes go through the
        ' item forms from PVGetFormDbItem.
        With DtGrid
            .FullRowSelect = True
            .IsEditable = False
        End With
    End Sub

    ''' <summary>
    ''' The base menus are built first, and then this form's entries are appended to the New, Print
    ''' and Ext drop-downs. Each print entry uses the same string as name and tag, and PVButtonClick
    ''' switches on that tag. Entries named "-" act as separators.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()

        ' The kinds collection is refilled before the loop, so the New menu lists the kinds in the
        ' database at the time the menus are built.
        ObjApp.RodzajeDokumentowSprzedazy.FillCollection(True)
        For Each LObjRodzaj As CRodzajDokumentuSprzedazy In ObjApp.RodzajeDokumentowSprzedazy
            ' The tag is "NEW" followed by the kind id. A kind with Id 12 gets tag "NEW12", and
            ' PVButtonClick splits it back into "NEW" and "12".
            PVAddToolStripDropDownItem(Me.BaseToolStripNew, LObjRodzaj.Symbol & " " & LObjRodzaj.Nazwa, "NEW" & LObjRodzaj.Id, "", Nothing)
        Next

        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zaznaczony dokument", "PRINTDOKUMENT", "PRINTDOKUMENT", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Duplikat", "PRINTDOKUMENTDUPLIKAT", "PRINTDOKUMENTDUPLIKAT", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Dokumenty", "PRINTDOKUMENTYALL", "PRINTDOKUMENTYALL", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Lista dokumentów", "PRINTDOKUMENTY", "PRINTDOKUMENTY", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zestawienie dla rodzajów dokumentów", "PRINTDOKUMENTYRODZDOK", "PRINTDOKUMENTYRODZDOK", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Towary / usługi - lista", "PRINTTOWARYLISTA", "PRINTTOWARYLISTA", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zestawienie sprzedaży (towary / usługi)", "PRINTZESTSPRZTOW", "PRINTZESTSPRZTOW", Nothing)
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zestawienie vat", "PRINTZESTVAT", "PRINTZESTVAT", Nothing)

        ' The booking entry is always added. Whether it is enabled is decided each time the
        ' context menu opens.
        PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Księguj zaznaczone dokumenty!", "KSIEGUJ", "KSIEGUJ", CApp.GetResIcon("Ksieguj16"))

        ' The KSeF send entry exists only when KSeF sending is switched on in the configuration.
        If ObjApp.Config.KsefSend = CApp.YesNo.Yes Then
            PVAddToolStripDropDownItem(Me.BaseToolStripExt, "-", "", "", Nothing)
            PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Wystaw w Ksef!", "KSEFUJ", "KSEFUJ", CApp.GetResIcon("Ksieguj16"))
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the context menu opens, after the base handler. Deleting and booking are
    ''' enabled only when the filter is limited to the Bufor status and a row is current. Printing
    ''' all documents also needs a document kind set in the filter. The duplicate entry is shown or
    ''' hidden rather than enabled or disabled.
    ''' </summary>
    Protected Overloads Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As System.Windows.Forms.ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        Dim LObjFiltr As CFiltrDokumentySprzedazy = Me.Filtr

        PVSetEnabledToolStripItem(eToolStripItemType.Delete, LObjFiltr.StatusDokumentu.Is And LObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENT", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENTYALL", LObjFiltr.RodzajDokumentu.Is And DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENTY", (DtGrid.CurrentRowIndex >= 0))
        PVSetVisibleToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENTDUPLIKAT", (DtGrid.CurrentRowIndex >= 0))

        PVSetEnabledToolStripItem(Me.BaseToolStripExt, "KSIEGUJ", LObjFiltr.StatusDokumentu.Is And LObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0)
        ' KSeF sending is enabled only when there is a current row, its document loads, KSeF
        ' sending is on and the document's kind is marked for KSeF. The check looks only at the
        ' current row, although the send itself takes every selected row.
        If DtGrid.CurrentRowIndex >= 0 Then
            Dim LObjDok As CDokumentSprzedazy = GetDbItemAtRow(DtGrid.CurrentRowIndex)
            If Not IsNothing(LObjDok) Then
                PVSetEnabledToolStripItem(Me.BaseToolStripExt, "KSEFUJ", ObjApp.Config.KsefSend = CApp.YesNo.Yes AndAlso LObjDok.RodzajDokumentu.Ksef = CApp.YesNo.Yes)
            Else
                PVSetEnabledToolStripItem(Me.BaseToolStripExt, "KSEFUJ", False)
            End If
        Else
            PVSetEnabledToolStripItem(Me.BaseToolStripExt, "KSEFUJ", False)
        End If

    End Sub


    ''' <summary>
    ''' The filter is read before the base method runs. Because the assignments below come after
    ''' MyBase.PVKlawisze, they override any state the base set for editability and for the delete
    ''' button and menu item.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim LObjFiltr As CFiltrDokumentySprzedazy = Filtr

        MyBase.PVKlawisze()
        If Not IsNothing(LObjFiltr) Then
            IsEditable = True
        Else
            IsEditable = False
            DtGrid.IsEditable = False
        End If

        ' The delete rule matches the one in PVOnBaseMnuStripOpening: status filter set to Bufor
        ' and a current row. With no filter, both delete controls are disabled.
        If Not IsNothing(LObjFiltr) Then
            BaseToolStripBtDelete.Enabled = LObjFiltr.StatusDokumentu.Is And _
                                                    LObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And _
                                                    DtGrid.CurrentRowIndex >= 0
            BaseToolStripMnuItemDelete.Enabled = LObjFiltr.StatusDokumentu.Is And _
                                                    LObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And _
                                                    DtGrid.CurrentRowIndex >= 0

        Else
            BaseToolStripBtDelete.Enabled = False
            BaseToolStripMnuItemDelete.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Handles the base grid form's own events. Only a finished fill and an added or updated item
    ''' cause any action here; the filter-change and current-row-change cases do nothing.
    ''' </summary>
    Private Sub frmDokumentyMagazynowe_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim LDbItem As CDokumentSprzedazy

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' The title shows the number of rows in the data view. With 25 rows it reads
                ' "Dokumenty sprzedaży (25)".
                Me.Text = "Dokumenty sprzedaży" & (" (" & BaseDataView.Count & ")")

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                Dim lObjFiltr As CFiltrDokumentySprzedazy = e.Item

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                LDbItem = e.Item
                ' The row is found by the "Id" column from the query. This works only if the grid
                ' was refilled before the event was raised, as the correction-form handler does.
                SetFocusRow(FindRowInDataView("Id", LDbItem.Id))

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange

        End Select
    End Sub


    ''' <summary>
    ''' Picks the edit form from the current row. The correction form is returned only when the
    ''' row's document has a positive Id and its kind is FakturaVatKorekta. A FakturaVat kind (whose
    ''' case is empty), no current row, or a non-positive Id all fall through to
    ''' frmDokumentSprzedazy.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        If DtGrid.CurrentRowIndex >= 0 Then
            Dim lDbItem As CDokumentSprzedazy = GetDbItemAtRow(DtGrid.CurrentRowIndex)
            If lDbItem.Id > 0 Then
                Select Case lDbItem.RodzajDokumentu.Typ
                    Case CRodzajDokumentuSprzedazy.eTyp.FakturaVat

                    Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                        Return New frmDokumentSprzedazyKorekta

                End Select
            End If
        End If

        Return New frmDokumentSprzedazy
    End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrDokumentySprzedazy
    End Function

    ''' <summary>
    ''' Builds a document on the application database and loads it by the Id carried in the row tag.
    ''' </summary>
    Protected Overloads Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim LDbItem As New CDokumentSprzedazy(ObjApp.Db)

        LDbItem.Fill(lObjTag.Id)
        Return LDbItem
    End Function

    ''' <summary>
    ''' Loads a document for every selected grid row into a new list, using the database passed in.
    ''' It stops at the first row with no positive Id, or whose document fails to load, and returns
    ''' a failure naming that row or Id; the list then keeps the documents loaded before it. With no
    ''' selected rows, the list is empty and the default CRet is returned.
    ''' </summary>
    Private Function GetSelectedItems(lDb As CDb, ByRef lDokumenty As List(Of CDokumentSprzedazy)) As CRet
        lDokumenty = New List(Of CDokumentSprzedazy)
        Dim rows As ArrayList = DtGrid.PVGetSelectedRows
        Dim dok As CDokumentSprzedazy
        Dim id As Integer = 0
        For Each indx As Integer In rows
            id = Me.GetIdAtRow(indx)
            If id <= 0 Then
                Return New CRet(False, "Brak Id w wierszu " & indx)
            End If
            dok = New CDokumentSprzedazy(lDb)

            Dim lRet = dok.Fill(id)
            If Not lRet.BResult Then
                Return New CRet(False, "Nie można otworzyć dokumentu. Id = " & id)
            End If
            lDokumenty.Add(dok)
        Next
        Return New CRet()
    End Function


    ''' <summary>
    ''' Dispatches on the menu tag. Tags starting with "NEW" create a document of the kind whose id
    ''' follows. Other tags are matched in full, and unmatched tags go to the base form.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim rows As ArrayList

        Dim indx As Integer
        Dim LNewDokument As CDokumentSprzedazy = Nothing
        Dim LObjRodzaj As CRodzajDokumentuSprzedazy = Nothing
        Dim lRet As CRet
        Dim lMsg As String = ""

        Dim BaseReport As CBaseReport = Nothing
        Dim LObjFiltr As CFiltrDokumentySprzedazy = Nothing

        ' A tag such as "NEW12" gives "NEW" here. A "NEW" tag whose remainder is not numeric does
        ' nothing.
        Select Case Strings.Left(lStrButtonTag, 3)
            Case "NEW"
                If IsNumeric(Mid(lStrButtonTag, 4)) Then
                    ' A warehouse must be chosen in the filter before any new document is created,
                    ' corrections included.
                    LObjFiltr = Filtr
                    If Not LObjFiltr.Magazyn.Is Then
                        MsgBox("Brak wybranego magazynu!")
                        Exit Sub
                    End If
                    ' The kind is built from the id text after "NEW", and nothing more happens
                    ' unless it has a positive Id.
                    LObjRodzaj = New CRodzajDokumentuSprzedazy(Mid(lStrButtonTag, 4))
                    If LObjRodzaj.Id > 0 Then
                        If PVGetUserSecurityRole.AllowAdd = CApp.YesNo.Yes Then
                            ' A correction first needs a source document, chosen from a list
                            ' dialog. Every other kind goes straight to a new document tied to a
                            ' warehouse document.
                            If LObjRodzaj.Typ = CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta Then
                                'Tworzenie korekty. Na początek dokuemnt źródłowy
                                Dim sqlcmd As New CSqlCommand
                                sqlcmd.Command = "SELECT DS.Id, DS.DataDokumentu, DS.DataZdarzenia, DS.NrDokumentu, PS.Nazwa AS NazwaKontrahenta, PS.Ulica AS UlicaKontrahenta, PS.Poczta AS PocztaKontrahenta"
                                sqlcmd.From = "FROM tbDokumentySprzedazy DS INNER JOIN tbRodzajeDokumentowSprzedazy RDS ON DS.IdRodzajuDokumentu = RDS.Id INNER JOIN tbPozycjeSlownikow PS ON PS.Id = DS.IdKontrahenta"
                                ' The choice is limited to invoices and invoice corrections. The
                                ' enum values are written into the SQL as numbers.
                                sqlcmd.WhereItems.Add("(RDS.IdTypu = " & CRodzajDokumentuSprzedazy.eTyp.FakturaVat & " OR " &
                                                      "RDS.IdTypu = " & CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta & ")")

                                ' The source must have the same VatOd setting as the correction
                                ' kind being created.
                                sqlcmd.WhereItems.Add("RDS.VatOd = " & CInt(LObjRodzaj.VatOd))

                                sqlcmd.OrderBy = "ORDER BY DS.DataDokumentu, DS.Id"

                                ' The list gets the register symbol, the active period's year and
                                ' the years of the first and last register periods, together with
                                ' the query built above.
                                Dim uniList As New CUniList(ObjApp.Ewidencja.Symbol, ObjApp.Ewidencja.AktOkres.Rok, CType(ObjApp.Ewidencja.Okresy.FirstItem, COkresEwidencji).Rok, CType(ObjApp.Ewidencja.Okresy.LastItem, COkresEwidencji).Rok, sqlcmd)
                                uniList.AddColumn("Data dok.", "DataDokumentu", 80, HorizontalAlignment.Center, "yyyy-MM-dd")
                                uniList.AddColumn("Data zd.", "DataZdarzenia", 80, HorizontalAlignment.Center, "yyyy-MM-dd")
                                uniList.AddColumn("Nr dokumentu", "NrDokumentu", 120, HorizontalAlignment.Left, "")
                                uniList.AddColumn("Kontrahent", "NazwaKontrahenta", 200, HorizontalAlignment.Left, "")

                                Dim frm As New frmUniList
                                frm.PVSetItem(uniList)
                                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                    Dim row = CType(frm.Item, CUniList).RetDataRow
                                    ' The source is loaded only when the dialog returns OK and the
                                    ' returned row has both an Id and a document date. Otherwise
                                    ' the dialog closes without a message.
                                    If Not IsNothing(row) AndAlso (Not IsDBNull(row("Id")) And Not IsDBNull(row("DataDokumentu"))) Then
                                        Dim chg As New CGlobalChanges
                                        Dim srcDok As New CDokumentSprzedazy
                                        ' The source is fetched from the register period matching
                                        ' the year of its document date, so a document dated in an
                                        ' earlier year is read from that year's period.
                                        Dim lRetSrc = chg.GetAnyObject(row("Id"), ObjApp.Ewidencja, ObjApp.Ewidencja.Okresy.ItemByRok(Year(row("DataDokumentu"))), srcDok)

                                        lRet = lRetSrc
                                        If lRet.BResult Then
                                            ' The loaded source is checked again for an invoice or
                                            ' correction type with the same VatOd. A mismatch only
                                            ' shows a message.
                                            If (srcDok.RodzajDokumentu.Typ = CRodzajDokumentuSprzedazy.eTyp.FakturaVat Or
                                                srcDok.RodzajDokumentu.Typ = CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta) And
                                            srcDok.RodzajDokumentu.VatOd = LObjRodzaj.VatOd Then
                                                Dim LObjOkres As New COkres(ObjApp.Db)

                                                ' The correction uses the user's configured period
                                                ' and the system date from the user configuration
                                                ' for both of its date arguments.
                                                LObjOkres.Fill(ObjApp.CurrentUser.Config.Okres.Id)
                                                LNewDokument = New CDokumentSprzedazy(ObjApp.Db, LObjOkres, ObjApp.CurrentUser.Config.DataSystemowa, ObjApp.CurrentUser.Config.DataSystemowa)
                                                LNewDokument.RodzajDokumentu = LObjRodzaj
                                                lRet = LNewDokument.CreateKorektaFromSrcDokument(srcDok)
                                                If lRet.BResult Then
                                                    ' The form goes into the WithEvents field, so its
                                                    ' add, update and OK events refill this grid.
                                                    fDokumentSprzedazyKorekta = New frmDokumentSprzedazyKorekta
                                                    fDokumentSprzedazyKorekta.Item = LNewDokument
                                                    fDokumentSprzedazyKorekta.Show()
                                                    fDokumentSprzedazyKorekta.PVSetFocus("")
                                                Else
                                                    ' Only the first message in the CRet result is
                                                    ' shown.
                                                    MsgBox("Wystąpił problem podczas tworzenia dokumentu korekty. " & lRet(0))
                                                End If
                                            Else
                                                MsgBox("Fakturę korygującą można wystawić tylko do faktury vat tego samego typu.")
                                            End If
                                        Else
                                            MsgBox("Nie mozna pobrać dokumentu źródłowego!")
                                        End If
                                    End If


                                End If
                                ' The list dialog is closed and disposed whatever result it
                                ' returned.
                                frm.Close()
                                frm.Dispose()
                            Else
                                Dim LOkres As New COkres(ObjApp.Db)

                                LOkres.Fill(ObjApp.CurrentUser.Config.Okres.Id)
                                ' Joins the four-digit year and two-digit month into one yyyyMM
                                ' number to compare with the period's RokMiesiac. A mismatch only
                                ' warns, and creation continues.
                                If LOkres.RokMiesiac <> CInt(Format(Now.Year, "0000") & Format(Now.Month, "00")) Then
                                    MsgBox("Uwaga. Okres księgowy nie jest zgodny z bieżącą datą!")
                                End If

                                ' The dates passed are now and now plus the kind's payment days;
                                ' with 14 days the second date is two weeks ahead.
                                LNewDokument = New CDokumentSprzedazy(ObjApp.Db, LOkres, Now, Now.AddDays(LObjRodzaj.DniTerminuPlatnosci))
                                LNewDokument.RodzajDokumentu = LObjRodzaj
                                LNewDokument.Magazyn = New CMagazyn(LObjFiltr.Magazyn.Item.Id)
                                ' The warehouse document must be created before the form opens. On
                                ' failure, the CRet messages are shown and no form opens.
                                lRet = LNewDokument.CreateDokumentMagazynowy
                                If lRet.BResult Then
                                    FrmDbItem = New frmDokumentSprzedazy
                                    If Not IsNothing(LNewDokument) Then
                                        FrmDbItem.Item = LNewDokument
                                        FrmDbItem.Show()
                                        FrmDbItem.PVSetFocus("DEFAULT")
                                    End If
                                Else
                                    lRet.MessageBox("Tworzenie dokumentu wydania do dokumentu sprzedaży", MsgBoxStyle.Exclamation)
                                End If
                            End If
                        Else
                            MsgBox("Brak wystarczających uprawnień.")
                        End If
                    End If
                End If

            Case Else
                Select Case lStrButtonTag
                    ' The KSeF send goes through these steps in order, and any failure exits:
                    ' configuration check, loading the selected documents, the hourly limit, the
                    ' selection count, the date checks, building and validating the FA3 files, the
                    ' preview dialog, the final confirmation, creating the KSeF task and starting
                    ' the write.
                    Case "KSEFUJ"
                        Dim lRetKs = CKsefTools.IsValidKsefConfig(ObjApp, CKsefTools.EValidateConfigContext.KsefWrite)
                        If Not lRetKs.BResult Then
                            lRetKs.MessageBox("Sprawdzenie konfiguracji", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        Dim dokSprz As New List(Of CDokumentSprzedazy)
                        lRetKs = GetSelectedItems(ObjApp.Db, dokSprz)
                        If Not lRetKs.BResult Then
                            lRetKs.MessageBox("Pobieranie dokumentów", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        Dim limit As Integer = 0
                        ' Asks how many more documents may be sent under a limit of 180. The limit
                        ' blocks the send only when this call succeeds. With a limit of 5 and 8
                        ' documents selected, the message reports 5 and the send stops.
                        lRetKs = CKsefTools.MaxIloscDokumentowDoKsef(ObjApp.Db, limit, 180)
                        If lRetKs.BResult AndAlso limit < dokSprz.Count Then
                            MsgBox("Z uwagi na limity przesyłania dokumentów do Ksef (180 na godz.) w tej chwili możesz przesłać " & limit & " dokumentów.", MsgBoxStyle.Information, "Przesyłanie do Ksef")
                            Exit Sub
                        End If
                        ' The count is checked after the limit. With 25 selected and room for 180,
                        ' the limit check passes, but this check stops the send because more than
                        ' 20 are selected.
                        Select Case dokSprz.Count
                            Case 0
                                MsgBox("Nie zaznaczono dokumentu", MsgBoxStyle.Information, "Przesyłanie do Ksef")
                                Exit Sub

                            Case Is > 20
                                MsgBox("Zaznaczono więcej niż 20 dokumentów.", MsgBoxStyle.Information, "Przesyłanie do Ksef")
                                Exit Sub

                        End Select
                        ' Any document dated before today sets the flag for a confirmation later.
                        ' The first one dated after today ends the send at once.
                        Dim czyZPrzeszlosci As Boolean = False
                        For Each dok As CDokumentSprzedazy In dokSprz
                            If dok.DataDokumentu.Date < Now.Date Then
                                czyZPrzeszlosci = True
                            End If
                            If dok.DataDokumentu.Date > Now.Date Then
                                MsgBox("Wśród zaznaczonych dokumentów znajduje się dokument z przyszłą datą wystawienia! ", MsgBoxStyle.Exclamation, "Ksef")
                                Exit Sub
                            End If
                        Next
                        If czyZPrzeszlosci Then
                            ' The send goes on only when this dialog returns Yes; any other answer
                            ' exits.
                            If Not (MsgBox("Wśród zaznaczonych dokumentów znajduje się dokument z wcześniejszą datą niż dzisiejsza! Taki dokument, mimo innej daty wystawienia, będzie uważany za wystawiony dzisiaj. Czy na pewno chcesz przesłać zaznaczone dokumenty?", MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3, "Ksef") = MsgBoxResult.Yes) Then
                                Exit Sub
                            End If
                        End If
                        ' The wait cursor is shown only while the FA3 files are generated and
                        ' validated.
                        Cursor.Current = Cursors.WaitCursor
                        lRetKs = CKsefFa3Tools.CreateFa3XmlHtmlAndValidateAndSave(ObjApp, dokSprz)
                        Cursor.Current = Cursors.Default


                        If Not lRetKs.BResult Then
                            lRetKs.MessageBox("Tworzenie i sprawdzanie struktury FA3", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        Dim frm As New FrmFa3PreviewKsefuj
                        frm.PVSetItem(dokSprz)
                        ' The dialog result is stored before the preview form is disposed, and
                        ' only OK leads on to the send.
                        Dim dres = frm.ShowDialog(Me)
                        frm.Dispose()
                        If dres = Windows.Forms.DialogResult.OK Then
                            ' Answering No ends the send here, before any KSeF task is created.
                            If (MsgBox("Po przesłaniu dokumentów do Ksef nie będzie możliwości ich zmiany! Wystawić w Ksef " & dokSprz.Count & " dokumentów? ", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Ksef") = MsgBoxResult.No) Then
                                Exit Sub
                            End If

                            Dim zksef As CZadanieKsef = Nothing
                            ' The new task is returned through zksef and then handed to the write
                            ' process. A failure to start only shows a message, and the grid is
                            ' still refilled.
                            lRetKs = CZadanieKsef.CreateZadanieWriteDokSprz(ObjApp, dokSprz, zksef)
                            If Not lRetKs.BResult Then
                                lRetKs.MessageBox("Tworzenie zadania Ksef", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                            lRetKs = CKsefTools.StartKsefProcesWrite(zksef, Me)
                            If Not lRetKs.BResult Then
                                lRetKs.MessageBox("Komunikacja z Ksef", MsgBoxStyle.Information)
                            End If
                            FillDataGrid()
                            ' After refilling, focus goes to the first document of the sent list.
                            Me.SetFocusRow(Me.FindRowInDataView("Id", dokSprz(0).Id))
                        End If


                    ' Books each selected row in turn and shows progress. Rows whose document is
                    ' already booked (Ksiegi not No) are skipped. Each document is booked in its
                    ' own transaction. The first failure rolls back only that document, shows its
                    ' number and the first message, and stops the loop. Documents booked before it
                    ' stay committed.
                    Case "KSIEGUJ"
                        Cursor.Current = Cursors.WaitCursor
                        rows = DtGrid.PVGetSelectedRows
                        Dim frm As New frmProgress
                        frm.ItemProgress = New CProgress(0, "Księgowanie ...", "Postęp")
                        frm.AllowCancel = False
                        frm.Show()
                        Dim iAkt As Integer = 0
                        For Each indx In rows

                            iAkt += 1
                            ' The percentage is the rounded share of rows done. With 3 rows it
                            ' goes 33, 67 and then 100.
                            frm.ItemProgress = New CProgress(CInt(iAkt / rows.Count * 100), "Księgowanie ... (" & iAkt & " z " & rows.Count & ")", "Postęp")

                            LNewDokument = Nothing
                            LNewDokument = Me.GetDbItemAtRow(indx)
                            If Not IsNothing(LNewDokument) Then
                                If LNewDokument.Ksiegi = CApp.YesNo.No Then
                                    LNewDokument.BeginTrans()
                                    lRet = New CRet
                                    lRet = LNewDokument.Zaksieguj()
                                    If lRet.BResult Then
                                        LNewDokument.CommitTrans()
                                    Else
                                        LNewDokument.RollbackTrans()
                                        lMsg = "Wystąpił problem podczas księgowania dokumentu: " & LNewDokument.NrDokumentu & vbCrLf
                                        lMsg &= "Opis problemu: " & lRet(0)
                                        MsgBox(lMsg, MsgBoxStyle.Critical, "Księgowanie dokumentów sprzedazy")
                                        Exit For
                                    End If
                                End If
                            End If

                            ' The cancel flag is read after each row, so a cancel takes effect
                            ' only once the current document is finished.
                            If frm.CancelPresed Then
                                Exit For
                            End If
                        Next
                        If Not IsNothing(frm) Then
                            frm.Close()
                        End If
                        frm = Nothing
                        ' The grid is refilled after the loop ends, whether it finished, stopped
                        ' on an error or was cancelled.
                        Me.FillDataGrid()
                        Cursor.Current = Cursors.Default

                    ' The report class depends on the kind type of the current row's document. The
                    ' duplicate flag is set for VAT invoices, simplified invoices, receipts and
                    ' bills. The correction report takes neither the filter nor a duplicate flag.
                    Case "PRINTDOKUMENT", "PRINTDOKUMENTDUPLIKAT"
                        LNewDokument = Me.GetDbItemAtRow(Me.DtGrid.CurrentRowIndex)
                        If Not IsNothing(LNewDokument) Then

                            Select Case LNewDokument.RodzajDokumentu.Typ
                                Case CRodzajDokumentuSprzedazy.eTyp.FakturaVat
                                    BaseReport = New CReportDokSprzDokFv(Me.Filtr, LNewDokument)
                                    If lStrButtonTag = "PRINTDOKUMENTDUPLIKAT" Then
                                        CType(BaseReport, CBaseReportDokSprzDok).Duplikat = True
                                    End If
                                Case CRodzajDokumentuSprzedazy.eTyp.FakturaUpr
                                    BaseReport = New CReportDokSprzDokFu(Me.Filtr, LNewDokument)
                                    If lStrButtonTag = "PRINTDOKUMENTDUPLIKAT" Then
                                        CType(BaseReport, CBaseReportDokSprzDok).Duplikat = True
                                    End If
                                Case CRodzajDokumentuSprzedazy.eTyp.Paragon
                                    BaseReport = New CReportDokSprzDokPar(Me.Filtr, LNewDokument)
                                    If lStrButtonTag = "PRINTDOKUMENTDUPLIKAT" Then
                                        CType(BaseReport, CBaseReportDokSprzDok).Duplikat = True
                                    End If
                                Case CRodzajDokumentuSprzedazy.eTyp.Rachunek
                                    BaseReport = New CReportDokSprzDokRach(Me.Filtr, LNewDokument)
                                    If lStrButtonTag = "PRINTDOKUMENTDUPLIKAT" Then
                                        CType(BaseReport, CBaseReportDokSprzDok).Duplikat = True
                                    End If

                                Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                                    BaseReport = New CReportDokSprzDokFvKor(LNewDokument)

                            End Select
                            Dim FrmDbReport As New frmBaseReport
                            ' The report form is shown first and then given the report. The same
                            ' pattern is used for every print action below.
                            FrmDbReport.Show()
                            FrmDbReport.SetReport(BaseReport)
                        End If

                    Case "PRINTDOKUMENTYALL"
                        ' With no document passed, the invoice report works from the current
                        ' filter, which is why this entry needs a kind set in the filter.
                        BaseReport = New CReportDokSprzDokFv(Me.Filtr, Nothing)
                        Dim FrmDbReport As New frmBaseReport
                        FrmDbReport.Show()
                        FrmDbReport.SetReport(BaseReport)

                    Case "PRINTDOKUMENTY"
                        ' The list reports below get the current filter and an empty selection
                        ' formula.
                        BaseReport = New CReportDokSprzLista(Me.Filtr)
                        BaseReport.SelectionFormula = ""
                        Dim FrmDbReport As New frmBaseReport
                        FrmDbReport.Show()
                        FrmDbReport.SetReport(BaseReport)

                    Case "PRINTDOKUMENTYRODZDOK"
                        BaseReport = New CReportDokSprzRodz(Me.Filtr)
                        BaseReport.SelectionFormula = ""
                        Dim FrmDbReport As New frmBaseReport
                        FrmDbReport.Show()
                        FrmDbReport.SetReport(BaseReport)

                    Case "PRINTZESTVAT"
                        BaseReport = New CReportDokSprzZestVat(Me.Filtr)
                        BaseReport.SelectionFormula = ""
                        Dim FrmDbReport As New frmBaseReport
                        FrmDbReport.Show()
                        FrmDbReport.SetReport(BaseReport)

                    Case "PRINTTOWARYLISTA"
                        ' The goods and services list is created without a filter.
                        BaseReport = New CReportTowaryLista(Nothing)
                        BaseReport.SelectionFormula = ""
                        Dim FrmDbReport As New frmBaseReport
                        FrmDbReport.Show()
                        FrmDbReport.SetReport(BaseReport)

                    Case "PRINTZESTSPRZTOW"
                        BaseReport = New CReportDokSprzZestTow(Me.Filtr)
                        BaseReport.SelectionFormula = ""
                        Dim FrmDbReport As New frmBaseReport
                        FrmDbReport.Show()
                        FrmDbReport.SetReport(BaseReport)
                    Case Else
                        MyBase.PVButtonClick(lStrButtonTag)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Holds the most recent correction form opened here. Assigning a new form to a WithEvents
    ''' field detaches the handlers from the previous form, so only the latest correction form
    ''' refreshes this grid.
    ''' </summary>
    Private WithEvents fDokumentSprzedazyKorekta As frmDokumentSprzedazyKorekta
    ''' <summary>
    ''' Each event refills the grid before raising the base grid event, so the handler there can
    ''' find the row by Id and focus it. OK is passed on as an add, just like an add event.
    ''' </summary>
    Private Sub fDokumentSprzedazyKorekta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fDokumentSprzedazyKorekta.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                Me.FillDataGrid()
                Me.PVRaiseBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, e.Item))

            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                Me.FillDataGrid()
                Me.PVRaiseBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate, e.Item))

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Me.FillDataGrid()
                Me.PVRaiseBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, e.Item))

        End Select
    End Sub
End Class
