''' <summary>
''' Builds a dataset report for the single CKontoPozaksiegowe given to the constructor.
''' PrepareReportTables registers three queries in order: tbMainTable, tbOdsetki and
''' tbDokumentyOdsetkowe. Each query gets its own CFiltrKontoPoza, bound to the column names of the
''' table alias that query uses. Tytul and Kryteria read the same stored account to produce the
''' heading and criteria text. PrepareReportTables ends by adding the header/footer and title
''' formula field sets.
''' </summary>
Public Class CReportRozrachunkiKontaPoza
    Inherits CBaseReport

    ''' <summary>
    ''' Set once in the constructor and never checked for Nothing. PrepareReportTables, Tytul and
    ''' Kryteria all dereference it directly.
    ''' </summary>
    Private mvarKonto As CKontoPozaksiegowe


    Public Sub New(lObjItem As CKontoPozaksiegowe)

        MyBase.New("RozrKonta")

        mvarKonto = lObjItem


    End Sub

    ''' <summary>
    ''' Each table follows the same steps. A fresh CSqlCommand gets its Command, From and ordering
    ''' or grouping parts, the account filter is applied to it, and the finished command is attached
    ''' to a CReportTable that is then added to Me.Tables.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()

        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As New CSqlCommand()
        Dim lObjFiltrKonto As CFiltrKontoPoza

        ' Bound to the unaliased tbZapisyPozaksiegowe columns, because that is the name the main
        ' query's FROM uses for the entry table.
        lObjFiltrKonto = New CFiltrKontoPoza(mvarKonto, "tbZapisyPozaksiegowe.IdKonta", "tbZapisyPozaksiegowe.IdPozycjiSlownika", "tbZapisyPozaksiegowe.NrKontaValue")

        lObjTable = New CReportTable("tbMainTable")

        ' Produces one row per tbRozrachunkiPoza record. Kwota is the absolute entry amount.
        ' KwotaZaplaty sums the position rows whose IdRozrachunkuWn points at this record, and
        ' KwotaRozliczona sums those whose IdRozrachunkuMa does, with ISNULL giving 0 when there
        ' are none. For example, an entry of -500 with Wn positions of 200 and 100 gives Kwota
        ' 500, KwotaZaplaty 300 and KwotaRozliczona 0.
        lObjSqlCommand.Command = _
            "SELECT tbRozrachunkiPoza.Id, tbRozrachunkiPoza.Typ, tbRozrachunkiPoza.IdZapisu, tbZapisyPozaksiegowe.IdKonta, " & _
            "tbZapisyPozaksiegowe.IdPozycjiSlownika, " & _
            " tbZapisyPozaksiegowe.NrKontaValue, tbZapisyPozaksiegowe.IdDokumentu, tbZapisyPozaksiegowe.RokMiesiac, tbDokumentyPozaksiegowe.NrDokumentu, tbDokumentyPozaksiegowe.DataDokumentu, " & _
            " tbRozrachunkiPoza.TerminPlatnosci, ABS(tbZapisyPozaksiegowe.Kwota) AS Kwota, " & _
            " (SELECT ISNULL(SUM(Kwota), 0) FROM tbPozycjeRozrachunkowPoza WHERE IdRozrachunkuWn = tbRozrachunkiPoza.Id) AS KwotaZaplaty, " & _
            " (SELECT ISNULL(SUM(Kwota), 0) FROM tbPozycjeRozrachunkowPoza WHERE IdRozrachunkuMa = tbRozrachunkiPoza.Id) AS KwotaRozliczona, " & _
            " tbRozrachunkiPoza.IdRodzajuOdsetek, tbRodzajeOdsetek.Nazwa, tbRozrachunkiPoza.KwotaOdsetek, tbRozrachunkiPoza.DataOdsetek "

        ' The inner joins drop records that lack a matching entry or document. The left join keeps
        ' records without an IdRodzajuOdsetek, leaving Nazwa NULL for them.
        lObjSqlCommand.From = _
            "FROM tbRozrachunkiPoza INNER JOIN tbZapisyPozaksiegowe ON tbRozrachunkiPoza.IdZapisu = tbZapisyPozaksiegowe.Id INNER JOIN " & _
            "tbDokumentyPozaksiegowe ON tbZapisyPozaksiegowe.IdDokumentu = tbDokumentyPozaksiegowe.Id LEFT OUTER JOIN " & _
            "tbRodzajeOdsetek ON tbRozrachunkiPoza.IdRodzajuOdsetek = tbRodzajeOdsetek.Id "

        lObjSqlCommand.OrderBy = "ORDER BY tbRozrachunkiPoza.Typ, tbRozrachunkiPoza.TerminPlatnosci"

        lObjFiltrKonto.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)


        ' A new command and a new filter are needed here. This query aliases the entry table as
        ' tbZapisyPozaksiegoweWn, so a filter on the unaliased names would refer to a table absent
        ' from its FROM.
        lObjSqlCommand = New CSqlCommand()
        lObjFiltrKonto = New CFiltrKontoPoza(mvarKonto, "tbZapisyPozaksiegoweWn.IdKonta", "tbZapisyPozaksiegoweWn.IdPozycjiSlownika", "tbZapisyPozaksiegoweWn.NrKontaValue")

        lObjTable = New CReportTable("tbOdsetki")
        ' Produces one row per tbPozycjeRozrachunkowPoza record. It joins the Wn-side entry and
        ' document to the Ma-side document and due date. KwotaOdsetekZaplacona is the sum of the
        ' linked tbDokumentyOdsetkowePoza amounts, or 0 when there are none.
        lObjSqlCommand.Command = _
            "SELECT tbPozycjeRozrachunkowPoza.Id AS IdPozycjiRozrachunkow, tbZapisyPozaksiegoweWn.IdKonta, tbZapisyPozaksiegoweWn.IdPozycjiSlownika, tbZapisyPozaksiegoweWn.NrKontaValue, tbDokumentyPozaksiegoweWn.Id AS IdDokumentuWn, " & _
            "tbDokumentyPozaksiegoweWn.NrDokumentu AS NrDokumentuWn, ABS(tbZapisyPozaksiegoweWn.Kwota) AS KwotaWn, tbRozrachunkiWn.TerminPlatnosci, " & _
            "tbDokumentyPozaksiegoweMa.NrDokumentu AS NrDokumentuMa, tbRozrachunkiMa.TerminPlatnosci AS DataZaplaty, tbPozycjeRozrachunkowPoza.Kwota AS KwotaZaplaty, tbPozycjeRozrachunkowPoza.KwotaOdsetek, tbPozycjeRozrachunkowPoza.DataOdsetek, " & _
            "ISNULL(SUM(tbDokumentyOdsetkowePoza.Kwota),0) AS KwotaOdsetekZaplacona "

        ' Uses nested join syntax, where each trailing ON closes an inner join group.
        ' tbRozrachunkiMa attaches to the whole Wn group through IdRozrachunkuMa, and the Ma
        ' document/entry pair attaches through tbRozrachunkiMa.IdZapisu. The final left join keeps
        ' positions that have no documents.
        lObjSqlCommand.From = _
            " FROM tbRozrachunkiPoza tbRozrachunkiMa INNER JOIN " & _
            "tbPozycjeRozrachunkowPoza INNER JOIN tbRozrachunkiPoza tbRozrachunkiWn ON " & _
            "tbPozycjeRozrachunkowPoza.IdRozrachunkuWn = tbRozrachunkiWn.Id INNER JOIN tbZapisyPozaksiegowe tbZapisyPozaksiegoweWn ON " & _
            "tbRozrachunkiWn.IdZapisu = tbZapisyPozaksiegoweWn.Id INNER JOIN " & _
            "tbDokumentyPozaksiegowe tbDokumentyPozaksiegoweWn ON " & _
            "tbZapisyPozaksiegoweWn.IdDokumentu = tbDokumentyPozaksiegoweWn.Id ON " & _
            "tbRozrachunkiMa.Id = tbPozycjeRozrachunkowPoza.IdRozrachunkuMa INNER JOIN " & _
            "tbDokumentyPozaksiegowe tbDokumentyPozaksiegoweMa INNER JOIN " & _
            "tbZapisyPozaksiegowe tbZapisyPozaksiegoweMa ON " & _
            "tbDokumentyPozaksiegoweMa.Id = tbZapisyPozaksiegoweMa.IdDokumentu ON " & _
            "tbRozrachunkiMa.IdZapisu = tbZapisyPozaksiegoweMa.Id LEFT OUTER JOIN " & _
            "tbDokumentyOdsetkowePoza ON " & _
            "tbPozycjeRozrachunkowPoza.Id = tbDokumentyOdsetkowePoza.IdPozycjiRozrachunku  "

        ' Lists every non-aggregated select expression, including the ABS expression, because SUM
        ' appears in the select list.
        lObjSqlCommand.GroupBy = _
            " GROUP BY tbPozycjeRozrachunkowPoza.Id, tbZapisyPozaksiegoweWn.IdKonta, tbZapisyPozaksiegoweWn.IdPozycjiSlownika, tbZapisyPozaksiegoweWn.NrKontaValue, tbDokumentyPozaksiegoweWn.Id, " & _
            "tbDokumentyPozaksiegoweWn.NrDokumentu, ABS(tbZapisyPozaksiegoweWn.Kwota), tbRozrachunkiWn.TerminPlatnosci, tbDokumentyPozaksiegoweMa.NrDokumentu, " & _
            "tbRozrachunkiMa.TerminPlatnosci, tbPozycjeRozrachunkowPoza.Kwota, " & _
            "tbPozycjeRozrachunkowPoza.KwotaOdsetek, tbPozycjeRozrachunkowPoza.DataOdsetek"

        ' Keeps positions with a nonzero KwotaOdsetek that linked documents have not exactly
        ' matched. The IS NULL branch is needed because comparing with a NULL sum is never true.
        ' For example, with KwotaOdsetek 50: documents 20+30 drop the row, a single document of 20
        ' keeps it, and no documents keep it through IS NULL.
        lObjSqlCommand.Having = _
            "HAVING      (tbPozycjeRozrachunkowPoza.KwotaOdsetek <> 0) AND " & _
            "(tbPozycjeRozrachunkowPoza.KwotaOdsetek <> SUM(tbDokumentyOdsetkowePoza.Kwota) OR " & _
            "SUM(tbDokumentyOdsetkowePoza.Kwota) IS NULL)"

        ' Positions are selected by the account of their Wn-side entry, not the Ma side.
        lObjFiltrKonto.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        lObjSqlCommand = New CSqlCommand()
        ' NrKontaValue comes from V_KONTA_POZA_ALL, because that view is this query's source for
        ' the account number. The other two columns come from the document table itself.
        lObjFiltrKonto = New CFiltrKontoPoza(mvarKonto, "tbDokumentyOdsetkowePoza.IdKonta", "tbDokumentyOdsetkowePoza.IdPozycjiSlownika", "V_KONTA_POZA_ALL.NrKontaValue")

        lObjTable = New CReportTable("tbDokumentyOdsetkowe")
        lObjSqlCommand.Command = _
            "SELECT     TOP 100 PERCENT tbDokumentyOdsetkowePoza.Id, tbDokumentyOdsetkowePoza.IdKonta, tbDokumentyOdsetkowePoza.IdPozycjiSlownika, V_KONTA_POZA_ALL.NrKontaValue, " & _
            "tbDokumentyOdsetkowePoza.IdPozycjiRozrachunku, tbDokumentyOdsetkowePoza.IdOkresu, tbDokumentyOdsetkowePoza.NrKolejny, " & _
            "tbDokumentyOdsetkowePoza.NrDokumentu, tbDokumentyOdsetkowePoza.DataDokumentu, tbDokumentyOdsetkowePoza.Tresc, " & _
            "tbDokumentyOdsetkowePoza.Kwota, tbDokumentyOdsetkowePoza.IdDokumentu "

        ' IdPozycjiSlownika matches when the two values are equal or both are NULL. Plain equality
        ' alone would never match NULL to NULL.
        lObjSqlCommand.From = _
            " FROM         tbDokumentyOdsetkowePoza INNER JOIN V_KONTA_POZA_ALL ON tbDokumentyOdsetkowePoza.IdKonta = V_KONTA_POZA_ALL.Id AND (tbDokumentyOdsetkowePoza.IdPozycjiSlownika = V_KONTA_POZA_ALL.IdPozycjiSlownika OR " & _
            "tbDokumentyOdsetkowePoza.IdPozycjiSlownika IS NULL AND V_KONTA_POZA_ALL.IdPozycjiSlownika IS NULL) "

        lObjSqlCommand.OrderBy = _
            " ORDER BY V_KONTA_POZA_ALL.NrKontaValue, tbDokumentyOdsetkowePoza.DataDokumentu, tbDokumentyOdsetkowePoza.IdOkresu, " & _
            "tbDokumentyOdsetkowePoza.NrKolejny"

        lObjFiltrKonto.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Dim lStrTytul As String = ""


            lStrTytul = "Rozrachunki konta " & mvarKonto.NrKonta
            ' The period line uses the last item of the application-wide ObjApp.Okresy collection,
            ' not a period held by this report.
            lStrTytul &= vbNewLine & "Okres: " & ObjApp.Okresy.LastItem.ToText
            lStrTytul &= vbNewLine & mvarKonto.Nazwa

            ' Only accounts of type PozycjaSlownika get the two extra address lines. Any other
            ' type yields a three-line title.
            If mvarKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                lStrTytul &= vbNewLine & mvarKonto.PozycjaSlownika.Ulica
                lStrTytul &= vbNewLine & mvarKonto.PozycjaSlownika.Poczta
            End If

            Return lStrTytul
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarKonto.ToText()
        End Get
    End Property


    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function
End Class
