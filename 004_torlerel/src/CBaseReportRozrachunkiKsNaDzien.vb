' Builds the data tables for a report of settlement items as of one day, over an inclusive range
' of account numbers. The constructor takes the range and the cut-off date from the CWezwPotw
' object, and derived classes supply the report name. PrepareReportTables then adds two tables.
' The first holds settlements on accounts in the range, with their amounts, payments and
' allocations up to the date. The second lists the leaf settlement accounts and their dictionary
' positions in the same range. Derived classes that override PrepareReportTables call the base
' first and then add their own formula fields.
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
''' <summary>
''' Abstract base shared by the day-based settlement reports; it leaves Tytul and Kryteria empty and
''' only fixes the data tables.
''' </summary>
Public MustInherit Class CBaseReportRozrachunkiKsNaDzien
    Inherits CBaseReport

#Region "Protected vars"

    ''' <summary>
    ''' Lower and upper ends of the account-number range; both must be set before
    ''' PrepareReportTables runs, because their NrKontaValue is read without a check.
    ''' </summary>
    Protected mvarKontoOd As CKonto = Nothing
    Protected mvarKontoDo As CKonto = Nothing
    ''' <summary>
    ''' Cut-off date shared by both tables; derived classes also read it for their own fields.
    ''' </summary>
    Protected mvarData As Date
    Private mvarWezwPotw As CWezwPotw

#End Region

#Region "Public methods"

    Public Sub New(ByVal lStrReportName As String, ByVal lObjKontoOd As CKonto, ByVal lObjKontoDo As CKonto, ByVal lObjWezwPotw As CWezwPotw)
        MyBase.New(lStrReportName)

        mvarKontoOd = lObjKontoOd
        mvarKontoDo = lObjKontoDo
        ' The date comes from the CWezwPotw object, so lObjWezwPotw cannot be Nothing here.
        mvarData = lObjWezwPotw.Data
        mvarWezwPotw = lObjWezwPotw
    End Sub

#End Region

#Region "Protected methods"

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand
        lObjTable = New CReportTable("tbRozrachunki")

        ' Kwota is the absolute difference of Wn and Ma, so an entry with Wn 0 and Ma 150 yields
        ' 150; the side is kept only in Typ. ISNULL turns a settlement with no matched items into
        ' 0 rather than NULL.
        lObjSqlCommand.Command = " SELECT tbRozrachunkiKs.Id, tbRozrachunkiKs.Typ, tbRozrachunkiKs.IdZapisu, tbZapisy.IdKonta, " &
                                 "tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue, tbZapisy.IdDokumentu, tbZapisy.RokMiesiac, " &
                                 "tbDokumenty.NrDokumentu, tbDokumenty.DataDokumentu, tbRozrachunkiKs.TerminPlatnosci, " &
                                 "ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) AS Kwota, ISNULL(Zaplaty.Kwota, 0) AS KwotaZaplaty, " &
                                 "ISNULL(Zarachowania.Kwota, 0) AS KwotaRozliczona"

        ' Zarachowania sums pairing items on the Ma side of each settlement, counting only
        ' pairings whose Wn-side entry is in range and dated on or before @Data. Zaplaty is the
        ' mirror image, grouped by the Wn side. Because both are LEFT joins, settlements with no
        ' pairings still appear.
        lObjSqlCommand.From = " FROM  tbRozrachunkiKs INNER JOIN tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id INNER JOIN tbDokumenty " &
                              "ON tbZapisy.IdDokumentu = tbDokumenty.Id LEFT OUTER JOIN                     (SELECT " &
                              "tbPozycjeRozrachunkowKs_1.IdRozrachunkuMa AS IdRozrachunku, ISNULL(SUM(tbPozycjeRozrachunkowKs_1.Kwota), 0) AS " &
                              "Kwota                     FROM   tbZapisy AS tbZapisy_1 INNER JOIN tbRozrachunkiKs AS tbRozrachunkiKs_1 ON " &
                              "tbZapisy_1.Id = tbRozrachunkiKs_1.IdZapisu INNER JOIN tbDokumenty AS tbDokumenty_1 ON tbZapisy_1.IdDokumentu = " &
                              "tbDokumenty_1.Id INNER JOIN tbPozycjeRozrachunkowKs AS tbPozycjeRozrachunkowKs_1 ON tbRozrachunkiKs_1.Id = " &
                              "tbPozycjeRozrachunkowKs_1.IdRozrachunkuWn                     WHERE (tbZapisy_1.NrKontaValue >= @NrKontaOdValue) " &
                              "AND (tbZapisy_1.NrKontaValue <= @NrKontaDoValue) AND (tbDokumenty_1.DataDokumentu <= @Data)                     " &
                              "GROUP BY tbPozycjeRozrachunkowKs_1.IdRozrachunkuMa)  	AS Zarachowania ON Zarachowania.IdRozrachunku = " &
                              "tbRozrachunkiKs.Id LEFT OUTER JOIN                    (SELECT tbPozycjeRozrachunkowKs_2.IdRozrachunkuWn AS IdRozrachunku, " &
                              "ISNULL(SUM(tbPozycjeRozrachunkowKs_2.Kwota), 0) AS Kwota  		            FROM   tbZapisy AS " &
                              "tbZapisy_2 INNER JOIN tbRozrachunkiKs AS tbRozrachunkiKs_2 ON tbZapisy_2.Id = tbRozrachunkiKs_2.IdZapisu INNER " &
                              "JOIN tbDokumenty AS tbDokumenty_2 ON tbZapisy_2.IdDokumentu = tbDokumenty_2.Id INNER JOIN " &
                              "tbPozycjeRozrachunkowKs AS tbPozycjeRozrachunkowKs_2 ON tbRozrachunkiKs_2.Id = tbPozycjeRozrachunkowKs_2.IdRozrachunkuMa                     " &
                              "WHERE (tbZapisy_2.NrKontaValue >= @NrKontaOdValue) AND (tbZapisy_2.NrKontaValue <= @NrKontaDoValue) AND (tbDokumenty_2.DataDokumentu <= @Data)                     " &
                              "GROUP BY tbPozycjeRozrachunkowKs_2.IdRozrachunkuWn) 	AS Zaplaty ON Zaplaty.IdRozrachunku = tbRozrachunkiKs.Id "

        lObjSqlCommand.OrderBy = "ORDER BY tbZapisy.NrKontaValue, tbRozrachunkiKs.Typ, tbRozrachunkiKs.TerminPlatnosci"

        ' Applies the same range and date cut-off to the main rows as the subqueries use. Without
        ' it, the outer rows could include settlements whose matched amounts were computed under a
        ' different rule.
        lObjSqlCommand.WhereItems.Add("(tbZapisy.NrKontaValue >= @NrKontaOdValue) AND (tbZapisy.NrKontaValue <= @NrKontaDoValue) AND " &
                              "(tbDokumenty.DataDokumentu <= @Data) ")
        ' The date is passed through PVMaxDate before it is bound, and the same @Data value is
        ' reused in the outer filter and in both subqueries.
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Data", PVMaxDate(mvarData)))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaOdValue", mvarKontoOd.NrKontaValue))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaDoValue", mvarKontoDo.NrKontaValue))

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        lObjTable = New CReportTable("tbKonta")

        lObjSqlCommand = New CSqlCommand
        lObjSqlCommand.Command = "SELECT tbKonta.Id AS IdKonta, tbPozycjeSlownikow.Id AS IdPozycjiSlownika, tbKonta.NrKonta, tbKonta.Nazwa AS NazwaKonta, " &
                                 "tbKonta.NrKonta + ISNULL(tbPozycjeSlownikow.NrKonta, '') AS PelnyNrKonta, tbKonta.NrKontaValue, " &
                                 "tbKonta.NrKontaValue + ISNULL(tbPozycjeSlownikow.NrKontaValue, '') AS PelnyNrKontaValue, tbKonta.IdSlownika, " &
                                 "tbPozycjeSlownikow.NrWSlowniku, tbPozycjeSlownikow.Sort, tbPozycjeSlownikow.Nazwa AS NazwaPozycjiSlownika, " &
                                 "tbPozycjeSlownikow.Miejscowosc, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.Vat, " &
                                 "tbPozycjeSlownikow.Nip, tbPozycjeSlownikow.InfoLokal"

        ' The self-join on IdParent is used only to find accounts with no child account. Joining
        ' positions by IdSlownika gives one row per dictionary position for an account with a
        ' dictionary.
        lObjSqlCommand.From = "FROM  tbKonta LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.Id = tbKonta_1.IdParent LEFT OUTER JOIN tbPozycjeSlownikow " &
                              "ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika "

        lObjSqlCommand.OrderBy = "ORDER BY tbKonta.NrKontaValue, tbPozycjeSlownikow.Sort, PelnyNrKontaValue"
        ' The range is tested on the full number, meaning account plus position. This uses
        ' separately named parameters that carry the same two values as the first table.
        lObjSqlCommand.WhereItems.Add("(tbKonta.NrKontaValue + ISNULL(tbPozycjeSlownikow.NrKontaValue, '') >= @NrKontaValueOd AND " &
                                      "tbKonta.NrKontaValue + ISNULL(tbPozycjeSlownikow.NrKontaValue, '') <= @NrKontaValueDo)")
        ' Keeps only leaf accounts flagged as settlement accounts; tbKonta_1.IdParent is NULL
        ' exactly when no child matched the left join.
        lObjSqlCommand.WhereItems.Add("(tbKonta_1.IdParent IS NULL) AND (tbKonta.Rozrachunkowe = 1)")

        ' Testing Akt in WHERE on a left-joined column also removes accounts that have no
        ' dictionary positions, since their Akt is NULL.
        If mvarWezwPotw.PominNieAktywne Then
            lObjSqlCommand.WhereItems.Add("tbPozycjeSlownikow.Akt = " & CApp.YesNo.Yes)
        End If

        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValueOd", mvarKontoOd.NrKontaValue))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValueDo", mvarKontoDo.NrKontaValue))

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)

        AddFormulaFields(eFieldsType.Tytul)
    End Sub

    ''' <summary>
    ''' Empty by design in the base; a derived class that wants a title must override it.
    ''' </summary>
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Dim lStrResult As String
            lStrResult = ""

            Return lStrResult
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return ""
        End Get
    End Property

#End Region

#Region "Public methods"

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

#End Region

End Class
