' Reports turnover and balances of record features, each shown with its group and subgroup. The
' filter chooses the month through @RokMiesiac, and for that month the report gives both the
' month's own turnover and the running total up to it. PrepareReportTables builds one query, hands
' it to the filter's UpdateSqlCommand, and registers it as the main table. The title is fixed, and
' the criteria text comes from the filter.
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Public Class CReportObrotyCechZapisow
    Inherits CBaseReport

#Region "Private vars"

    Protected mvarFiltr As CFiltrObrotyCechZapisow = Nothing
    Protected mvarPozycjaSlownika As CPozycjaSlownika = Nothing

#End Region

#Region "Public methods"

    Public Sub New(ByVal lObjFiltr As CFiltrObrotyCechZapisow)
        MyBase.New("ObrotyCechZapisow")

        mvarFiltr = lObjFiltr
    End Sub

#End Region

#Region "Protected methods"

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand

        lObjTable = New CReportTable("tbMainTable")

        ' PelnySymbol joins the three symbols with hyphens, so A, 01 and X give A-01-X. The Wr
        ' columns are wrapped in ISNULL, so features without turnover show 0. The Saldo columns
        ' instead pass the raw joined values to dbo.fnSaldo, with 0 or 1 selecting the side.
        lObjSqlCommand.Command = "SELECT tbCechyZapisow.Id AS Id, tbGrupyCechZapisow.Symbol + '-' + tbPodgrupyCechZapisow.Symbol + '-' + " & _
                                 "tbCechyZapisow.Symbol AS PelnySymbol, tbGrupyCechZapisow.Id AS IdGrupy, tbGrupyCechZapisow.Nr AS NrGrupy, " & _
                                 "tbGrupyCechZapisow.Symbol AS SymbolGrupy, tbGrupyCechZapisow.Nazwa AS NazwaGrupy, tbPodgrupyCechZapisow.Id AS " & _
                                 "IdPodgrupy, tbPodgrupyCechZapisow.Nr AS NrPodgrupy, tbPodgrupyCechZapisow.Sort AS SortPodgrupy, " & _
                                 "tbPodgrupyCechZapisow.Symbol AS SymbolPodgrupy, tbPodgrupyCechZapisow.Nazwa AS NazwaPodgrupy, " & _
                                 "tbCechyZapisow.Id AS IdCechy, tbCechyZapisow.Nr AS NrCechy, tbCechyZapisow.Sort AS SortCechy, tbCechyZapisow.Symbol " & _
                                 "AS SymbolCechy, tbCechyZapisow.Nazwa AS NazwaCechy, ISNULL(tbObrBierz.WrWn, 0) AS WrWn, ISNULL(tbObrBierz.WrMa, 0) AS " & _
                                 "WrMa, dbo.fnSaldo(0, tbObrBierz.WrWn, tbObrBierz.WrMa) AS SaldoWn, dbo.fnSaldo(1, tbObrBierz.WrWn, tbObrBierz.WrMa) AS " & _
                                 "SaldoMa, ISNULL(tbObrNar.WrNarWn, 0) AS WrNarWn, ISNULL(tbObrNar.WrNarMa, 0) AS WrNarMa, dbo.fnSaldo(0, tbObrNar.WrNarWn, " & _
                                 "tbObrNar.WrNarMa) AS SaldoNarWn, dbo.fnSaldo(1, tbObrNar.WrNarWn, tbObrNar.WrNarMa) AS SaldoNarMa"

        ' tbObrBierz takes rows of exactly @RokMiesiac, while tbObrNar sums every month up to and
        ' including it. For example, WrWn of 10, 20 and 30 in three months, with the third month
        ' chosen, gives WrWn 30 and WrNarWn 60. The inner joins drop features lacking a subgroup
        ' or group.
        lObjSqlCommand.From = "FROM  tbGrupyCechZapisow INNER JOIN tbPodgrupyCechZapisow ON tbGrupyCechZapisow.Id = tbPodgrupyCechZapisow.IdGrupy " & _
                              "INNER JOIN tbCechyZapisow ON tbPodgrupyCechZapisow.Id = tbCechyZapisow.IdPodgrupy LEFT OUTER JOIN (SELECT " & _
                              "IdCechyZapisu, RokMiesiac, WrWn, WrMa FROM  tbObrotyCechZapisow WHERE (RokMiesiac = @RokMiesiac)) AS tbObrBierz ON " & _
                              "tbCechyZapisow.Id = tbObrBierz.IdCechyZapisu LEFT OUTER JOIN (SELECT IdCechyZapisu, SUM(WrWn) AS WrNarWn, SUM(WrMa) AS " & _
                              "WrNarMa FROM   tbObrotyCechZapisow AS tbObrotyCechZapisow_1 WHERE (RokMiesiac <= @RokMiesiac) GROUP BY IdCechyZapisu) AS " & _
                              "tbObrNar ON tbCechyZapisow.Id = tbObrNar.IdCechyZapisu"

        lObjSqlCommand.OrderBy = "ORDER BY tbGrupyCechZapisow.Nr, tbPodgrupyCechZapisow.Nr, tbCechyZapisow.Nr"

        ' @RokMiesiac is not added in this method; the command goes to the filter's
        ' UpdateSqlCommand before it is stored.
        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)

        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Obroty i salda cech zapisów księgowych"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' The criteria line is the filter's own text, so mvarFiltr must be set when this is
            ' read.
            Return mvarFiltr.ToText
        End Get
    End Property

#End Region

#Region "Public methods"

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

#End Region
End Class
