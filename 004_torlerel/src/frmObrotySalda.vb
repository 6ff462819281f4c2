''' <summary>
''' Shows each account's opening (BO), current-month and cumulative debit/credit turnovers and the
''' resulting balances for the filtered period in a read-only grid. It also opens the account
''' ledger, rebuilds stored turnovers and offers two print paths. PVGetDataTable calls PVGetDataSet,
''' which takes the account list from the filter, sums tbZapisy over three month ranges and rolls
''' every sub-account into its parent by number prefix; the DataSet is cached in mvarDataSet. The
''' print handler passes that cached DataSet to the report, so printing reflects the last grid load.
''' Child dialogs live in WithEvents fields: PVButtonClick opens them and their PVFormEvent handlers
''' answer them.
''' </summary>
Public NotInheritable Class frmObrotySalda
    Inherits frmBaseDataGrid

    ''' <summary>
    ''' Each child dialog is held in a WithEvents field so that its PVFormEvent handler at the end
    ''' of the class fires; PVButtonClick assigns these fields.
    ''' </summary>
    Private WithEvents fProgress As frmProgress
    Private WithEvents fPrintObrotySalda As frmPrintObotySalda
    Private WithEvents fFiltrKartotekaKonta As frmFiltrKartotekaKonta
    Private WithEvents fPrintKartKontAll As frmPrintKartKontAll

    ''' <summary>
    ''' Last DataSet built by PVGetDataSet, holding the tbKonta and tbObrotyiSalda tables. The print
    ''' handler passes it to the report, so a grid load must have filled it first; it is Nothing
    ''' until then.
    ''' </summary>
    Private mvarDataSet As DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
    ''' <summary>
    ''' Access to this form is checked against the ObrotyISalda role.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.ObrotyISalda)
    End Function
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            PVSqlCommand = New CSqlCommand
            ' Filtr is the base form's filter cast to CFiltrObrotySalda; every method here that
            ' reads it relies on that type.
            Dim lFiltr As CFiltrObrotySalda = Filtr
            ' With a dictionary-position account filter, rows come from V_KONTA_ALL and every join
            ' also matches IdPozycjiSlownika, so each account/position pair gets its own row.
            ' Otherwise plain tbKonta rows are joined on Id alone and IdPozycjiSlownika is
            ' returned as NULL.
            If lFiltr.FiltrKontoSl.Is Then
                PVSqlCommand.Command = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.IdSlownika, V_KONTA_ALL.IdPozycjiSlownika, " & _
                                       "V_KONTA_ALL.IdParent, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, " & _
                                       "ISNULL(v_bo.KwotaWn, 0) AS BoWn, ISNULL(v_bo.KwotaMa, 0) AS BoMa, " & _
                                       "ISNULL(v_biezace.KwotaWn, 0) AS BiezaceWn, ISNULL(v_biezace.KwotaMa, 0) AS BiezaceMa, " & _
                                       "ISNULL(v_nar.KwotaWn, 0) AS NarastajacoWn, ISNULL(v_nar.KwotaMa, 0) AS NarastajacoMa, " & _
                                       "dbo.fnSaldo(0, v_nar.KwotaWn, v_nar.KwotaMa) AS SaldoWn, dbo.fnSaldo(1, v_nar.KwotaWn, v_nar.KwotaMa) AS SaldoMa "
                ' v_nar groups the month range into one row per account/position key, while
                ' v_biezace and v_bo take the single-month rows as they are.
                PVSqlCommand.From = " FROM V_KONTA_ALL LEFT OUTER JOIN " & _
                                    "(SELECT Id, IdPozycjiSlownika, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa " & _
                                    "FROM v_obroty_all_sl " & _
                                    "WHERE RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo " & _
                                    "GROUP BY Id, IdPozycjiSlownika) v_nar " & _
                                    "ON V_KONTA_ALL.Id = v_nar.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_nar.IdPozycjiSlownika LEFT OUTER JOIN " & _
                                    " (SELECT Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_sl " & _
                                    "WHERE RokMiesiac = @RokMiesiacDo) v_biezace " & _
                                    "ON V_KONTA_ALL.Id = v_biezace.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_biezace.IdPozycjiSlownika LEFT OUTER JOIN " & _
                                    " (SELECT Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_sl " & _
                                    "WHERE RokMiesiac = @RokMiesiacOd) v_bo " & _
                                    "ON V_KONTA_ALL.Id = v_bo.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_bo.IdPozycjiSlownika "
                PVSqlCommand.OrderBy = "ORDER BY V_KONTA_ALL.NrKontaValue"
            Else
                PVSqlCommand.Command = "SELECT tbKonta.Id, tbKonta.IdSlownika, NULL As IdPozycjiSlownika, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta," & _
                                       " tbKonta.Nazwa As NazwaKonta, ISNULL(v_bo.KwotaWn, 0) AS BoWn, ISNULL(v_bo.KwotaMa, 0) AS BoMa," & _
                                       " ISNULL(v_biezace.KwotaWn, 0) AS BiezaceWn, ISNULL(v_biezace.KwotaMa, 0) AS BiezaceMa," & _
                                       " ISNULL(v_nar.KwotaWn, 0) AS NarastajacoWn, ISNULL(v_nar.KwotaMa, 0) AS NarastajacoMa" & _
                                       " , dbo.fnSaldo(0, v_nar.KwotaWn, v_nar.KwotaMa) AS SaldoWn, dbo.fnSaldo(1, v_nar.KwotaWn, v_nar.KwotaMa) AS SaldoMa "
                ' Same three-way split as above, but over V_OBROTY_KONT_KS keyed by account Id
                ' only.
                PVSqlCommand.From = "FROM tbKonta LEFT OUTER JOIN " & _
                                    " (SELECT     Id, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa" & _
                                    " FROM V_OBROTY_KONT_KS" & _
                                    " WHERE RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo" & _
                                    " GROUP BY Id)  v_nar ON tbKonta.Id = v_nar.Id LEFT OUTER JOIN " & _
                                    " (SELECT     Id, KwotaWn, KwotaMa" & _
                                    " FROM V_OBROTY_KONT_KS" & _
                                    " WHERE RokMiesiac = @RokMiesiacDo)  v_biezace ON tbKonta.Id = v_biezace.Id LEFT OUTER JOIN " & _
                                    " (SELECT     Id, KwotaWn, KwotaMa" & _
                                    " FROM V_OBROTY_KONT_KS" & _
                                    " WHERE RokMiesiac = @RokMiesiacOd)  v_bo ON tbKonta.Id = v_bo.Id "
                PVSqlCommand.OrderBy = "ORDER BY tbKonta.NrKontaValue"
            End If
            MyBase.Text = "Obroty i salda kont dla okresu " & lFiltr.Okres.Nazwa & " " & lFiltr.Okres.StatusAsText
        End Get
    End Property
    ''' <summary>
    ''' Rebuilds the DataSet on every call and caches it in mvarDataSet before returning the result
    ''' table. If the named table is absent, an empty DataTable is returned instead.
    ''' </summary>
    Protected Overrides Function PVGetDataTable() As DataTable
        mvarDataSet = PVGetDataSet()
        PVGetDataTable = mvarDataSet.Tables("tbObrotyiSalda")
        If IsNothing(PVGetDataTable) Then
            PVGetDataTable = New DataTable
        End If
    End Function
    ''' <summary>
    ''' Returns the DataSet cached by the last PVGetDataTable call without querying again; it is
    ''' Nothing before the first load.
    ''' </summary>
    Private Function PVGetExistingDataSet() As DataSet
        PVGetExistingDataSet = mvarDataSet
    End Function
    ''' <summary>
    ''' Computes the grid in memory rather than in SQL. The filter chooses the account rows, and
    ''' three grouped tbZapisy queries give per-account sums for the opening month, the current
    ''' month and everything up to the current month. Each account then adds up all source rows
    ''' whose number starts with its own. Returns a DataSet holding the account list as tbKonta and
    ''' the result as tbObrotyiSalda.
    ''' </summary>
    Private Function PVGetDataSet() As DataSet

        Dim lFiltr As CFiltrObrotySalda = Filtr

        Dim lRecNr As Integer

        ' Result table; these column names are the ones bound by PVFillDataGridColumns and read by
        ' FillBottomControls.
        Dim lDataTable As New DataTable("tbObrotyiSalda")
        lDataTable.Columns.Add(New DataColumn("Id", Type.GetType("System.Int32")))
        lDataTable.Columns.Add(New DataColumn("IdParent", Type.GetType("System.Int32")))
        lDataTable.Columns.Add(New DataColumn("NrKontaValue", Type.GetType("System.String")))
        lDataTable.Columns.Add(New DataColumn("NrKonta", Type.GetType("System.String")))
        lDataTable.Columns.Add(New DataColumn("Nazwa", Type.GetType("System.String")))
        lDataTable.Columns.Add(New DataColumn("Rozrachunki", Type.GetType("System.Int16")))
        lDataTable.Columns.Add(New DataColumn("Anal", Type.GetType("System.Int32")))
        lDataTable.Columns.Add(New DataColumn("WrBoWn", Type.GetType("System.Decimal")))
        lDataTable.Columns.Add(New DataColumn("WrBoMa", Type.GetType("System.Decimal")))
        lDataTable.Columns.Add(New DataColumn("WrBoSaldoWn", Type.GetType("System.Decimal")))
        lDataTable.Columns.Add(New DataColumn("WrBoSaldoMa", Type.GetType("System.Decimal")))
        lDataTable.Columns.Add(New DataColumn("WrBiezWn", Type.GetType("System.Decimal")))
        lDataTable.Columns.Add(New DataColumn("WrBiezMa", Type.GetType("System.Decimal")))
        lDataTable.Columns.Add(New DataColumn("WrNarWn", Type.GetType("System.Decimal")))
        lDataTable.Columns.Add(New DataColumn("WrNarMa", Type.GetType("System.Decimal")))
        lDataTable.Columns.Add(New DataColumn("WrSaldoWn", Type.GetType("System.Decimal")))
        lDataTable.Columns.Add(New DataColumn("WrSaldoMa", Type.GetType("System.Decimal")))

        Dim lDataView As DataView
        Dim lDataRow As DataRow
        Dim lDataTableKonta As DataTable

        Dim lCmd As CSqlCommand
        ' Synthetic view lists only top-level accounts (no IdParent). Anal is 0 when the self-join
        ' finds a child account and 1 when it finds none. DISTINCT collapses the one row per child
        ' that the join produces.
        If lFiltr.RodzajKont = CKonto.eRodzajKonta.Syntetyczne Then
            lCmd = New CSqlCommand
            lCmd.Command = "SELECT DISTINCT tbKonta.Id AS Id, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta," & _
                             " tbKonta.Nazwa, tbKonta.Rozrachunkowe, CASE WHEN tbKonta_1.Id > 0 THEN 0 ELSE 1 END AS Anal "
            lCmd.From = "FROM tbKonta LEFT OUTER JOIN tbKonta AS tbKonta_1 ON" & _
                        " tbKonta.Id = tbKonta_1.IdParent "
            lCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue"
            lCmd.WhereItems.Add("tbKonta.IdParent IS NULL")
            lDataTableKonta = ObjApp.Db.GetDataTable(lCmd)
        ElseIf lFiltr.RodzajKont = CKonto.eRodzajKonta.AnalityczneAll Then
            ' All-analytic view lists every tbKonta row with no WHERE, so parents and leaves both
            ' appear.
            lCmd = New CSqlCommand
            lCmd.Command = "SELECT DISTINCT tbKonta.Id AS Id, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta," & _
                          " tbKonta.Nazwa, tbKonta.Rozrachunkowe, CASE WHEN tbKonta_1.Id > 0 THEN 0 ELSE 1 END AS Anal "
            lCmd.From = "FROM tbKonta LEFT OUTER JOIN tbKonta AS tbKonta_1 ON" & _
                            " tbKonta.Id = tbKonta_1.IdParent "
            lCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue"
            lDataTableKonta = ObjApp.Db.GetDataTable(lCmd)
            ' Optionally appends the dictionary-position rows from V_KONTA_ALL, those with both
            ' dictionary ids above zero, into the same table. The merged rows land after the
            ' tbKonta rows, hence the resort by NrKontaValue.
            If lFiltr.SlownikiAll.Is And lFiltr.SlownikiAll.Value = CApp.YesNo.Yes Then
                ' lCmd is reused, so Command, From and OrderBy are replaced, but WhereItems would
                ' keep anything added earlier; in this branch it held nothing yet.
                lCmd.Command = "SELECT DISTINCT V_KONTA_ALL.Id AS Id, V_KONTA_ALL.IdParent, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta AS Nazwa," & _
                           " tbKonta_1.Rozrachunkowe, CASE WHEN tbKonta_1.Id > 0 THEN 0 ELSE 1 END AS Anal "
                lCmd.From = "FROM V_KONTA_ALL LEFT OUTER JOIN tbKonta AS tbKonta_1" & _
                            " ON V_KONTA_ALL.Id = tbKonta_1.IdParent "
                lCmd.WhereItems.Add("V_KONTA_ALL.IdSlownika > 0 ")
                lCmd.WhereItems.Add("V_KONTA_ALL.IdPozycjiSlownika > 0 ")
                lCmd.OrderBy = "ORDER BY V_KONTA_ALL.NrKontaValue"
                Dim lDataTableTemp As DataTable = ObjApp.Db.GetDataTable(lCmd)
                lDataTableKonta.Merge(lDataTableTemp)
                lDataTableKonta.DefaultView.Sort = "NrKontaValue"
            End If
        Else
            ' Single account with dictionary positions: only V_KONTA_ALL rows of that account id
            ' that carry a position are listed, all marked Anal = 1 as leaves.
            If lFiltr.FiltrKontoSl.Is Then
                lCmd = New CSqlCommand
                lCmd.Command = "SELECT DISTINCT V_KONTA_ALL.Id, V_KONTA_ALL.IdParent, V_KONTA_ALL.NrKontaValue," & _
                           " V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta AS Nazwa, tbKonta.Rozrachunkowe," & _
                           " 1 AS Anal"
                lCmd.From = "FROM  V_KONTA_ALL LEFT OUTER JOIN tbKonta AS tbKonta_1" & _
                            " ON V_KONTA_ALL.IdParent = tbKonta_1.Id LEFT OUTER JOIN tbKonta ON V_KONTA_ALL.Id = tbKonta.Id"
                lCmd.OrderBy = "V_KONTA_ALL.NrKontaValue"
                lCmd.WhereItems.Add("V_KONTA_ALL.Id = " & lFiltr.FiltrKontoSl.Konto.Id)
                lCmd.WhereItems.Add("V_KONTA_ALL.IdPozycjiSlownika > 0 ")
                lDataTableKonta = ObjApp.Db.GetDataTable(lCmd)
            ElseIf lFiltr.FiltrKontoOdDo.Is Then
                lCmd = New CSqlCommand
                lCmd.Command = "SELECT DISTINCT tbKonta.Id AS Id, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta," & _
                               " tbKonta.Nazwa, tbKonta.Rozrachunkowe, CASE WHEN tbKonta_1.Id > 0 THEN 0 ELSE 1 END AS Anal "
                lCmd.From = "FROM tbKonta LEFT OUTER JOIN tbKonta AS tbKonta_1 ON" & _
                            " tbKonta.Id = tbKonta_1.IdParent "
                lCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue"
                ' Outside the synthetic and all-analytic views, a top-level account is listed only
                ' when it carries a dictionary (IdSlownika > 0), while every sub-account is
                ' listed; the two branches below use the same rule.
                lCmd.WhereItems.Add("((NOT tbKonta.IdParent IS NULL) OR (tbKonta.IdParent IS NULL AND tbKonta.IdSlownika > 0)) ")
                ' Each bound is compared with the same-length prefix of the account number, so
                ' whole sub-trees are kept. Example: bounds 201 and 202 keep 20105 (prefix 201)
                ' and 20299 (prefix 202), but drop 203.
                lCmd.WhereItems.Add("Left(tbKonta.NrKontaValue," & Len(lFiltr.FiltrKontoOdDo.KontoOd.NrKontaValue) & ") >= @NrKontaOd")
                ' Concatenating an empty string turns a Nothing NrKontaValue into an empty string
                ' before it becomes a parameter.
                lCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaOd", lFiltr.FiltrKontoOdDo.KontoOd.NrKontaValue & ""))
                lCmd.WhereItems.Add("Left(tbKonta.NrKontaValue," & Len(lFiltr.FiltrKontoOdDo.KontoDo.NrKontaValue) & ") <= @NrKontaDo")
                lCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaDo", lFiltr.FiltrKontoOdDo.KontoDo.NrKontaValue & ""))
                lDataTableKonta = ObjApp.Db.GetDataTable(lCmd)
            ElseIf lFiltr.FiltrKontoPattern.Is Then
                lCmd = New CSqlCommand
                lCmd.Command = "SELECT DISTINCT tbKonta.Id AS Id, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta," & _
                               " tbKonta.Nazwa, tbKonta.Rozrachunkowe, CASE WHEN tbKonta_1.Id > 0 THEN 0 ELSE 1 END AS Anal "
                lCmd.From = "FROM tbKonta LEFT OUTER JOIN tbKonta AS tbKonta_1 ON" & _
                            " tbKonta.Id = tbKonta_1.IdParent "
                lCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue"
                lCmd.WhereItems.Add("((NOT tbKonta.IdParent IS NULL) OR (tbKonta.IdParent IS NULL AND tbKonta.IdSlownika > 0)) ")
                ' The account number is matched with SQL LIKE against the user's pattern, passed
                ' as a parameter.
                lCmd.WhereItems.Add("tbKonta.NrKontaValue LIKE @NrKontaPattern")
                lCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaPattern", lFiltr.FiltrKontoPattern.NrKontaPattern))
                lDataTableKonta = ObjApp.Db.GetDataTable(lCmd)
            Else
                ' No number restriction: every account that passes the dictionary rule above is
                ' listed.
                lCmd = New CSqlCommand
                lCmd.Command = "SELECT DISTINCT tbKonta.Id AS Id, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta," & _
                               " tbKonta.Nazwa, tbKonta.Rozrachunkowe, CASE WHEN tbKonta_1.Id > 0 THEN 0 ELSE 1 END AS Anal "
                lCmd.From = "FROM tbKonta LEFT OUTER JOIN tbKonta AS tbKonta_1 ON" & _
                            " tbKonta.Id = tbKonta_1.IdParent "
                lCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue"
                lCmd.WhereItems.Add("((NOT tbKonta.IdParent IS NULL) OR (tbKonta.IdParent IS NULL AND tbKonta.IdSlownika > 0)) ")
                lDataTableKonta = ObjApp.Db.GetDataTable(lCmd)
            End If
        End If
        ' Renamed so the returned DataSet holds this table as tbKonta alongside the result table.
        lDataTableKonta.TableName = "tbKonta"
        ' The view sorts by NrKontaValue, so result rows are created in account-number order
        ' whatever order the branch query returned.
        lDataView = New DataView(lDataTableKonta, "", "NrKontaValue", DataViewRowState.OriginalRows)
        For lRecNr = 0 To lDataView.Count - 1

            lDataRow = lDataTable.NewRow
            lDataRow("Id") = lDataView.Item(lRecNr)("Id")
            lDataRow("IdParent") = lDataView.Item(lRecNr)("IdParent")
            lDataRow("NrKontaValue") = lDataView.Item(lRecNr)("NrKontaValue")
            lDataRow("NrKonta") = lDataView.Item(lRecNr)("NrKonta")
            lDataRow("Nazwa") = lDataView.Item(lRecNr)("Nazwa")
            ' The source column Rozrachunkowe is stored as Rozrachunki in the result table.
            lDataRow("Rozrachunki") = lDataView.Item(lRecNr)("Rozrachunkowe")
            lDataRow("Anal") = lDataView.Item(lRecNr)("Anal")
            lDataTable.Rows.Add(lDataRow)
        Next
        ' Marks the copied rows unchanged; the amount loop accepts each row again after filling
        ' it, so the table leaves this method with no pending changes.
        lDataTable.AcceptChanges()

        ' The three queries sum tbZapisy per account and number and carry the account's
        ' Rozrachunkowe flag. They cover the opening month (OkresBo), the filter's own month, and
        ' every month up to and including it. The cumulative query has no lower bound, so it also
        ' takes in the opening month.
        lCmd = New CSqlCommand
        lCmd.Command = "SELECT tbZapisy.IdKonta AS Id, tbZapisy.NrKontaValue, tbKonta.Rozrachunkowe, SUM(tbZapisy.KwotaWn) AS KwotaWn, SUM(tbZapisy.KwotaMa) AS KwotaMa"
        lCmd.From = "FROM  tbZapisy INNER JOIN tbKonta ON tbZapisy.IdKonta = tbKonta.Id"
        lCmd.GroupBy = "GROUP BY tbZapisy.NrKontaValue, tbZapisy.IdKonta, tbKonta.Rozrachunkowe"
        lCmd.OrderBy = "ORDER BY tbZapisy.NrKontaValue"
        lCmd.WhereItems.Add("RokMiesiac = " & lFiltr.Okres.OkresBo.RokMiesiac)
        Dim lDataTableBo As DataTable = ObjApp.Db.GetDataTable(lCmd)
        lCmd = New CSqlCommand
        lCmd.Command = "SELECT tbZapisy.IdKonta AS Id, tbZapisy.NrKontaValue, tbKonta.Rozrachunkowe, SUM(tbZapisy.KwotaWn) AS KwotaWn, SUM(tbZapisy.KwotaMa) AS KwotaMa"
        lCmd.From = "FROM  tbZapisy INNER JOIN tbKonta ON tbZapisy.IdKonta = tbKonta.Id"
        lCmd.GroupBy = "GROUP BY tbZapisy.NrKontaValue, tbZapisy.IdKonta, tbKonta.Rozrachunkowe"
        lCmd.OrderBy = "ORDER BY tbZapisy.NrKontaValue"
        lCmd.WhereItems.Add("RokMiesiac = " & lFiltr.Okres.RokMiesiac)
        Dim lDataTableBiezace As DataTable = ObjApp.Db.GetDataTable(lCmd)
        lCmd = New CSqlCommand
        lCmd.Command = "SELECT tbZapisy.IdKonta AS Id, tbZapisy.NrKontaValue, tbKonta.Rozrachunkowe, SUM(tbZapisy.KwotaWn) AS KwotaWn, SUM(tbZapisy.KwotaMa) AS KwotaMa"
        lCmd.From = "FROM  tbZapisy INNER JOIN tbKonta ON tbZapisy.IdKonta = tbKonta.Id"
        lCmd.GroupBy = "GROUP BY tbZapisy.NrKontaValue, tbZapisy.IdKonta, tbKonta.Rozrachunkowe"
        lCmd.OrderBy = "ORDER BY tbZapisy.NrKontaValue"
        lCmd.WhereItems.Add("RokMiesiac <= " & lFiltr.Okres.RokMiesiac)
        Dim lDataTableNar As DataTable = ObjApp.Db.GetDataTable(lCmd)

        Dim lNrKonta As String
        Dim lLicz As Integer
        Dim lKwotaWn, lKwotaMa As Decimal
        Dim lKwotaBoSaldoWn, lKwotaBoSaldoMa As Decimal
        Dim lWnMa As CWnMa

        lKwotaWn = 0
        lKwotaMa = 0
        lKwotaBoSaldoWn = 0
        lKwotaBoSaldoMa = 0
        ' For each result row, every source row whose NrKontaValue begins with this account's
        ' number is added in, so a parent shows the totals of its whole sub-tree. Example: for
        ' 201, rows 201, 20101 and 20102 all count; for the leaf 20101 only 20101 does.
        For Each lDataRow In lDataTable.Rows

            lNrKonta = lDataRow.Item("NrKontaValue")
            ' The label doubles as a progress line; DoEvents processes pending window messages so
            ' it repaints during the long loop.
            LblSaldo.Text = "Obliczanie: " & lDataRow.Item("NrKonta")
            Application.DoEvents()

            ' BO as balances: settlement (Rozrachunkowe) rows go through CWnMa.Saldo one at a time
            ' and the per-row results are added. The other rows are summed first and go through
            ' Saldo once. Both parts together give WrBoSaldoWn/Ma, while WrBoWn/Ma still receive
            ' the raw opening turnovers of all matching rows.
            If lFiltr.BoSaldami Then
                lDataView = New DataView(lDataTableBo, "SUBSTRING(NrKontaValue,1," & Len(lNrKonta) & ") = '" & lNrKonta & "'", "", DataViewRowState.OriginalRows)
                lDataView.AllowDelete = False
                lDataView.AllowEdit = False
                lDataView.AllowNew = False
                lKwotaWn = 0
                lKwotaMa = 0
                lKwotaBoSaldoWn = 0
                lKwotaBoSaldoMa = 0
                Dim lKwotaBoWn, lKwotaBoMa As Decimal
                lKwotaBoWn = 0
                lKwotaBoMa = 0
                For lLicz = 0 To lDataView.Count - 1
                    ' Rozrachunkowe is the flag of each source account from the sum query's join,
                    ' not of the result row's account, so a parent can mix settlement and
                    ' non-settlement sub-accounts.
                    If lDataView.Item(lLicz)("Rozrachunkowe") = True Then
                        lWnMa = New CWnMa(lDataView.Item(lLicz)("KwotaWn"), lDataView.Item(lLicz)("KwotaMa"))
                        lKwotaBoSaldoWn += lWnMa.Saldo(CWnMa.eStrona.Default).KwotaWn
                        lKwotaBoSaldoMa += lWnMa.Saldo(CWnMa.eStrona.Default).KwotaMa
                    Else
                        lKwotaWn += lDataView.Item(lLicz)("KwotaWn")
                        lKwotaMa += lDataView.Item(lLicz)("KwotaMa")
                    End If
                    lKwotaBoWn += lDataView.Item(lLicz)("KwotaWn")
                    lKwotaBoMa += lDataView.Item(lLicz)("KwotaMa")
                Next
                lWnMa = New CWnMa(lKwotaWn, lKwotaMa)
                lDataRow("WrBoSaldoWn") = lWnMa.Saldo(CWnMa.eStrona.Default).KwotaWn + lKwotaBoSaldoWn
                lDataRow("WrBoSaldoMa") = lWnMa.Saldo(CWnMa.eStrona.Default).KwotaMa + lKwotaBoSaldoMa
                lDataRow("WrBoWn") = lKwotaBoWn
                lDataRow("WrBoMa") = lKwotaBoMa
            Else
                ' BO as turnovers: only the raw opening totals are kept, and the BO balance
                ' columns are set to zero.
                lDataView = New DataView(lDataTableBo, "SUBSTRING(NrKontaValue,1," & Len(lNrKonta) & ") = '" & lNrKonta & "'", "", DataViewRowState.OriginalRows)
                lDataView.AllowDelete = False
                lDataView.AllowEdit = False
                lDataView.AllowNew = False
                lKwotaWn = 0
                lKwotaMa = 0
                lKwotaBoSaldoWn = 0
                lKwotaBoSaldoMa = 0
                For lLicz = 0 To lDataView.Count - 1
                    lKwotaWn += lDataView.Item(lLicz)("KwotaWn")
                    lKwotaMa += lDataView.Item(lLicz)("KwotaMa")
                Next
                lDataRow("WrBoWn") = lKwotaWn
                lDataRow("WrBoMa") = lKwotaMa
                lDataRow("WrBoSaldoWn") = 0
                lDataRow("WrBoSaldoMa") = 0
            End If
            ' Current-month turnovers are plain sums of the matching rows.
            lDataView = New DataView(lDataTableBiezace, "SUBSTRING(NrKontaValue,1," & Len(lNrKonta) & ") = '" & lNrKonta & "'", "", DataViewRowState.OriginalRows)
            lDataView.AllowDelete = False
            lDataView.AllowEdit = False
            lDataView.AllowNew = False

            ' Accumulators are reset before each section because the same variables serve the BO,
            ' current, cumulative and balance sums.
            lKwotaWn = 0
            lKwotaMa = 0
            lKwotaBoSaldoWn = 0
            lKwotaBoSaldoMa = 0
            For lLicz = 0 To lDataView.Count - 1
                lKwotaWn += lDataView.Item(lLicz)("KwotaWn")
                lKwotaMa += lDataView.Item(lLicz)("KwotaMa")
            Next
            lDataRow("WrBiezWn") = lKwotaWn
            lDataRow("WrBiezMa") = lKwotaMa

            ' Cumulative turnovers are plain sums; this view is reused below for the closing
            ' balance.
            lDataView = New DataView(lDataTableNar, "SUBSTRING(NrKontaValue,1," & Len(lNrKonta) & ") = '" & lNrKonta & "'", "", DataViewRowState.OriginalRows)
            lDataView.AllowDelete = False
            lDataView.AllowEdit = False
            lDataView.AllowNew = False

            lKwotaWn = 0
            lKwotaMa = 0
            lKwotaBoSaldoWn = 0
            lKwotaBoSaldoMa = 0
            For lLicz = 0 To lDataView.Count - 1
                lKwotaWn += lDataView.Item(lLicz)("KwotaWn")
                lKwotaMa += lDataView.Item(lLicz)("KwotaMa")
            Next
            lDataRow("WrNarWn") = lKwotaWn
            lDataRow("WrNarMa") = lKwotaMa

            ' The closing balance is split the same way as the BO balance. Settlement rows with
            ' Wn/Ma 100/0 and 0/40 each go through Saldo on their own before the results are
            ' added, instead of being summed to 100/40 first. Non-settlement rows are summed and
            ' passed through Saldo once.
            lKwotaWn = 0
            lKwotaMa = 0
            lKwotaBoSaldoWn = 0
            lKwotaBoSaldoMa = 0
            For lLicz = 0 To lDataView.Count - 1
                If lDataView.Item(lLicz)("Rozrachunkowe") = True Then
                    lWnMa = New CWnMa(lDataView.Item(lLicz)("KwotaWn"), lDataView.Item(lLicz)("KwotaMa"))
                    lKwotaBoSaldoWn += lWnMa.Saldo(CWnMa.eStrona.Default).KwotaWn
                    lKwotaBoSaldoMa += lWnMa.Saldo(CWnMa.eStrona.Default).KwotaMa
                Else
                    lKwotaWn += lDataView.Item(lLicz)("KwotaWn")
                    lKwotaMa += lDataView.Item(lLicz)("KwotaMa")
                End If
            Next
            lWnMa = New CWnMa(lKwotaWn, lKwotaMa)
            lDataRow("WrSaldoWn") = lWnMa.Saldo(CWnMa.eStrona.Default).KwotaWn + lKwotaBoSaldoWn
            lDataRow("WrSaldoMa") = lWnMa.Saldo(CWnMa.eStrona.Default).KwotaMa + lKwotaBoSaldoMa
            ' Commits this row's computed amounts.
            lDataRow.AcceptChanges()
        Next

        ' The account list is added as well, so the cached DataSet carries both tables.
        Dim lDataSet As New DataSet
        lDataSet.Tables.Add(lDataTableKonta)
        lDataSet.Tables.Add(lDataTable)

        PVGetDataSet = lDataSet

    End Function
    ''' <summary>
    ''' Columns are the number, the name, then two BO columns, followed by current, cumulative and
    ''' closing-balance pairs. The grid is read-only, selects whole rows and has sorting off.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        Dim lFiltr As CFiltrObrotySalda = Filtr
        lObjColumns.Add(New CFormDataGridColumn("NrKonta", "Nr konta", 80, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa konta", 180, HorizontalAlignment.Left, "", True))
        ' The BO pair follows BoSaldami, the same switch PVGetDataSet uses; with it off, the BO
        ' balance columns hold zero, so the turnover columns are shown instead.
        If lFiltr.BoSaldami Then
            lObjColumns.Add(New CFormDataGridColumn("WrBoSaldoWn", "Saldo BO wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
            lObjColumns.Add(New CFormDataGridColumn("WrBoSaldoMa", "Saldo BO ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        Else
            lObjColumns.Add(New CFormDataGridColumn("WrBoWn", "Obroty BO wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
            lObjColumns.Add(New CFormDataGridColumn("WrBoMa", "Obroty BO ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        End If
        lObjColumns.Add(New CFormDataGridColumn("WrBiezWn", "Obroty b. wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrBiezMa", "Obroty b. ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrNarWn", "Narastająco wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrNarMa", "Narastająco ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrSaldoWn", "Saldo wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrSaldoMa", "Saldo ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))

        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
        DtGrid.AllowSorting = False
    End Sub
    ''' <summary>
    ''' The two print entries carry the tags PRINTDW and PRINTKARTKONTALL, which PVButtonClick
    ''' dispatches on.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Obroty i salda", "PRINTDW", "PRINTDW", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zapisy", "PRINTKARTKONTALL", "PRINTKARTKONTALL", Nothing)
    End Sub
    ''' <summary>
    ''' After the base setup, the Add and Delete toolbar items are turned off; the grid rows are
    ''' computed figures, not stored records.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim lFiltr As CFiltrObrotySalda = Filtr

        MyBase.PVKlawisze()
        MyBase.PVSetEnabledToolStripItem(eToolStripItemType.Add, False)
        MyBase.PVSetEnabledToolStripItem(eToolStripItemType.Delete, False)

    End Sub
    ''' <summary>
    ''' Supplies the filter dialog for this grid; its result is read back through Filtr as a
    ''' CFiltrObrotySalda.
    ''' </summary>
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        PVGetFormFiltr = New frmFiltrObrotySalda
    End Function
    ''' <summary>
    ''' Dispatches toolbar tags; any tag not handled here falls through to the base form.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Dim lCounter As Integer = 1
        Dim lDataTable As DataTable
        Dim lDataRow As DataRow
        Dim lObrotyKontaKs As CObrotyKontaKs
        Dim lRet As New CRet
        Dim lRecno As Integer
        Dim lNrKonta As String = ""
        Dim lKonto As CKonto
        Dim lFiltr As CFiltrKartotekaKonta

        Select Case lStrButtonTag
            ' OPEN looks up the current row's account by number and, if it exists (Id > 0), opens
            ' the ledger filter dialog preset to that account. The span runs from the user's BO
            ' period to the user's current period, taken from the user's configuration rather than
            ' from this form's filter. The dialog's OK is handled in
            ' fFiltrKartotekaKonta_PVFormEvent.
            Case Is = "OPEN"
                lRecno = DtGrid.CurrentRowIndex
                If lRecno < 0 Then Exit Sub
                If Not IsNothing(BaseDataView.Item(lRecno)) Then
                    lNrKonta = BaseDataView.Item(lRecno)("NrKontaValue")
                    lKonto = New CKonto("", lNrKonta)
                    If lKonto.Id > 0 Then
                        lFiltr = New CFiltrKartotekaKonta(lKonto, ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres, ObjApp.CurrentUser.Config.Okres)
                        lFiltr.FiltrOkres.OkresOd = New COkres(ObjApp.CurrentUser.Config.Okres.OkresBo.Id)
                        lFiltr.FiltrOkres.OkresDo = New COkres(ObjApp.CurrentUser.Config.Okres.Id)
                        fFiltrKartotekaKonta = New frmFiltrKartotekaKonta
                        fFiltrKartotekaKonta.Item = lFiltr
                        fFiltrKartotekaKonta.Show()
                        fFiltrKartotekaKonta.PVSetFocus("DEFAULT")
                    End If
                End If

            ' SPROBROTY rebuilds tbObrotyKontKs from tbZapisy. After confirmation every stored
            ' amount is zeroed, then one sum per period and account is written back. The
            ' confirmation states that no postings may be made at other workstations while it
            ' runs.
            Case Is = "SPROBROTY"
                If MsgBox("Funkcja kontroli obrotów wymaga aby w trakcie jej trwania nie dokonywano zapisów księgowych na innych stanowiskach! " & vbNewLine & _
                      "Wykonać kontrolę obrotów ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, _
                     "Kontrola obrotów") = MsgBoxResult.No Then Exit Sub
                Cursor.Current = Cursors.WaitCursor
                fProgress = New frmProgress
                fProgress.ItemProgress = New CProgress(0, "Sprawdzanie ...", "Postęp")
                fProgress.AllowCancel = False
                fProgress.Show()

                ' Zeroing first means account/period pairs that no longer have entries end at
                ' zero. If the loop below stops early, the pairs not yet reached also stay at
                ' zero.
                ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE tbObrotyKontKs SET KwotaWn = 0, KwotaMa = 0")

                lDataTable = ObjApp.Db.GetDataTableBySql("SELECT tbZapisy.IdOkresu, tbZapisy.IdKonta, tbKonta.NrKontaValue, " & _
                             "SUM(tbZapisy.KwotaWn) AS KwotaWn, SUM(tbZapisy.KwotaMa) AS KwotaMa " & _
                             "FROM tbZapisy INNER JOIN tbKonta ON tbZapisy.IdKonta = tbKonta.Id " & _
                             "GROUP BY tbZapisy.IdOkresu, tbZapisy.IdKonta, tbKonta.NrKontaValue " & _
                             "ORDER BY tbKonta.NrKontaValue, tbZapisy.IdOkresu")
                lCounter = 0
                Dim lRecCount As Integer = lDataTable.Rows.Count
                For Each lDataRow In lDataTable.Rows
                    lCounter = lCounter + 1
                    lKonto = Nothing
                    ' The account is loaded by id; it supplies the number shown in the progress
                    ' text and the account of a new record.
                    lKonto = New CKonto(CInt(lDataRow("IdKonta")), 0)
                    ' Percent is the counter over the total times 100, rounded by CInt: row 3 of 8
                    ' gives 37.5, shown as 38.
                    fProgress.ItemProgress = New CProgress(CInt(lCounter / lRecCount * 100), "Sprawdzanie ... (" & lCounter & " z " & lRecCount & ") " & lKonto.NrKonta, "Postęp")

                    lObrotyKontaKs = Nothing
                    ' Loads the stored record for this period and account. Id 0 means none exists,
                    ' so the new record is given its period and account before Save.
                    lObrotyKontaKs = New CObrotyKontaKs(CInt(lDataRow("IdOkresu")), lKonto.Id)
                    If lObrotyKontaKs.Id = 0 Then
                        lObrotyKontaKs.Okres = New COkres(CInt(lDataRow("IdOkresu")))
                        lObrotyKontaKs.Konto = lKonto
                    End If
                    lObrotyKontaKs.KwotaWn = CDec(lDataRow("KwotaWn"))
                    lObrotyKontaKs.KwotaMa = CDec(lDataRow("KwotaMa"))
                    lRet = lObrotyKontaKs.Save
                    ' The first failed save shows its message and stops the run.
                    If Not lRet.BResult Then
                        lRet.MessageBox("Kontrola obrotów kont", MsgBoxStyle.Information)
                        Exit For
                    End If
                    If fProgress.CancelPresed Then Exit For
                Next
                ' The progress form is closed and released however the loop ended, then the grid
                ' is refilled to show the rebuilt figures.
                If Not IsNothing(fProgress) Then fProgress.Close()
                fProgress = Nothing
                FillDataGrid()
                Cursor.Current = Cursors.Default

            ' PRINTDW opens the print options dialog; its OK is handled in
            ' fPrintObrotySalda_PVFormEvent.
            Case Is = "PRINTDW"
                fPrintObrotySalda = New frmPrintObotySalda
                fPrintObrotySalda.Item = New CPrintObrotySalda
                fPrintObrotySalda.Show()
                ' The "only with entries" option is disabled for the synthetic view.
                Select Case CType(Filtr, CFiltrObrotySalda).RodzajKont
                    Case Is = CKonto.eRodzajKonta.Syntetyczne
                        fPrintObrotySalda.ChkTylkoZZapisami.Enabled = False
                    Case Is = CKonto.eRodzajKonta.Analityczne
                    Case Is = CKonto.eRodzajKonta.AnalityczneAll
                End Select
                fPrintObrotySalda.PVSetFocus("DEFAULT")

            ' PRINTKARTKONTALL prepares printing of account entries for the filter's period; the
            ' choice comes back through fPrintKartKontAll_PVFormEvent.
            Case Is = "PRINTKARTKONTALL"
                Dim lPrintKartKontAll As New CPrintKartKontAll()
                lPrintKartKontAll.Okres = CType(Filtr, CFiltrObrotySalda).Okres
                fPrintKartKontAll = New frmPrintKartKontAll()
                fPrintKartKontAll.Item = lPrintKartKontAll
                fPrintKartKontAll.Show()
                fPrintKartKontAll.PVSetFocus("")

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub
    ''' <summary>
    ''' Shows the closing balance of the selected row below the grid, computed from its cumulative
    ''' WrNarWn/WrNarMa through CWnMa.Saldo. With no current row, an empty CWnMa is used and the
    ''' label reads just "Saldo: ".
    ''' </summary>
    Private Sub FillBottomControls()
        Dim lKwota As Decimal = 0
        Dim lKwota1 As Decimal = 0
        Dim lWnMa As New CWnMa
        If DtGrid.CurrentRowIndex >= 0 Then
            lKwota = CDec(BaseDataView.Item(DtGrid.CurrentRowIndex)("WrNarWn"))
            lKwota1 = CDec(BaseDataView.Item(DtGrid.CurrentRowIndex)("WrNarMa"))
            LblSaldo.Text = "Saldo konta: " & BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKonta") & " " & _
                            BaseDataView.Item(DtGrid.CurrentRowIndex)("Nazwa")
            lWnMa = New CWnMa(lKwota, lKwota1)
        Else
            LblSaldo.Text = "Saldo: "
        End If
        TxtWn.Text = Format(lWnMa.Saldo(CWnMa.eStrona.Default).KwotaWn, "### ### ##0.00")
        TxtMa.Text = Format(lWnMa.Saldo(CWnMa.eStrona.Default).KwotaMa, "### ### ##0.00")
    End Sub
    ''' <summary>
    ''' Keeps the bottom balance in step with the selection and with each grid refill.
    ''' </summary>
    Private Sub frmObrotySalda_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent

        Select Case e.EventType
            Case Is = CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
                FillBottomControls()
            Case Is = CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                FillBottomControls()
        End Select

    End Sub
    ''' <summary>
    ''' Hides the options dialog and, on OK, builds the report class that matches the filter's
    ''' account kind from mvarDataSet, so the report uses the last grid load rather than a new
    ''' query. The synthetic report always gets TylkoZZapisami False, in line with the checkbox
    ''' disabled in PVButtonClick. The field is cleared for every event.
    ''' </summary>
    Private Sub fPrintObrotySalda_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPrintObrotySalda.PVFormEvent
        Dim lItem As CPrintObrotySalda = e.Item
        Dim lFiltr As CFiltrObrotySalda = Filtr
        Dim lReport As CBaseReportObrotySaldaDw

        fPrintObrotySalda.Hide()
        Select Case e.Event
            Case Is = CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Select Case CType(Filtr, CFiltrObrotySalda).RodzajKont
                    Case Is = CKonto.eRodzajKonta.Syntetyczne
                        lReport = New CReportObrotySaldaDwSynt(Filtr, mvarDataSet)
                        lReport.TylkoZZapisami = False
                        lReport.ObrNarBezBo = lItem.ObrNarBezBo
                        ' Each report form is shown before SetReport is called on it.
                        Dim lForm As New frmBaseReport()
                        lForm.Show()
                        lForm.SetReport(lReport)
                    Case Is = CKonto.eRodzajKonta.Analityczne
                        lReport = New CReportObrotySaldaDwAnal(Filtr, mvarDataSet)
                        lReport.TylkoZZapisami = lItem.TylkoZZapisami
                        lReport.ObrNarBezBo = lItem.ObrNarBezBo
                        Dim lForm As New frmBaseReport()
                        lForm.Show()
                        lForm.SetReport(lReport)
                    Case Is = CKonto.eRodzajKonta.AnalityczneAll
                        lReport = New CReportObrotySaldaDwAll(Filtr, mvarDataSet)
                        lReport.TylkoZZapisami = lItem.TylkoZZapisami
                        lReport.ObrNarBezBo = lItem.ObrNarBezBo
                        Dim lForm As New frmBaseReport()
                        lForm.Show()
                        lForm.SetReport(lReport)
                End Select
        End Select
        fPrintObrotySalda = Nothing
    End Sub
    ''' <summary>
    ''' On OK, the shared ledger form from ObjApp receives the chosen filter and is shown, refilled
    ''' and focused. The field is cleared for every event.
    ''' </summary>
    Private Sub fFiltrKartotekaKonta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrKartotekaKonta.PVFormEvent
        Select Case e.Event
            Case Is = CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fKartotekaKonta.Filtr = e.Item
                ObjApp.fKartotekaKonta.Show()
                ObjApp.fKartotekaKonta.FillDataGrid()
                ObjApp.fKartotekaKonta.Focus()
                Cursor.Current = Cursors.Default
        End Select
        fFiltrKartotekaKonta = Nothing
    End Sub
    ''' <summary>
    ''' On OK, the options dialog is closed, the report is chosen by Sposob (synthetic or analytic)
    ''' and it is shown. The field is cleared only when the CLOSE event arrives.
    ''' </summary>
    Private Sub fPrintKartKontAll_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPrintKartKontAll.PVFormEvent
        Dim lReport As CBaseReport = Nothing
        Select Case e.Event
            Case Is = CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lItem As CPrintKartKontAll = e.Item
                fPrintKartKontAll.Close()
                Select Case lItem.Sposob
                    Case CPrintKartKontAll.eSposob.Syntetycznie
                        lReport = New CReportKartKontAllSynt(lItem)
                    Case CPrintKartKontAll.eSposob.Analitycznie
                        lReport = New CReportKartKontAllAnal(lItem)
                End Select
                Dim lForm As New frmBaseReport()
                lForm.Show()
                lForm.SetReport(lReport)
            Case Is = CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPrintKartKontAll = Nothing
        End Select
    End Sub
End Class
