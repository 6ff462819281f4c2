' Lists every item of every group and subgroup with its turnover for one month, running totals up
' to that month, and balances from dbo.fnSaldo. The month comes through the @RokMiesiac parameter,
' and frmFiltrObrotyCechZapisow is the filter form. OPEN drills into the shared
' fKartotekaCechZapisow form, handing it a CFiltrKartotekaCechy built from the current row, and
' PRINT builds a report from the current filter. The base form's AfterFillDataGrid event updates
' the title with the row count.
Imports System.Data.SqlClient
Public NotInheritable Class frmObrotyCechZapisow
    Inherits frmBaseDataGrid

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.ObrotyCechZapisow)

    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand()

            ' PelnySymbol joins the group, subgroup and item symbols with "-": "01", "02" and
            ' "003" give "01-02-003". ISNULL shows 0 for items with no turnover. fnSaldo is called
            ' with 0 for the SaldoWn columns and 1 for the SaldoMa columns.
            lObjSqlCommand.Command = "SELECT tbCechyZapisow.Id AS Id, tbGrupyCechZapisow.Symbol + '-' + tbPodgrupyCechZapisow.Symbol + '-' + " & _
                "tbCechyZapisow.Symbol AS PelnySymbol, tbGrupyCechZapisow.Id AS IdGrupy, tbGrupyCechZapisow.Nr AS NrGrupy, tbGrupyCechZapisow.Symbol AS SymbolGrupy, " & _
                "tbGrupyCechZapisow.Nazwa AS NazwaGrupy, tbPodgrupyCechZapisow.Id AS IdPodgrupy, tbPodgrupyCechZapisow.Nr AS NrPodgrupy, tbPodgrupyCechZapisow.Sort AS SortPodgrupy, " & _
                "tbPodgrupyCechZapisow.Symbol AS SymbolPodgrupy, tbPodgrupyCechZapisow.Nazwa AS NazwaPodgrupy, tbCechyZapisow.Id AS IdCechy, tbCechyZapisow.Nr AS NrCechy, " & _
                "tbCechyZapisow.Sort AS SortCechy, tbCechyZapisow.Symbol AS SymbolCechy, tbCechyZapisow.Nazwa AS NazwaCechy, ISNULL(tbObrBierz.WrWn, 0) AS WrWn, " & _
                "ISNULL(tbObrBierz.WrMa, 0) AS WrMa, dbo.fnSaldo(0, tbObrBierz.WrWn, tbObrBierz.WrMa) AS SaldoWn, dbo.fnSaldo(1, tbObrBierz.WrWn, tbObrBierz.WrMa) AS SaldoMa, " & _
                "ISNULL(tbObrNar.WrNarWn, 0) AS WrNarWn, ISNULL(tbObrNar.WrNarMa, 0) AS WrNarMa, dbo.fnSaldo(0, tbObrNar.WrNarWn, tbObrNar.WrNarMa) AS SaldoNarWn, " & _
                "dbo.fnSaldo(1, tbObrNar.WrNarWn, tbObrNar.WrNarMa) AS SaldoNarMa"

            ' The inner joins list only groups that have subgroups and subgroups that have items.
            ' The left joins keep items with no turnover rows. tbObrBierz takes rows for exactly
            ' @RokMiesiac, and tbObrNar sums each item over all months up to it. Example: WrWn 100
            ' in month 1 and 50 in month 2, with month 2 chosen, gives WrWn 50 and WrNarWn 150.
            lObjSqlCommand.From = "FROM  tbGrupyCechZapisow INNER JOIN tbPodgrupyCechZapisow ON tbGrupyCechZapisow.Id = tbPodgrupyCechZapisow.IdGrupy INNER JOIN " & _
                "tbCechyZapisow ON tbPodgrupyCechZapisow.Id = tbCechyZapisow.IdPodgrupy LEFT OUTER JOIN (SELECT IdCechyZapisu, RokMiesiac, WrWn, WrMa FROM  " & _
                "tbObrotyCechZapisow WHERE (RokMiesiac = @RokMiesiac)) AS tbObrBierz ON tbCechyZapisow.Id = tbObrBierz.IdCechyZapisu LEFT OUTER JOIN (SELECT " & _
                "IdCechyZapisu, SUM(WrWn) AS WrNarWn, SUM(WrMa) AS WrNarMa FROM   tbObrotyCechZapisow AS tbObrotyCechZapisow_1 WHERE (RokMiesiac <= @RokMiesiac) " & _
                "GROUP BY IdCechyZapisu) AS tbObrNar ON tbCechyZapisow.Id = tbObrNar.IdCechyZapisu"

            ' Ordering by Nr at each level keeps items under their subgroup and subgroups under
            ' their group.
            lObjSqlCommand.OrderBy = "ORDER BY tbGrupyCechZapisow.Nr, tbPodgrupyCechZapisow.Nr, tbCechyZapisow.Nr"

            PVSqlCommand = lObjSqlCommand

        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)

        Dim pvFiltr As CFiltrObrotyCechZapisow = CType(Filtr, CFiltrObrotyCechZapisow)

        lObjColumns.Add(New CFormDataGridColumn("PelnySymbol", "Cecha", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaCechy", "Nazwa cechy", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("WrWn", "Obroty WN", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrMa", "Obroty MA", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("SaldoWn", "Saldo WN", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("SaldoMa", "Saldo MA", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrNarWn", "Narastająco WN", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrNarMa", "Narastająco MA", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("SaldoNarWn", "Saldo nar. WN", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("SaldoNarMa", "Saldo nar. MA", 100, HorizontalAlignment.Right, "### ### ##0.00", True))

        DtGrid.FullRowSelect = True
        ' The grid is marked editable, but sorting stays off so the group, subgroup and item order
        ' is kept.
        DtGrid.IsEditable = True
        DtGrid.AllowSorting = False

    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()

        PVAddToolStripDropDownItem(BaseToolStripPrint, "Drukuj", "PRINT", "PRINT", Nothing)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim pvFiltr As CFiltrObrotyCechZapisow = CType(Filtr, CFiltrObrotyCechZapisow)

        MyBase.PVKlawisze()

        PVSetVisibleToolStripItem(eToolStripItemType.Add, False)
        ' Open is shown only when the grid has rows, since it needs a current row.
        PVSetVisibleToolStripItem(eToolStripItemType.Open, (BaseDataView.Count > 0))
        PVSetVisibleToolStripItem(eToolStripItemType.Delete, False)

    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem

        PVGetFormFiltr = New frmFiltrObrotyCechZapisow()

    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Dim lobjReport As CBaseReport = Nothing
        Dim pvFiltr As CFiltrObrotyCechZapisow = CType(Filtr, CFiltrObrotyCechZapisow)
        Dim lRet As New CRet

        Select Case lStrButtonTag

            Case "OPEN"

                If DtGrid.CurrentRowIndex < 0 Then
                    Exit Sub
                End If

                Dim lCecha As CCechaZapisu = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CCechaZapisu)
                ' The card filter combines the row's item, ObjApp.Okresy.ItemBo and the period
                ' from this form's filter.
                Dim lFiltr As New CFiltrKartotekaCechy(lCecha, ObjApp.Okresy.ItemBo, pvFiltr.Okres)

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' Filtr is set before Show and FillDataGrid because that form's query and title
                ' read it.
                ObjApp.fKartotekaCechZapisow.Filtr = lFiltr
                ObjApp.fKartotekaCechZapisow.Show()
                ObjApp.fKartotekaCechZapisow.FillDataGrid()
                ObjApp.fKartotekaCechZapisow.Focus()
                System.Windows.Forms.Cursor.Current = Cursors.Default

            Case "PRINT"

                pvFiltr = CType(Filtr, CFiltrObrotyCechZapisow)
                lobjReport = New CReportObrotyCechZapisow(CType(Filtr, CFiltrObrotyCechZapisow))
                lobjReport.SelectionFormula = ""

                Dim lFormReport As frmBaseReport
                lFormReport = New frmBaseReport()
                lFormReport.Show()
                lFormReport.SetReport(lobjReport)

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)

        End Select

    End Sub

    ''' <summary>
    ''' On AfterFillDataGrid the title shows the row count; for example, 12 rows give "Obroty cech
    ''' zapisów księgowych (12)".
    ''' </summary>
    Private Sub frmCzlonkowie_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent
        Dim pvFiltr As CFiltrObrotyCechZapisow = CType(Filtr, CFiltrObrotyCechZapisow)

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid

                Me.Text = "Obroty cech zapisów księgowych (" & CStr(BaseDataView.Count) & ")"

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange

                pvFiltr = CType(e.Item, CFiltrObrotyCechZapisow)

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, _
                    CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange

        End Select

    End Sub

    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem

        ' No item form is returned; opening a row goes to fKartotekaCechZapisow instead.
        Return Nothing

    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        ' The grid's Id column is tbCechyZapisow.Id, so the row's tag loads a CCechaZapisu.
        Return New CCechaZapisu(lObjTag.Id)

    End Function

End Class
