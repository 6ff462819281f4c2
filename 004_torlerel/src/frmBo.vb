' Shows, for the period chosen in a CFiltrBo2 filter, a grid of accounts with Wn/Ma amounts summed
' from tbZapisy, and handles the BO documents behind those amounts. PVGetDataTable builds the grid
' data through PVGetDataSet. After each fill, FillBoSumy reads the period totals, and those totals
' enable or disable the posting command through PVOnBaseMnuStripOpening. PVButtonClick dispatches
' menu tags: it opens, deletes, prints or posts documents, or runs CImportFromLastYear against the
' previous year's database. Child forms and the importer are held in WithEvents fields, so their
' events can refresh the grid and move focus back to the affected account row.
Imports System.Data.SqlClient

''' <summary>
''' Grid form built on frmBaseDataGrid; the overrides below supply its SQL, columns, data table,
''' menus and item forms.
''' </summary>
Public NotInheritable Class frmBo
    Inherits torlerel.frmBaseDataGrid

    ''' <summary>
    ''' Set while a frmBoRozrach window is open; its close event refreshes this grid and clears the
    ''' field.
    ''' </summary>
    Private WithEvents fBoRozrach As frmBoRozrach

    ''' <summary>
    ''' Progress window shared with ObjImportFromLastYear_Status; it is assigned only while an
    ''' import runs and reset to Nothing after it, so status events outside that window are ignored.
    ''' </summary>
    Private fProgressBo As frmProgress
    ''' <summary>
    ''' Assigned only for the length of an AktBoKontKs call, so its Status events can reach the
    ''' progress form; set to Nothing afterwards.
    ''' </summary>
    Private WithEvents ObjImportFromLastYear As CImportFromLastYear
    ''' <summary>
    ''' Column used in the ORDER BY of PVSqlCommand; the SortChanged event switches it between
    ''' NrKontaValue and NazwaKonta.
    ''' </summary>
    Private lStrOrderByFieldName As String = "NrKontaValue"
    ''' <summary>
    ''' NrKontaValue of the last selected row, remembered on CurrentRowChange so focus can be
    ''' restored after a sort; empty when no row could be read.
    ''' </summary>
    Private mvarCurrentNrKontaValue As String = ""
    ''' <summary>
    ''' DataSet from the last PVGetDataTable call, holding tbKonta and tbObrotyiSalda; the print
    ''' reports receive this object, so a printout matches the last grid load.
    ''' </summary>
    Private mvarDataSet As DataSet
    Private WithEvents fDokumentKsiegowy As frmDokumentKsiegowy

    ''' <summary>
    ''' Period totals written by FillBoSumy; the KSIEGI menu item is enabled only while the two are
    ''' equal.
    ''' </summary>
    Private mvarSumaWn As Decimal = 0
    Private mvarSumaMa As Decimal = 0


    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Access to this form is checked against the Bo security role on the application database.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Bo)

    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjCommand As New CSqlCommand
            Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)

            If lObjFiltr.FiltrKontoSl.Is Then
                lObjCommand.Command = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.IdSlownika, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.IdParent, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, ISNULL(v_bo.KwotaWn, 0) AS BoWn, ISNULL(v_bo.KwotaMa, 0) AS BoMa, ISNULL(v_biezace.KwotaWn, 0) AS BiezaceWn, ISNULL(v_biezace.KwotaMa, 0) AS BiezaceMa, ISNULL(v_nar.KwotaWn, 0) AS NarastajacoWn, ISNULL(v_nar.KwotaMa, 0) AS NarastajacoMa "
                lObjCommand.From = " FROM V_KONTA_ALL LEFT OUTER JOIN (SELECT Id, IdPozycjiSlownika, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa FROM v_obroty_all_sl WHERE RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo GROUP BY Id, IdPozycjiSlownika) v_nar ON V_KONTA_ALL.Id = v_nar.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_nar.IdPozycjiSlownika LEFT OUTER JOIN " & _
                                 " (SELECT Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_sl WHERE RokMiesiac = @RokMiesiacDo) v_biezace ON V_KONTA_ALL.Id = v_biezace.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_biezace.IdPozycjiSlownika LEFT OUTER JOIN " & _
                                 " (SELECT Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_sl WHERE RokMiesiac = @RokMiesiacOd) v_bo ON V_KONTA_ALL.Id = v_bo.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_bo.IdPozycjiSlownika "
                lObjCommand.OrderBy = "ORDER BY V_KONTA_ALL." & lStrOrderByFieldName
            Else
                lObjCommand.Command = "SELECT tbKonta.Id, tbKonta.IdSlownika, NULL AS IdPozycjiSlownika, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta, tbKonta.Nazwa AS NazwaKonta, SUM(tbObrotyKontKs.KwotaWn) AS BoWn, SUM(tbObrotyKontKs.KwotaMa) AS BoMa"
                ' LEFT(x, LEN(account value)) makes the join a prefix match, so an account's sums
                ' include the rows of all accounts numbered below it.
                lObjCommand.From = "FROM  tbKonta LEFT OUTER JOIN tbObrotyKontKs ON tbKonta.NrKontaValue = LEFT(tbObrotyKontKs.NrKontaValue, LEN(tbKonta.NrKontaValue))"
                lObjCommand.WhereItems.Add("tbObrotyKontKs.RokMiesiac = @RokMiesiacDo")
                lObjCommand.GroupBy = "GROUP BY tbKonta.Id, tbKonta.IdSlownika, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta, tbKonta.Nazwa"
                lObjCommand.OrderBy = "ORDER BY tbKonta." & lStrOrderByFieldName
            End If


            ' This caption is set every time the command is built; PVKlawisze later replaces it
            ' through SetCaptionText with the open/closed wording.
            Me.Text = "Bilans otwarcia " & CStr(CInt(lObjFiltr.Okres.Rok)) & " " & lObjFiltr.Okres.StatusAsText

            Return lObjCommand
        End Get
    End Property


    ''' <summary>
    ''' The field names must match the columns that PVGetDataSet creates in tbObrotyiSalda
    ''' (ObrotyWn, ObrotyMa, SaldoWn, SaldoMa), not the columns of PVSqlCommand. The two text
    ''' columns are the ones flagged True in the last argument.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        lObjColumns.Add(New CFormDataGridColumn("NrKonta", "Nr konta", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKonta", "Nazwa konta", 300, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("ObrotyWn", "Kwota wn", 100, HorizontalAlignment.Right, "### ### ##0.00", False))
        lObjColumns.Add(New CFormDataGridColumn("ObrotyMa", "Kwota ma", 100, HorizontalAlignment.Right, "### ### ##0.00", False))
        lObjColumns.Add(New CFormDataGridColumn("SaldoWn", "Saldo wn", 100, HorizontalAlignment.Right, "### ### ##0.00", False))
        lObjColumns.Add(New CFormDataGridColumn("SaldoMa", "Saldo ma", 100, HorizontalAlignment.Right, "### ### ##0.00", False))
        ' The grid starts read-only; PVKlawisze later sets IsEditable from the period status.
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
    End Sub

    ''' <summary>
    ''' Rebuilds the whole DataSet and caches it in mvarDataSet before returning its tbObrotyiSalda
    ''' table. The fallback to an empty DataTable means the base grid always gets a table object.
    ''' </summary>
    Protected Overrides Function PVGetDataTable() As DataTable
        mvarDataSet = PVGetDataSet()
        Dim lTableObroty As DataTable = mvarDataSet.Tables("tbObrotyiSalda")
        If IsNothing(lTableObroty) Then lTableObroty = New DataTable

        Return lTableObroty
    End Function

    ''' <summary>
    ''' Returns the cached DataSet as it is, without running any query.
    ''' </summary>
    Private Function PVGetExistingDataSet() As DataSet
        Return mvarDataSet
    End Function

    ''' <summary>
    ''' Hides the New commands, because documents are created only through OPEN on an account row.
    ''' The tags passed here (PRINT, KSIEGI, AKTBOZW, AKTBOROZR, AKTBOSELECTED) are the ones
    ''' PVButtonClick matches.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        BaseToolStripBtNew.Visible = False
        BaseToolStripMnuItemNew.Visible = False
        PVAddToolStripDropDownItem(BaseToolStripBtPrint.DropDown, "Drukuj", "PRINT", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripBtExt.DropDown, "Zaksięguj bilans otwarcia", "KSIEGI", "KSIEGI", CApp.GetResIcon("Ksieguj16"))
        PVAddToolStripDropDownItem(BaseToolStripBtExt.DropDown, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripBtExt.DropDown, "Aktualizuj BO kont zwykłych", "AKTBOZW", "AKTBOZW", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripBtExt.DropDown, "Aktualizuj BO kont rozrachunkowych", "AKTBOROZR", "AKTBOROZR", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripBtExt.DropDown, "Aktualizuj BO zaznaczonego konta", "AKTBOSELECTED", "AKTBOSELECTED", Nothing)
    End Sub


    ''' <summary>
    ''' Runs each time the menu opens, so the enabled states follow the current filter and the
    ''' totals from the last FillBoSumy.
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As System.Windows.Forms.ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)
        ' Posting needs an Otwarty period and equal Wn/Ma totals. For example, 1500.00 against
        ' 1499.99 keeps KSIEGI disabled.
        PVSetEnabledToolStripItem(BaseToolStripExt, "KSIEGI", lObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty And mvarSumaWn = mvarSumaMa)
        ' The three update commands share one rule: AktOkres.Index must be above 0, and the
        ' filtered period must be Otwarty.
        PVSetEnabledToolStripItem(BaseToolStripExt, "AKTBOZW", ObjApp.Ewidencja.AktOkres.Index > 0 And lObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty)
        PVSetEnabledToolStripItem(BaseToolStripExt, "AKTBOROZR", ObjApp.Ewidencja.AktOkres.Index > 0 And lObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty)
        PVSetEnabledToolStripItem(BaseToolStripExt, "AKTBOSELECTED", ObjApp.Ewidencja.AktOkres.Index > 0 And lObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty)
    End Sub

    ''' <summary>
    ''' Re-applies the button and caption state. FillBoSumy calls it after every grid fill.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)

        MyBase.PVKlawisze()

        If Not IsNothing(lObjFiltr) Then
            ' Grid editing and form editing both follow the period status: only an Otwarty period
            ' can be edited.
            DtGrid.IsEditable = lObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty
            IsEditable = lObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty
        End If

        ' Hidden again here because the base PVKlawisze may make these controls visible.
        BaseToolStripBtNew.Visible = False
        BaseToolStripMnuItemNew.Visible = False

        PVSetEnabledToolStripItem(eToolStripItemType.Add, False)
        ' Open is allowed in any period status, so documents can be viewed read-only; Delete also
        ' requires an Otwarty period.
        PVSetEnabledToolStripItem(eToolStripItemType.Open, DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(eToolStripItemType.Delete, lObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty And DtGrid.CurrentRowIndex >= 0)

        ' The caption shows the year from Okres.Rok converted to Integer, and "Otwarty" or
        ' "Zamknięty" taken from IsEditable set above.
        SetCaptionText("Bilans otwaria roku " & CStr(CInt(lObjFiltr.Okres.Rok)) & " (" & IIf(IsEditable = True, "Otwarty", "Zamknięty") & ")")

    End Sub

    ''' <summary>
    ''' Text is assigned only when it differs, so calling PVKlawisze repeatedly does not keep
    ''' resetting the form title.
    ''' </summary>
    Private Sub SetCaptionText(ByVal lStrText As String)
        If Not Me.Text = lStrText Then
            Me.Text = lStrText
        End If
    End Sub


    ''' <summary>
    ''' A filter set by the caller before Load is kept; otherwise one is created from the period
    ''' OkresBo in the user's configuration.
    ''' </summary>
    Private Sub frmBo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsNothing(Filtr) Then Filtr = New CFiltrBo2(ObjApp.CurrentUser.Config.Okres.OkresBo)
    End Sub

    ''' <summary>
    ''' Builds the grid data in memory in four steps. It creates the empty tbObrotyiSalda schema,
    ''' loads the account list chosen by RodzajKont, and copies it into tbObrotyiSalda in
    ''' NrKontaValue order. It then loads tbZapisy sums for the filter month and fills each account
    ''' row by prefix matching against them. Both tables go into a new DataSet.
    ''' </summary>
    Private Function PVGetDataSet() As DataSet
        Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)
        Dim lObjDataSet As DataSet
        Dim lTableKonta As DataTable = Nothing
        Dim lTableObroty As New DataTable("tbObrotyiSalda")
        Dim lObjRow As DataRow
        Dim lObjView As DataView
        Dim lCommand As CSqlCommand
        Dim lTableZapisy As DataTable
        Dim lPrefixNrKontaValue As String
        Dim i As Integer
        Dim lObjWnMa As CWnMa
        Dim lSumaWn As Decimal
        Dim lSumaMa As Decimal
        Dim lSumaWnRozrach As Decimal
        Dim lSumaMaRozrach As Decimal

        ' Rozrachunki and Anal carry the account flags copied from the plan; the four decimal
        ' columns are filled in the summing loop below.
        lTableObroty.Columns.Add(New DataColumn("Id", System.Type.GetType("System.Int32")))
        lTableObroty.Columns.Add(New DataColumn("IdParent", System.Type.GetType("System.Int32")))
        lTableObroty.Columns.Add(New DataColumn("NrKontaValue", System.Type.GetType("System.String")))
        lTableObroty.Columns.Add(New DataColumn("NrKonta", System.Type.GetType("System.String")))
        lTableObroty.Columns.Add(New DataColumn("NazwaKonta", System.Type.GetType("System.String")))
        lTableObroty.Columns.Add(New DataColumn("Rozrachunki", System.Type.GetType("System.Int16")))
        lTableObroty.Columns.Add(New DataColumn("Anal", System.Type.GetType("System.Int32")))
        lTableObroty.Columns.Add(New DataColumn("ObrotyWn", System.Type.GetType("System.Decimal")))
        lTableObroty.Columns.Add(New DataColumn("ObrotyMa", System.Type.GetType("System.Decimal")))
        lTableObroty.Columns.Add(New DataColumn("SaldoWn", System.Type.GetType("System.Decimal")))
        lTableObroty.Columns.Add(New DataColumn("SaldoMa", System.Type.GetType("System.Decimal")))

        'pobieranie planu kont
        If lObjFiltr.RodzajKont = CKonto.eRodzajKonta.Syntetyczne Then
            ' Syntetyczne: only top-level accounts (IdParent IS NULL). The self-join sets Anal to
            ' 1 when no child exists, because a NULL tbKonta_1.Id falls to ELSE. DISTINCT
            ' collapses the repeated rows that a parent with several children would otherwise
            ' produce.
            lCommand = New CSqlCommand
            lCommand.Command = "SELECT DISTINCT tbKonta.Id AS Id, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta, tbKonta.Nazwa, tbKonta.Rozrachunkowe, CASE WHEN tbKonta_1.Id > 0 THEN 0 ELSE 1 END AS Anal "
            lCommand.From = "FROM tbKonta LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.Id = tbKonta_1.IdParent "
            lCommand.OrderBy = "ORDER BY tbKonta.NrKontaValue"
            lCommand.WhereItems.Add("tbKonta.IdParent IS NULL")
            ' Zespol limits accounts by NrKonta prefix, with quotes doubled. For example, Zespol
            ' "20" adds LEFT(tbKonta.NrKonta,2) = '20'.
            If Not lObjFiltr.Zespol = "" Then lCommand.WhereItems.Add("LEFT(tbKonta.NrKonta," & Len(lObjFiltr.Zespol) & ") = '" & Replace(lObjFiltr.Zespol, "'", "''") & "'")
            lTableKonta = ObjApp.Db.GetDataTable(lCommand)
        ElseIf lObjFiltr.RodzajKont = CKonto.eRodzajKonta.AnalityczneAll Then
            ' AnalityczneAll: every account in tbKonta, whatever its level, with the same Anal
            ' flag and Zespol filter.
            lCommand = New CSqlCommand
            lCommand.Command = "SELECT DISTINCT tbKonta.Id AS Id, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta, tbKonta.Nazwa, tbKonta.Rozrachunkowe, CASE WHEN tbKonta_1.Id > 0 THEN 0 ELSE 1 END AS Anal "
            lCommand.From = "FROM tbKonta LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.Id = tbKonta_1.IdParent "
            lCommand.OrderBy = "ORDER BY tbKonta.NrKontaValue"
            If Not lObjFiltr.Zespol = "" Then lCommand.WhereItems.Add("LEFT(tbKonta.NrKonta," & Len(lObjFiltr.Zespol) & ") = '" & Replace(lObjFiltr.Zespol, "'", "''") & "'")

            lTableKonta = ObjApp.Db.GetDataTable(lCommand)
            ' The dictionary rows are added only when SlownikiAll is set and its value is Yes.
            ' They are V_KONTA_ALL rows with both IdSlownika and IdPozycjiSlownika above 0.
            If lObjFiltr.SlownikiAll.Is And lObjFiltr.SlownikiAll.Value = CApp.YesNo.Yes Then
                lCommand = New CSqlCommand
                lCommand.Command = "SELECT DISTINCT V_KONTA_ALL.Id AS Id, V_KONTA_ALL.IdParent, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta AS Nazwa, tbKonta_1.Rozrachunkowe, CASE WHEN tbKonta_1.Id > 0 THEN 0 ELSE 1 END AS Anal "
                lCommand.From = "FROM V_KONTA_ALL LEFT OUTER JOIN tbKonta AS tbKonta_1 ON V_KONTA_ALL.Id = tbKonta_1.IdParent "
                lCommand.WhereItems.Add("V_KONTA_ALL.IdSlownika > 0 ")
                lCommand.WhereItems.Add("V_KONTA_ALL.IdPozycjiSlownika > 0 ")
                lCommand.OrderBy = "ORDER BY V_KONTA_ALL.NrKontaValue"
                If Not lObjFiltr.Zespol = "" Then lCommand.WhereItems.Add("LEFT(V_KONTA_ALL.NrKonta," & Len(lObjFiltr.Zespol) & ") = '" & Replace(lObjFiltr.Zespol, "'", "''") & "'")
                Dim lTableSlownikiAll As DataTable
                lTableSlownikiAll = ObjApp.Db.GetDataTable(lCommand)
                ' The dictionary rows are merged into the plan, and the sorted view built below
                ' places them among the plan accounts by NrKontaValue.
                lTableKonta.Merge(lTableSlownikiAll)
                lTableKonta.DefaultView.Sort = "NrKontaValue"
            End If

        ElseIf lObjFiltr.RodzajKont = CKonto.eRodzajKonta.Slownikowe Then
            ' Slownikowe: the dictionary positions of the single account chosen in FiltrKontoSl.
            ' Every row is given Anal = 1.
            lCommand = New CSqlCommand
            lCommand.Command = "SELECT DISTINCT V_KONTA_ALL.Id, V_KONTA_ALL.IdParent, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta AS Nazwa, tbKonta.Rozrachunkowe, 1 AS Anal"
            lCommand.From = "FROM  V_KONTA_ALL LEFT OUTER JOIN tbKonta AS tbKonta_1 ON V_KONTA_ALL.IdParent = tbKonta_1.Id LEFT OUTER JOIN tbKonta ON V_KONTA_ALL.Id = tbKonta.Id"
            lCommand.OrderBy = "V_KONTA_ALL.NrKontaValue"
            lCommand.WhereItems.Add("V_KONTA_ALL.Id = " & lObjFiltr.FiltrKontoSl.Konto.Id)
            lCommand.WhereItems.Add("V_KONTA_ALL.IdPozycjiSlownika > 0 ")
            If Not lObjFiltr.Zespol = "" Then lCommand.WhereItems.Add("LEFT(V_KONTA_ALL.NrKonta," & Len(lObjFiltr.Zespol) & ") = '" & Replace(lObjFiltr.Zespol, "'", "''") & "'")
            lTableKonta = ObjApp.Db.GetDataTable(lCommand)
        End If
        ' Named so that the returned DataSet holds this table as tbKonta next to tbObrotyiSalda.
        lTableKonta.TableName = "tbKonta"

        ' The view sorts by NrKontaValue, so grid rows come out in account-number order whichever
        ' query produced them.
        lObjView = New DataView(lTableKonta, "", "NrKontaValue", DataViewRowState.OriginalRows)
        'pusta tabela obrotów
        For i = 0 To lObjView.Count - 1
            lObjRow = lTableObroty.NewRow
            lObjRow("Id") = lObjView(i)("Id")
            lObjRow("IdParent") = lObjView(i)("IdParent")
            lObjRow("NrKontaValue") = lObjView(i)("NrKontaValue")
            lObjRow("NrKonta") = lObjView(i)("NrKonta")
            lObjRow("NazwaKonta") = lObjView(i)("Nazwa")
            lObjRow("Rozrachunki") = lObjView(i)("Rozrachunkowe")
            lObjRow("Anal") = lObjView(i)("Anal")
            lTableObroty.Rows.Add(lObjRow)
        Next i
        ' Accepting here leaves every row Unchanged before the amounts are written; each row is
        ' accepted again after its amounts are set.
        lTableObroty.AcceptChanges()

        'pobieranie zapisów
        lCommand = New CSqlCommand
        ' One row per account and NrKontaValue, with Wn and Ma summed for the single month in
        ' Okres.RokMiesiac. Rozrachunkowe comes from tbKonta, so the loop below can tell the two
        ' kinds of account apart.
        lCommand.Command = "SELECT tbZapisy.IdKonta AS Id, tbZapisy.NrKontaValue, tbKonta.Rozrachunkowe, SUM(tbZapisy.KwotaWn) AS KwotaWn, SUM(tbZapisy.KwotaMa) AS KwotaMa"
        lCommand.From = "FROM  tbZapisy INNER JOIN tbKonta ON tbZapisy.IdKonta = tbKonta.Id"
        lCommand.GroupBy = "GROUP BY tbZapisy.NrKontaValue, tbZapisy.IdKonta, tbKonta.Rozrachunkowe"
        lCommand.OrderBy = "ORDER BY tbZapisy.NrKontaValue"
        lCommand.WhereItems.Add("RokMiesiac = " & lObjFiltr.Okres.RokMiesiac)

        lTableZapisy = ObjApp.Db.GetDataTable(lCommand)

        'podsumowywanie tabeli obrotów na podstawie numeru konta syntetycznego
        lSumaWn = 0
        lSumaMa = 0
        lSumaMaRozrach = 0
        lSumaWnRozrach = 0


        ' For each grid row, all tbZapisy rows whose NrKontaValue starts with the row's
        ' NrKontaValue are combined. A synthetic account therefore totals its own entries and
        ' those of every sub-account.
        For Each lObjRow In lTableObroty.Rows
            lPrefixNrKontaValue = lObjRow("NrKontaValue")
            LblSuma.Text = "Obliczanie: " & lObjRow("NrKonta")
            ' Lets the status label repaint while the loop is still running.
            Application.DoEvents()
            ' The filter compares the first Len(prefix) characters. For a 3-character prefix, it
            ' is SUBSTRING(NrKontaValue,1,3) = 'prefix'.
            lObjView = New DataView(lTableZapisy, "SUBSTRING(NrKontaValue,1," & Len(lPrefixNrKontaValue) & ") = '" & lPrefixNrKontaValue & "'", "", DataViewRowState.OriginalRows)
            ' The view is only read from, so editing through it is switched off.
            lObjView.AllowDelete = False
            lObjView.AllowEdit = False
            lObjView.AllowNew = False
            lSumaWn = 0
            lSumaMa = 0
            lSumaMaRozrach = 0
            lSumaWnRozrach = 0

            ' Turnover (ObrotyWn/ObrotyMa) is the plain sum of all matching rows, whether the
            ' account is rozrachunkowe or not.
            For i = 0 To lObjView.Count - 1
                lSumaWn += lObjView(i)("KwotaWn")
                lSumaMa += lObjView(i)("KwotaMa")
            Next i

            lObjRow("ObrotyWn") = lSumaWn
            lObjRow("ObrotyMa") = lSumaMa

            lSumaWn = 0
            lSumaMa = 0
            lSumaMaRozrach = 0
            lSumaWnRozrach = 0
            ' Saldo is built differently for each kind of row. Rows of non-rozrachunkowe accounts
            ' are summed first and passed once to CWnMa.Saldo. Each rozrachunkowe row is passed to
            ' CWnMa.Saldo on its own, and its Wn and Ma results are added separately. For example,
            ' (100, 0) and (0, 40) from ordinary accounts go in together as CWnMa(100, 40), while
            ' a rozrachunkowe row (30, 50) goes in alone as CWnMa(30, 50).
            For i = 0 To lObjView.Count - 1
                If lObjView(i)("Rozrachunkowe") = True Then
                    lObjWnMa = New CWnMa(CDec(lObjView(i)("KwotaWn")), CDec(lObjView(i)("KwotaMa")))
                    lSumaWnRozrach = lSumaWnRozrach + CDec(lObjWnMa.Saldo(CWnMa.eStrona.Default).KwotaWn)
                    lSumaMaRozrach = lSumaMaRozrach + CDec(lObjWnMa.Saldo(CWnMa.eStrona.Default).KwotaMa)
                Else
                    lSumaWn += lObjView(i)("KwotaWn")
                    lSumaMa += lObjView(i)("KwotaMa")
                End If
            Next i

            lObjWnMa = New CWnMa(lSumaWn, lSumaMa)

            ' The final saldo per side is the Saldo result of the combined ordinary amounts plus
            ' the accumulated rozrachunkowe saldo for that side.
            lObjRow("SaldoWn") = lObjWnMa.Saldo(CWnMa.eStrona.Default).KwotaWn + lSumaWnRozrach
            lObjRow("SaldoMa") = lObjWnMa.Saldo(CWnMa.eStrona.Default).KwotaMa + lSumaMaRozrach
            lObjRow.AcceptChanges()
        Next

        ' Both tables go into one DataSet, so the print reports can read the account plan and the
        ' computed amounts together.
        lObjDataSet = New DataSet
        lObjDataSet.Tables.Add(lTableKonta)
        lObjDataSet.Tables.Add(lTableObroty)

        Return lObjDataSet

    End Function

    ''' <summary>
    ''' Handles menu and toolbar commands by tag. Tags not listed here go to the base class.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)
        Dim lObjReport As CBaseReportBo2 = Nothing
        Dim lForm As frmBaseReport
        Dim lKonto As CKonto
        Dim lRet As New CRet
        Dim lDokument As CDokumentKsiegowy
        Dim lStrNrKonta As String = ""

        Dim lColEdit As Microsoft.VisualBasic.Collection

        Dim lBoAkt As Boolean = False


        Application.DoEvents()

        lObjFiltr = CType(Filtr, CFiltrBo2)

        Select Case lStrButtonTag

            ' OPEN works only when lKonto.Analityczne is true. A rozrachunkowe account opens the
            ' frmBoRozrach window for the period and account. Any other account opens its existing
            ' BO document for the period, or a new unsaved one.
            Case "OPEN"
                If Not DtGrid.CurrentRowIndex < 0 Then
                    lKonto = New CKonto
                    lStrNrKonta = BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKonta")
                    If lKonto.FillByNrKonta(lStrNrKonta).BResult Then
                        If lKonto.Analityczne Then
                            If lKonto.Analityczne And lKonto.Rozrachunkowe Then
                                ' Stored in the WithEvents field, so closing the window triggers
                                ' fBoRozrach_PVFormEvent, which refreshes the grid.
                                fBoRozrach = New frmBoRozrach
                                fBoRozrach.Filtr = New CFiltrBoRozrach(lObjFiltr.Okres, lKonto)
                                fBoRozrach.Show()
                                ' The grid of the new form is filled only after Show.
                                fBoRozrach.FillDataGrid()
                            Else
                                lDokument = GetDokument(lObjFiltr.Okres.Id, lKonto)
                                ' When no document exists, an in-memory document is built.
                                ' CreateNewDokumentBo returns Nothing, after showing a message,
                                ' when no register has the Bo role.
                                If IsNothing(lDokument) Then lDokument = CreateNewDokumentBo(lKonto)
                                If IsNothing(lDokument) Then Exit Select

                                ' Stored in the WithEvents field, so saving the document refreshes
                                ' this grid and returns focus to the account row.
                                fDokumentKsiegowy = New frmDokumentKsiegowy
                                fDokumentKsiegowy.Item = lDokument
                                fDokumentKsiegowy.Show()
                                fDokumentKsiegowy.PVSetFocus("ListVPozycje")
                            End If

                        Else
                            MsgBox("Bilans otwarcia można wprowadzać tylko na konta najniższego poziomu!", MsgBoxStyle.Information, "Bilans otwarcia")
                        End If
                    End If
                End If

            ' DELETE follows the same account checks as OPEN. A rozrachunkowe account opens
            ' frmBoRozrach instead of deleting anything. Any other account needs an existing
            ' document and a Yes answer.
            Case "DELETE"
                If Not DtGrid.CurrentRowIndex < 0 Then
                    lKonto = New CKonto
                    lStrNrKonta = BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKonta")
                    If lKonto.FillByNrKonta(lStrNrKonta).BResult Then
                        If lKonto.Analityczne Then
                            If lKonto.Analityczne And lKonto.Rozrachunkowe Then
                                fBoRozrach = New frmBoRozrach
                                fBoRozrach.Filtr = New CFiltrBoRozrach(lObjFiltr.Okres, lKonto)
                                fBoRozrach.Show()
                                fBoRozrach.FillDataGrid()
                            Else
                                lDokument = GetDokument(lObjFiltr.Okres.Id, lKonto)
                                If Not IsNothing(lDokument) Then
                                    If MsgBox("Usunąć bilans otwarcia konta: " & lKonto.NrKonta & " ?", MsgBoxStyle.YesNo, "Usuwanie BO konta") = MsgBoxResult.Yes Then
                                        ' The delete runs inside the document's own transaction:
                                        ' commit on success, rollback and show the CRet message on
                                        ' failure.
                                        lDokument.BeginTrans()
                                        lRet = lDokument.Delete
                                        If lRet.BResult Then
                                            lDokument.CommitTrans()
                                            FillDataGrid()
                                            ' After the refill, row indexes change, so the account
                                            ' row is found again by NrKontaValue.
                                            SetFocusRow(FindRowInDataView("NrKontaValue", lKonto.NrKontaValue))
                                        Else
                                            lDokument.RollbackTrans()
                                            lRet.MessageBox("Usuwanie dokumentu BO", MsgBoxStyle.Information)
                                            lDokument = Nothing
                                        End If
                                    End If
                                End If
                            End If

                        Else
                            MsgBox("Bilans otwarcia można usunąć tylko na kontach najniższego poziomu!", MsgBoxStyle.Information, "Bilans otwarcia")
                        End If
                    End If
                End If

            ' The report class follows RodzajKont and receives the DataSet cached by the last
            ' fill. Other RodzajKont values print nothing.
            Case "PRINT"
                Select Case lObjFiltr.RodzajKont
                    Case CKonto.eRodzajKonta.Syntetyczne
                        lObjReport = New CReportBo2Synt(CType(Filtr, CFiltrBo2), mvarDataSet)
                        lObjReport.SelectionFormula = ""
                        lForm = New frmBaseReport
                        lForm.Show()
                        ' The report window is shown first, then given the report.
                        lForm.SetReport(lObjReport)
                    Case CKonto.eRodzajKonta.AnalityczneAll
                        lObjReport = New CReportBo2Anal(CType(Filtr, CFiltrBo2), mvarDataSet)
                        lObjReport.SelectionFormula = ""
                        lForm = New frmBaseReport
                        lForm.Show()
                        lForm.SetReport(lObjReport)
                    Case CKonto.eRodzajKonta.Slownikowe
                        lObjReport = New CReportBo2Slown(CType(Filtr, CFiltrBo2), mvarDataSet)
                        lObjReport.SelectionFormula = ""
                        lForm = New frmBaseReport
                        lForm.Show()
                        lForm.SetReport(lObjReport)
                End Select

            ' DefaultButton2 makes No the default answer. The refill afterwards runs FillBoSumy
            ' and PVKlawisze, so the buttons reflect the posted state.
            Case "KSIEGI"
                If MsgBox("Zaksięgować wszystkie dokumenty bilansu otwarcia? Dalsze wprowadzanie BO nie będzie możliwe!", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Księgowanie dokumentów bilansu otwarcia") = MsgBoxResult.Yes Then
                    lRet = KsiegujBo()
                    If lRet.BResult Then
                        FillDataGrid()
                    Else
                        lRet.MessageBox("Księgowanie dokumentów bilansu otwarcia", MsgBoxStyle.Information)
                    End If
                End If

            Case "KSIEGIUNDO"

            ' The import reads from the previous year's database. Its name comes from
            ' ObjApp.Ewidencja indexed by AktOkres.Rok - 1, and the server, computer and login
            ' details are copied from the main configuration.
            Case "AKTBOZW"
                If MsgBox("Aktualizować bilans otwarcia kont zwykłych?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Aktualizacja BO") = MsgBoxResult.Yes Then
                    lColEdit = New Microsoft.VisualBasic.Collection
                    fProgressBo = New frmProgress
                    ' The progress form cannot be cancelled; ObjImportFromLastYear_Status updates
                    ' it while AktBoKontKs runs.
                    fProgressBo.ItemProgress = New CProgress(0, "Aktualizacja BO ...", "Postęp")
                    fProgressBo.AllowCancel = False
                    fProgressBo.Show()

                    Dim lObjSourceLogOn As New CLogOnInfo("")
                    lObjSourceLogOn.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                    lObjSourceLogOn.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                    lObjSourceLogOn.DatabaseName = ObjApp.Ewidencja(ObjApp.Ewidencja.AktOkres.Rok - 1)
                    lObjSourceLogOn.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                    lObjSourceLogOn.Password = ObjApp.MainConfig.LogOnInfo.Password

                    ObjImportFromLastYear = New CImportFromLastYear
                    ' Across the three calls in this method, the first Boolean is False for
                    ' ordinary accounts and True for rozrachunkowe accounts. The second Boolean is
                    ' the answer to the DOKUMENTAMI question. The last string is an account's
                    ' NrKontaValue, or "" when the call covers all accounts.
                    lRet = ObjImportFromLastYear.AktBoKontKs(ObjApp.Db, lObjSourceLogOn, lColEdit, False, False, "")
                    ObjImportFromLastYear = Nothing

                    ' Problems are either entries the importer added to lColEdit or a failed CRet.
                    ' The failure text lRet(0) joins the list only when the user asks for details.
                    If lColEdit.Count > 0 Or (lRet.BResult = False) Then
                        If MsgBox("Podczas aktualizacji BO wystąpiły problemy! Wyświetlić informacje szczegółowe?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Aktualizacja BO") = MsgBoxResult.Yes Then
                            If lRet.BResult = False Then lColEdit.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, lRet(0)))
                            Dim lFormInfo As New frmInfoList
                            lFormInfo.Item = lColEdit
                            lFormInfo.Show()
                            lFormInfo.PVSetFocus("DEFAULT")
                        End If
                    End If

                    ' The progress form is closed and released before the grid is refilled, so
                    ' later Status events find no form.
                    If Not IsNothing(fProgressBo) Then fProgressBo.Close()
                    fProgressBo = Nothing
                    FillDataGrid()
                End If

            ' The DOKUMENTAMI question is asked first and sets lBoAkt; it is answered even if the
            ' user then declines the update itself.
            Case "AKTBOROZR"
                If MsgBox("Aktualizować BO kont rozrachunkowych DOKUMENTAMI ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aktualizacja bilansu otwarcia") = MsgBoxResult.Yes Then
                    lBoAkt = True
                Else
                    lBoAkt = False
                End If

                If MsgBox("Aktualizować bilans otwarcia kont rozrachunkowych?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Aktualizacja BO") = MsgBoxResult.Yes Then
                    lColEdit = New Microsoft.VisualBasic.Collection
                    fProgressBo = New frmProgress
                    fProgressBo.ItemProgress = New CProgress(0, "Aktualizacja BO kont rozrachunkowych ...", "Postęp")
                    fProgressBo.AllowCancel = False
                    fProgressBo.Show()

                    Dim lObjSourceLogOn As New CLogOnInfo("")
                    lObjSourceLogOn.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                    lObjSourceLogOn.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                    lObjSourceLogOn.DatabaseName = ObjApp.Ewidencja(ObjApp.Ewidencja.AktOkres.Rok - 1)
                    lObjSourceLogOn.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                    lObjSourceLogOn.Password = ObjApp.MainConfig.LogOnInfo.Password

                    ObjImportFromLastYear = New CImportFromLastYear
                    lRet = ObjImportFromLastYear.AktBoKontKs(ObjApp.Db, lObjSourceLogOn, lColEdit, True, lBoAkt, "")
                    ObjImportFromLastYear = Nothing

                    If lColEdit.Count > 0 Or (lRet.BResult = False) Then
                        If MsgBox("Podczas aktualizacji BO wystąpiły problemy! Wyświetlić informacje szczegółowe?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Aktualizacja BO") = MsgBoxResult.Yes Then
                            If lRet.BResult = False Then lColEdit.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, lRet(0)))
                            Dim lFormInfo As New frmInfoList
                            lFormInfo.Item = lColEdit
                            lFormInfo.Show()
                            lFormInfo.PVSetFocus("DEFAULT")
                        End If
                    End If

                    If Not IsNothing(fProgressBo) Then fProgressBo.Close()
                    fProgressBo = Nothing
                    FillDataGrid()
                End If


            ' Updates only the selected account, and only when it loads with Id above 0.
            ' AktBoKontKs runs twice with the account's NrKontaValue: once in ordinary mode, then
            ' in rozrachunkowe mode using lBoAkt.
            Case "AKTBOSELECTED"
                If Not DtGrid.CurrentRowIndex < 0 Then
                    lKonto = New CKonto
                    lStrNrKonta = BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKonta")
                    If lKonto.FillByNrKonta(lStrNrKonta).BResult Then
                        If lKonto.Id > 0 Then

                            If MsgBox("BO kont rozrachunkowych aktualizować DOKUMENTAMI ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aktualizacja bilansu otwarcia") = MsgBoxResult.Yes Then
                                lBoAkt = True
                            Else
                                lBoAkt = False
                            End If

                            If MsgBox("Aktualizować bilans otwarcia konta " & lKonto.NrKonta & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Aktualizacja BO") = MsgBoxResult.Yes Then
                                lColEdit = New Microsoft.VisualBasic.Collection
                                fProgressBo = New frmProgress
                                fProgressBo.ItemProgress = New CProgress(0, "Aktualizacja BO kont rozrachunkowych ...", "Postęp")
                                fProgressBo.AllowCancel = False
                                fProgressBo.Show()

                                Dim lObjSourceLogOn As New CLogOnInfo("")
                                lObjSourceLogOn.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                                lObjSourceLogOn.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                                lObjSourceLogOn.DatabaseName = ObjApp.Ewidencja(ObjApp.Ewidencja.AktOkres.Rok - 1)
                                lObjSourceLogOn.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                                lObjSourceLogOn.Password = ObjApp.MainConfig.LogOnInfo.Password

                                ObjImportFromLastYear = New CImportFromLastYear

                                lRet = ObjImportFromLastYear.AktBoKontKs(ObjApp.Db, lObjSourceLogOn, lColEdit, False, False, lKonto.NrKontaValue)
                                ' The second call overwrites lRet, so a failure of the first call
                                ' is logged into lColEdit right away.
                                If lRet.BResult = False Then lColEdit.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, lRet(0)))
                                lRet = ObjImportFromLastYear.AktBoKontKs(ObjApp.Db, lObjSourceLogOn, lColEdit, True, lBoAkt, lKonto.NrKontaValue)

                                ObjImportFromLastYear = Nothing

                                If lColEdit.Count > 0 Or (lRet.BResult = False) Then
                                    If MsgBox("Podczas aktualizacji BO wystąpiły problemy! Wyświetlić informacje szczegółowe?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Aktualizacja BO") = MsgBoxResult.Yes Then
                                        If lRet.BResult = False Then lColEdit.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, lRet(0)))
                                        Dim lFormInfo As New frmInfoList
                                        lFormInfo.Item = lColEdit
                                        lFormInfo.Show()
                                        lFormInfo.PVSetFocus("DEFAULT")
                                    End If
                                End If

                                If Not IsNothing(fProgressBo) Then fProgressBo.Close()
                                fProgressBo = Nothing
                                FillDataGrid()
                            End If

                        End If
                    End If
                End If

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select

    End Sub

    ''' <summary>
    ''' Posts every document of the filtered period that still has Ksiegi = No. It uses one UPDATE
    ''' inside a database transaction, and only when the fresh Wn and Ma totals from
    ''' GetSumaZapisowBo are equal. For example, 1500.00 against 1500.00 posts; 1500.00 against
    ''' 1499.99 returns a failed CRet without touching the database.
    ''' </summary>
    Private Function KsiegujBo() As CRet
        Dim lRet As New CRet
        Dim lDokuemnt As New CDokumentKsiegowy
        Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)

        Dim lSumaWnMa As CWnMa

        lSumaWnMa = GetSumaZapisowBo()
        If lSumaWnMa.KwotaWn = lSumaWnMa.KwotaMa Then
            ObjApp.Db.BeginTransaction()
            ' The table name comes from CDokumentKsiegowy.GetDataTableName, so this UPDATE writes
            ' to the table that CDokumentKsiegowy itself reads and saves.
            lRet = ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & lDokuemnt.GetDataTableName & _
                                              " SET Ksiegi = " & CApp.YesNo.Yes & _
                                              " WHERE Ksiegi = " & CApp.YesNo.No & _
                                              " AND IdOkresu = " & lObjFiltr.Okres.Id)
            If lRet.BResult = True Then
                ObjApp.Db.CommitTrans()
            Else
                ObjApp.Db.RollbackTrans()
                ' On failure, the rollback runs first, then the database message lRet(0) is
                ' wrapped into a new CRet for the caller to display.
                lRet = New CRet(False, "Wystąpił problem podczas księgowania dokumentów. " & lRet(0))
            End If
        Else
            lRet = New CRet(False, "Strony bilansu otwarcia nie są równe!")
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Builds an in-memory BO document for one account and writes nothing to the database. The
    ''' document is dated to the period's MinDate, numbered "BO " plus the year, and assigned to the
    ''' register with the Bo role. It has one position holding one empty entry on the account.
    ''' </summary>
    Private Function CreateNewDokumentBo(ByVal lObjKonto As CKonto) As CDokumentKsiegowy
        Dim lObjDokument As CDokumentKsiegowy = New CDokumentKsiegowy
        Dim lObjPozDokumentu As CPozycjaDokumentu
        Dim lObjZapKsiegowy As CZapisKsiegowy
        Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)

        ' Without a register for the Bo role the document cannot be assigned, so the method
        ' returns Nothing and OPEN stops.
        If IsNothing(ObjApp.RejestryDokumentow.GetItemByRole(CRejestrDokumentow.eRole.Bo)) Then
            MsgBox("Nie określono rejestru dokumentów dla bilansu otwarcia", MsgBoxStyle.OkOnly, Application.ProductName)
            Return Nothing
        End If

        lObjDokument.DataDokumentu = lObjFiltr.Okres.MinDate
        lObjDokument.DataZdarzenia = lObjFiltr.Okres.MinDate
        lObjDokument.DataWprowadzenia = ObjApp.DataSystemowa
        lObjDokument.NrDokumentu = "BO " & CStr(CInt(lObjFiltr.Okres.Rok))
        lObjDokument.Okres = New COkres(lObjFiltr.Okres.Id)
        lObjDokument.RejestrDokumentow = New CRejestrDokumentow(ObjApp.RejestryDokumentow.GetItemByRole(CRejestrDokumentow.eRole.Bo).Id)
        lObjDokument.TerminPlatnosci = ObjApp.DataSystemowa
        lObjDokument.Tresc = "Bilans otwarcia konta: " & lObjKonto.NrKonta
        ' NrKontaBo travels with the document so that save events (ADD_ITEM/UPD_ITEM) can find the
        ' grid row again.
        lObjDokument.NrKontaBo = lObjKonto.NrKonta

        lObjPozDokumentu = New CPozycjaDokumentu
        lObjPozDokumentu.Opis = "BO " & CStr(CInt(lObjFiltr.Okres.Rok))
        lObjDokument.Pozycje.Add(lObjPozDokumentu)
        lObjZapKsiegowy = New CZapisKsiegowy
        ' A dictionary-position account keeps its PozycjaSlownika Id in the entry's CKonto; any
        ' other account passes 0.
        If lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
            lObjZapKsiegowy.Konto = New CKonto(lObjKonto.Id, lObjKonto.PozycjaSlownika.Id)
        Else
            lObjZapKsiegowy.Konto = New CKonto(lObjKonto.Id, 0)
        End If
        ' Item(0) is the position added just above, since the document was created empty in this
        ' method.
        lObjDokument.Pozycje.Item(0).Zapisy.Add(lObjZapKsiegowy)

        Return lObjDokument
    End Function

    ''' <summary>
    ''' Reacts to grid events. AfterFillDataGrid recomputes the totals, which also refreshes the
    ''' buttons through PVKlawisze. Add and update events move focus to the account of the
    ''' document's first entry. Row and sort events keep focus on the same account when the view is
    ''' re-sorted.
    ''' </summary>
    Private Sub frmBo_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                FillBoSumy()

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                Dim lObjFiltr As CFiltrBo2 = CType(e.Item, CFiltrBo2)

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lObjDok As CDokumentKsiegowy = CType(e.Item, CDokumentKsiegowy)
                ' Both counts are checked so that a document without positions or entries does not
                ' cause an index error.
                If lObjDok.Pozycje.Count > 0 AndAlso lObjDok.Pozycje.Item(0).Zapisy.Count > 0 Then
                    SetFocusRow(FindRowInDataView("NrKontaValue", lObjDok.Pozycje.Item(0).Zapisy(0).Konto.NrKontaValue))
                End If

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
                ' Reading the row can throw when CurrentRowIndex is not a valid index, for example
                ' on an empty grid; the remembered value then becomes "".
                Try
                    mvarCurrentNrKontaValue = CStr(BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKontaValue"))
                Catch ex As Exception
                    mvarCurrentNrKontaValue = ""
                End Try

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.SortChanged
                ' Only these two bracketed sort strings change the ORDER BY column; any other sort
                ' leaves lStrOrderByFieldName as it was.
                Select Case BaseDataView.Sort
                    Case "[NrKontaValue]"
                        lStrOrderByFieldName = "NrKontaValue"
                    Case "[NazwaKonta]"
                        lStrOrderByFieldName = "NazwaKonta"
                End Select
                If Not mvarCurrentNrKontaValue = "" Then
                    SetFocusRow(FindRowInDataView("NrKontaValue", mvarCurrentNrKontaValue))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The filter form opened from the base grid is frmFiltrBo2.
    ''' </summary>
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrBo2
    End Function


    ''' <summary>
    ''' Returns the existing BO document of the current row's account, only for Analityczne
    ''' accounts. Returns Nothing when no row is selected, the account does not load, or no document
    ''' exists.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lDokumentKs As CDokumentKsiegowy = Nothing
        Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)
        Dim lObjKonto As CKonto
        Dim lStrNrKonta As String = ""

        If Not DtGrid.CurrentRowIndex < 0 Then
            lObjKonto = New CKonto
            lStrNrKonta = BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKonta")
            If lObjKonto.FillByNrKonta(lStrNrKonta).BResult Then
                If lObjKonto.Analityczne Then
                    lDokumentKs = GetDokument(lObjFiltr.Okres.Id, lObjKonto)
                End If
            End If
        End If

        Return lDokumentKs
    End Function

    ''' <summary>
    ''' Loads the current row's account by its Id column. Returns Nothing when no row is selected or
    ''' the Fill fails.
    ''' </summary>
    Private Function GetCurrentKonto() As CKonto
        Dim lObj As CKonto = Nothing
        Dim lStrId As String = ""

        If Not DtGrid.CurrentRowIndex < 0 Then
            lObj = New CKonto
            lStrId = BaseDataView.Item(DtGrid.CurrentRowIndex)("Id")
            If lObj.Fill(CInt(lStrId)).BResult Then
                Return lObj
            Else
                Return Nothing
            End If
        Else
            Return lObj
        End If

    End Function

    ''' <summary>
    ''' Finds a document of the given period that has an entry on exactly this NrKontaValue, with
    ''' quotes doubled. The query has no ORDER BY, so if several documents match, the database
    ''' decides which one comes first. NrKontaBo is set on the result so that save events can find
    ''' the grid row again.
    ''' </summary>
    Public Function GetDokument(ByVal lIdOkresu As Integer, ByVal lObjKonto As CKonto) As CDokumentKsiegowy
        Dim lDokument As CDokumentKsiegowy = Nothing
        Dim lCommand As SqlCommand
        Dim lStrSql As String = ""
        Dim lTable As DataTable
        Dim lRet As CRet

        lCommand = ObjApp.Db.CreateCommand()
        Try
            lCommand.CommandText = "SELECT tbDokumenty.Id FROM tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id "
            lStrSql = " WHERE tbZapisy.NrKontaValue = '" & Replace(lObjKonto.NrKontaValue, "'", "''") & "' AND tbDokumenty.IdOkresu = " & lIdOkresu & ""
            lCommand.CommandText += lStrSql
            lTable = ObjApp.Db.GetDataTable(lCommand)
            If lTable.Rows.Count > 0 Then
                lDokument = New CDokumentKsiegowy
                ' A document that fails to load is discarded, so callers see Nothing, just as when
                ' no document matches.
                lRet = lDokument.Fill(CInt(lTable.Rows(0)("Id")))
                If lRet.BResult = False Then
                    lDokument = Nothing
                Else
                    lDokument.NrKontaBo = lObjKonto.NrKonta
                End If
            End If
        Catch ex As Exception

        Finally
            ' The command is disposed in Finally, whether the lookup succeeds or throws.
            lCommand.Dispose()
        End Try

        Return lDokument
    End Function

    ''' <summary>
    ''' frmDokumentKsiegowy is the item form opened for grid rows.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmDokumentKsiegowy
    End Function

    ''' <summary>
    ''' Sums all tbZapisy amounts of the filtered period and stores them in mvarSumaWn/mvarSumaMa,
    ''' which the KSIEGI menu check reads. It then shows the totals and refreshes the buttons
    ''' through PVKlawisze. ISNULL guarantees one row with zeros when the period has no entries.
    ''' </summary>
    Private Sub FillBoSumy()
        Dim lCommand As SqlCommand = Nothing
        Dim lTable As DataTable = Nothing
        Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)
        Dim lSumaWn As Decimal = 0
        Dim lSumaMa As Decimal = 0

        If Not IsNothing(lObjFiltr) Then
            Try
                lCommand = ObjApp.Db.CreateCommand()
                lCommand.CommandText = "SELECT ISNULL(SUM(KwotaWn), 0) AS SumaWn, ISNULL(SUM(KwotaMa), 0) AS SumaMa " & _
                                       " FROM tbZapisy WHERE (IdOkresu = " & lObjFiltr.Okres.Id & ") "
                lCommand.CommandText += ""

                lTable = ObjApp.Db.GetDataTable(lCommand)
                lSumaWn = lTable.Rows(0)("SumaWn")
                lSumaMa = lTable.Rows(0)("SumaMa")

            Catch ex As Exception

            Finally
                lCommand.Dispose()
                lCommand = Nothing
            End Try
        End If

        ' With no filter, both totals are reset to 0, which counts as balanced.
        mvarSumaWn = lSumaWn
        mvarSumaMa = lSumaMa

        LblSumaBoWn.Text = Format(lSumaWn, "### ### ##0.00")
        LblSumaBoMa.Text = Format(lSumaMa, "### ### ##0.00")
        ' Unequal totals are shown in red; the same inequality keeps the KSIEGI item disabled.
        If Not lSumaWn = lSumaMa Then
            LblSumaBoWn.ForeColor = Color.Red
            LblSumaBoMa.ForeColor = Color.Red
        Else
            LblSumaBoWn.ForeColor = System.Drawing.SystemColors.ControlText
            LblSumaBoMa.ForeColor = System.Drawing.SystemColors.ControlText
        End If


        lCommand = Nothing
        lTable = Nothing

        ' Called last, so the caption and buttons reflect the totals just loaded.
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Runs the same period-total query as FillBoSumy but returns the values as a CWnMa. KsiegujBo
    ''' uses it so the balance check reads the database at posting time rather than the cached
    ''' mvarSuma fields.
    ''' </summary>
    Private Function GetSumaZapisowBo() As CWnMa
        Dim lCommand As SqlCommand = Nothing
        Dim lTable As DataTable = Nothing
        Dim lObjFiltr As CFiltrBo2 = CType(Filtr, CFiltrBo2)
        Dim lObjWnMa As New CWnMa
        If Not IsNothing(lObjFiltr) Then
            Try
                lCommand = ObjApp.Db.CreateCommand()
                lCommand.CommandText = "SELECT ISNULL(Sum(tbZapisy.KwotaWn),0) As SumaWn, ISNULL(Sum(tbZapisy.KwotaMa),0) As SumaMa" & _
                                       " FROM tbZapisy" & _
                                       " WHERE tbZapisy.IdOkresu = " & lObjFiltr.Okres.Id
                lCommand.CommandText += ""

                lTable = ObjApp.Db.GetDataTable(lCommand)

                lObjWnMa.KwotaWn = lTable.Rows(0)("SumaWn")
                lObjWnMa.KwotaMa = lTable.Rows(0)("SumaMa")

            Catch ex As Exception

            Finally
                lCommand.Dispose()
                lCommand = Nothing
            End Try
        End If
        lCommand = Nothing
        lTable = Nothing

        Return lObjWnMa

    End Function


    ''' <summary>
    ''' When frmBoRozrach closes, the field is cleared. The grid is then refilled only if the
    ''' current row's account still loads by NrKonta, and focus returns to it by NrKontaValue.
    ''' </summary>
    Private Sub fBoRozrach_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fBoRozrach.PVFormEvent

        Dim lKonto As CKonto = Nothing
        Dim lStrNrKonta As String = ""

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fBoRozrach = Nothing

                ' The account is read from the current row before the refill, because refilling
                ' resets the row indexes.
                If Not DtGrid.CurrentRowIndex < 0 Then
                    lKonto = New CKonto
                    lStrNrKonta = BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKonta")
                    If lKonto.FillByNrKonta(lStrNrKonta).BResult Then
                        FillDataGrid()
                        SetFocusRow(FindRowInDataView("NrKontaValue", lKonto.NrKontaValue))
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Passes importer progress to the progress form while it exists; outside an import run
    ''' fProgressBo is Nothing and the event is ignored.
    ''' </summary>
    Private Sub ObjImportFromLastYear_Status(ByVal lPercent As Short, ByVal lStrStatusText As String) Handles ObjImportFromLastYear.Status
        If Not IsNothing(fProgressBo) Then
            fProgressBo.ItemProgress = New CProgress(lPercent, lStrStatusText, "Aktualizacja BO")
        End If
    End Sub

    ''' <summary>
    ''' A save in the document form refreshes the grid only when NrKontaBo, set by
    ''' CreateNewDokumentBo or GetDokument, loads back to an account with the same NrKonta. Focus
    ''' then goes to that account's row. The close event clears the field.
    ''' </summary>
    Private Sub fDokumentKsiegowy_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDokumentKsiegowy.PVFormEvent
        Dim lDokument As CDokumentKsiegowy = CType(e.Item, CDokumentKsiegowy)
        Dim lKonto As CKonto
        Dim lStrNrKonta As String = ""
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fDokumentKsiegowy = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lKonto = New CKonto(lDokument.NrKontaBo, "")
                If lKonto.NrKonta = lDokument.NrKontaBo Then
                    FillDataGrid()
                    SetFocusRow(FindRowInDataView("NrKontaValue", lKonto.NrKontaValue))
                End If
        End Select
    End Sub

End Class
