''' <summary>
''' Builds the turnover and balance report for accounts over a month range. PrepareReportTables
''' makes one query that lists accounts with three left-joined turnover figures, lets the filter
''' extend it, and adds a second account table that the filter does not narrow. The TylkoZZapisami
''' flag is read inside PrepareReportTables, so it must be set before that runs; it decides whether
''' rows whose amounts are all zero are dropped.
''' </summary>
Public MustInherit Class CBaseReportObrotySalda
    Inherits CBaseReport

    Private mvarFiltr As CFiltrObrotySalda
    ''' <summary>
    ''' Defaults to False, so unless the setter is called, accounts with no amounts are printed too.
    ''' </summary>
    Private mvarTylkoZZapisami As Boolean = False

    Friend Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrObrotySalda)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr
    End Sub
    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCmd As New CSqlCommand

        lObjTable = New CReportTable("tbObrotySalda")
        ' With FiltrKontoSl active, rows come from V_KONTA_ALL and v_obroty_all_sl, matched on
        ' both Id and IdPozycjiSlownika. Otherwise they come from tbKonta and V_OBROTY_KONT_KS,
        ' matched on Id only, with NULL as IdPozycjiSlownika so that both branches return the same
        ' columns.
        If mvarFiltr.FiltrKontoSl.Is Then
            ' v_nar sums the months from @RokMiesiacOd to @RokMiesiacDo, v_biezace takes the month
            ' @RokMiesiacDo alone, and v_bo takes the month @RokMiesiacOd alone. The outer joins
            ' keep accounts without turnover, and ISNULL turns their missing amounts into 0.
            ' Neither parameter is bound in this method.
            lObjSqlCmd.Command = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.IdSlownika, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.IdParent, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, ISNULL(v_bo.KwotaWn, 0) AS BoWn, ISNULL(v_bo.KwotaMa, 0) AS BoMa, ISNULL(v_biezace.KwotaWn, 0) AS BiezaceWn, ISNULL(v_biezace.KwotaMa, 0) AS BiezaceMa, ISNULL(v_nar.KwotaWn, 0) AS NarastajacoWn, ISNULL(v_nar.KwotaMa, 0) AS NarastajacoMa "
            lObjSqlCmd.From = " FROM V_KONTA_ALL LEFT OUTER JOIN (SELECT Id, IdPozycjiSlownika, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa FROM v_obroty_all_sl WHERE RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo GROUP BY Id, IdPozycjiSlownika) v_nar ON V_KONTA_ALL.Id = v_nar.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_nar.IdPozycjiSlownika LEFT OUTER JOIN " & _
                                 " (SELECT Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_sl WHERE RokMiesiac = @RokMiesiacDo) v_biezace ON V_KONTA_ALL.Id = v_biezace.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_biezace.IdPozycjiSlownika LEFT OUTER JOIN " & _
                                 " (SELECT Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_sl WHERE RokMiesiac = @RokMiesiacOd) v_bo ON V_KONTA_ALL.Id = v_bo.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_bo.IdPozycjiSlownika "
            lObjSqlCmd.OrderBy = "ORDER BY V_KONTA_ALL.NrKontaValue"
        Else
            lObjSqlCmd.Command = "SELECT tbKonta.Id, tbKonta.IdSlownika, NULL As IdPozycjiSlownika, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta, tbKonta.Nazwa As NazwaKonta, ISNULL(v_bo.KwotaWn, 0) AS BoWn, ISNULL(v_bo.KwotaMa, 0) AS BoMa, ISNULL(v_biezace.KwotaWn, 0) AS BiezaceWn, ISNULL(v_biezace.KwotaMa, 0) AS BiezaceMa, ISNULL(v_nar.KwotaWn, 0) AS NarastajacoWn, ISNULL(v_nar.KwotaMa, 0) AS NarastajacoMa "
            lObjSqlCmd.From = "FROM tbKonta LEFT OUTER JOIN " & _
                              " (SELECT     Id, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa FROM V_OBROTY_KONT_KS WHERE RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo GROUP BY Id) " & _
                                " v_nar ON tbKonta.Id = v_nar.Id LEFT OUTER JOIN " & _
                              " (SELECT     Id, KwotaWn, KwotaMa FROM V_OBROTY_KONT_KS WHERE RokMiesiac = @RokMiesiacDo) " & _
                                " v_biezace ON tbKonta.Id = v_biezace.Id LEFT OUTER JOIN " & _
                              " (SELECT     Id, KwotaWn, KwotaMa FROM V_OBROTY_KONT_KS WHERE RokMiesiac = @RokMiesiacOd) " & _
                                " v_bo ON tbKonta.Id = v_bo.Id "
            lObjSqlCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue"

        End If
        mvarFiltr.UpdateSqlCommand(lObjSqlCmd)

        lObjTable.SqlCommand = lObjSqlCmd
        Tables.Add(lObjTable)

        ' This second table holds the full account list with parent links and is not passed to the
        ' filter.
        lObjTable = New CReportTable("tbKonta")
        lObjTable.SqlCommand = New CSqlCommand("SELECT Id, IdParent, NrKonta, NrKontaValue, Nazwa FROM tbKonta", "", "")
        Tables.Add(lObjTable)

        ' A row is kept when any of its six amounts is non-zero. The empty formula in the other
        ' branch clears a formula left over from an earlier run.
        If TylkoZZapisami = True Then
            Me.SelectionFormula = "{tbObrotySalda.BoWn} <> 0 or {tbObrotySalda.BoMa} <> 0 or {tbObrotySalda.BiezaceWn} <> 0 or {tbObrotySalda.BiezaceMa} <> 0 or {tbObrotySalda.NarastajacoWn} <> 0 or {tbObrotySalda.NarastajacoMa} <> 0"
        Else
            Me.SelectionFormula = ""
        End If

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Obroty i salda kont okresu: " & mvarFiltr.Okres.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property

    Friend Property TylkoZZapisami() As Boolean
        Get
            Return mvarTylkoZZapisami
        End Get
        Set(ByVal Value As Boolean)
            mvarTylkoZZapisami = Value
        End Set
    End Property

End Class
