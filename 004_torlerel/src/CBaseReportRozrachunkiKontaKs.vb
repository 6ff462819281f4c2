Public Class CBaseReportRozrachunkiKontaKs
    Inherits CBaseReport

    ''' <summary>
    ''' Account whose settlements are reported; set once in the constructor and read by all three
    ''' queries and both text properties.
    ''' </summary>
    Protected mvarKonto As CKonto

    Public Sub New(ByVal lStrReportName As String, ByVal lObjItem As CKonto)


        MyBase.New(lStrReportName)
        mvarKonto = lObjItem

    End Sub

    ''' <summary>
    ''' Each CReportTable gets its own new CSqlCommand; lSqlCommand and lTable are reassigned only
    ''' after Tables.Add, so every queued table keeps the command built for it.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
        Dim lTable As CReportTable
        Dim lSqlCommand As CSqlCommand


        lSqlCommand = New CSqlCommand
        lTable = New CReportTable("tbMainTable")
        ' Kwota is the absolute value of debit minus credit, so it is positive on either side: an
        ' entry with KwotaWn 0 and KwotaMa 250 gives 250. KwotaZaplaty and KwotaRozliczona fall
        ' back to 0 when no allocation item points at the settlement.
        lSqlCommand.Command = "SELECT tbRozrachunkiKs.Id, tbRozrachunkiKs.Typ, tbRozrachunkiKs.IdZapisu, tbZapisy.IdKonta, " & _
                                     "tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue, tbZapisy.IdDokumentu, tbZapisy.RokMiesiac, " & _
                                     "tbDokumenty.NrDokumentu, tbDokumenty.DataDokumentu, tbRozrachunkiKs.TerminPlatnosci, " & _
                                     "ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) AS Kwota, ISNULL(Zaplaty.KwotaZaplaty, 0) AS KwotaZaplaty, " & _
                                     "ISNULL(Rozliczone.KwotaRozliczona, 0) AS KwotaRozliczona, tbRozrachunkiKs.IdRodzajuOdsetek, " & _
                                     "tbRodzajeOdsetek.Nazwa, tbRozrachunkiKs.KwotaOdsetek, tbRozrachunkiKs.DataOdsetek"

        ' Zaplaty sums allocation amounts per settlement on their IdRozrachunkuWn side and
        ' Rozliczone per settlement on their IdRozrachunkuMa side; both are left joins, so
        ' settlements with no allocations still come through.
        lSqlCommand.From = "FROM  tbRozrachunkiKs INNER JOIN " & _
                                "tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id INNER JOIN " & _
                                "tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id LEFT OUTER JOIN " & _
                                "tbRodzajeOdsetek ON tbRozrachunkiKs.IdRodzajuOdsetek = tbRodzajeOdsetek.Id LEFT OUTER JOIN " & _
                                "                   (SELECT IdRozrachunkuWn, ISNULL(SUM(Kwota), 0) AS KwotaZaplaty " & _
                                "FROM   tbPozycjeRozrachunkowKs AS tbPozycjeRozrachunkowKs_1 " & _
                                "GROUP BY IdRozrachunkuWn) AS Zaplaty ON Zaplaty.IdRozrachunkuWn = tbRozrachunkiKs.Id LEFT OUTER JOIN " & _
                                "                  (SELECT IdRozrachunkuMa, ISNULL(SUM(Kwota), 0) AS KwotaRozliczona " & _
                                "FROM   tbPozycjeRozrachunkowKs AS tbPozycjeRozrachunkowKs_2 " & _
                                "GROUP BY IdRozrachunkuMa) AS Rozliczone ON " & _
                                "Rozliczone.IdRozrachunkuMa = tbRozrachunkiKs.Id"

        lSqlCommand.OrderBy = "ORDER BY tbRozrachunkiKs.Typ, tbRozrachunkiKs.TerminPlatnosci"

        lSqlCommand.WhereItems.Add("tbZapisy.NrKontaValue = @NrKontaValue")
        lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))

        ' Keeps only settlements not fully covered. A Typ -1 row is compared with what was paid
        ' against it, and a Typ 1 row with what was allocated from it. Example: Typ -1 with Kwota
        ' 500 and allocations of 200 and 300 gives KwotaZaplaty 500, so the row is dropped; with
        ' only the 200 it stays.
        lSqlCommand.WhereItems.Add("((Typ=-1 And ISNULL(ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa),0) <> ISNULL(KwotaZaplaty,0)) OR " & _
                                    " (Typ=1 And ISNULL(ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa),0) <> ISNULL(KwotaRozliczona,0)))")

        lTable.SqlCommand = lSqlCommand
        Me.Tables.Add(lTable)

        lSqlCommand = New CSqlCommand
        Dim lObjFiltr As CFiltrKonto


        ' The filter is given this query's column names for account id and dictionary item, taken
        ' from the debit-side entry alias tbZapisyWn.
        lObjFiltr = New CFiltrKonto(mvarKonto, _
                              "tbZapisyWn.IdKonta", _
                              "tbZapisyWn.IdPozycjiSlownika", _
                              "tbZapisy.NrKontaValue")

        lTable = New CReportTable("tbOdsetki")

        ' One row per allocation item. The Wn aliases supply the owed document, amount and due
        ' date. The Ma aliases supply the paying document and its payment term as DataZaplaty. The
        ' summed interest documents give KwotaOdsetekZaplacona, shown as 0 when there are none.
        lSqlCommand.Command = "SELECT tbPozycjeRozrachunkowKs.Id AS IdPozycjiRozrachunkow, tbZapisyWn.IdKonta, tbZapisyWn.IdPozycjiSlownika, tbZapisyWn.NrKontaValue, " & _
                              "tbDokumentyWn.Id AS IdDokumentuWn, tbDokumentyWn.NrDokumentu AS NrDokumentuWn, ABS(tbZapisyWn.KwotaWn - tbZapisyWn.KwotaMa) AS KwotaWn, " & _
                              "tbRozrachunkiWn.TerminPlatnosci, tbDokumentyMa.NrDokumentu AS NrDokumentuMa, tbRozrachunkiMa.TerminPlatnosci AS DataZaplaty, " & _
                              "tbPozycjeRozrachunkowKs.Kwota AS KwotaZaplaty, tbPozycjeRozrachunkowKs.KwotaOdsetek, tbPozycjeRozrachunkowKs.DataOdsetek, " & _
                              "ISNULL(SUM(tbDokumentyOdsetkoweKs.Kwota),0) AS KwotaOdsetekZaplacona "


        ' Nested join syntax: each ON closes the innermost open join, so tbRozrachunkiMa is tied
        ' to the item by IdRozrachunkuMa only after the Wn chain is built. The Ma document and
        ' entry join through tbRozrachunkiMa.IdZapisu, and the left join to interest documents
        ' keeps items that have none.
        lSqlCommand.From = " FROM tbRozrachunkiKs tbRozrachunkiMa INNER JOIN tbPozycjeRozrachunkowKs INNER JOIN " & _
                            "tbRozrachunkiKs tbRozrachunkiWn ON tbPozycjeRozrachunkowKs.IdRozrachunkuWn = tbRozrachunkiWn.Id INNER JOIN " & _
                            "tbZapisy tbZapisyWn ON tbRozrachunkiWn.IdZapisu = tbZapisyWn.Id INNER JOIN " & _
                            "tbDokumenty tbDokumentyWn ON tbZapisyWn.IdDokumentu = tbDokumentyWn.Id ON tbRozrachunkiMa.Id = tbPozycjeRozrachunkowKs.IdRozrachunkuMa INNER JOIN " & _
                            "tbDokumenty tbDokumentyMa INNER JOIN " & _
                            "tbZapisy tbZapisyMa ON tbDokumentyMa.Id = tbZapisyMa.IdDokumentu ON tbRozrachunkiMa.IdZapisu = tbZapisyMa.Id LEFT OUTER JOIN " & _
                            "tbDokumentyOdsetkoweKs ON tbPozycjeRozrachunkowKs.Id = tbDokumentyOdsetkoweKs.IdPozycjiRozrachunku  "

        ' Every non-aggregated select expression is repeated here, so a column added to the select
        ' list has to be added here too.
        lSqlCommand.GroupBy = " GROUP BY tbPozycjeRozrachunkowKs.Id, tbZapisyWn.IdKonta, tbZapisyWn.IdPozycjiSlownika, tbZapisyWn.NrKontaValue, tbDokumentyWn.Id, " & _
                              "tbDokumentyWn.NrDokumentu, ABS(tbZapisyWn.KwotaWn - tbZapisyWn.KwotaMa), tbRozrachunkiWn.TerminPlatnosci, tbDokumentyMa.NrDokumentu, " & _
                              "tbRozrachunkiMa.TerminPlatnosci, tbPozycjeRozrachunkowKs.Kwota, tbPozycjeRozrachunkowKs.KwotaOdsetek, " & _
                              "tbPozycjeRozrachunkowKs.DataOdsetek"

        ' Keeps items with nonzero interest that interest documents have not yet matched. With no
        ' documents the SUM is NULL and the IS NULL branch keeps the row. Interest of 50 with
        ' documents totalling 30 is kept; with documents totalling 50 it is dropped.
        lSqlCommand.Having = "HAVING      (tbPozycjeRozrachunkowKs.KwotaOdsetek <> 0) AND (tbPozycjeRozrachunkowKs.KwotaOdsetek <> SUM(tbDokumentyOdsetkoweKs.Kwota) OR " & _
                             "SUM(tbDokumentyOdsetkoweKs.Kwota) IS NULL)"

        lObjFiltr.UpdateSqlCommand(lSqlCommand)

        lTable.SqlCommand = lSqlCommand
        Me.Tables.Add(lTable)


        lSqlCommand = New CSqlCommand
        lObjFiltr = New CFiltrKonto(mvarKonto, _
                              "tbDokumentyOdsetkoweKs.IdKonta", _
                              "tbDokumentyOdsetkoweKs.IdPozycjiSlownika", _
                              "V_KONTA_ALL.NrKontaValue")

        lTable = New CReportTable("tbDokumentyOdsetkowe")

        lSqlCommand.Command = "SELECT     TOP 100 PERCENT tbDokumentyOdsetkoweKs.Id, tbDokumentyOdsetkoweKs.IdKonta, " & _
                              "tbDokumentyOdsetkoweKs.IdPozycjiSlownika, V_KONTA_ALL.NrKontaValue, tbDokumentyOdsetkoweKs.IdPozycjiRozrachunku, " & _
                              "tbDokumentyOdsetkoweKs.IdOkresu, tbDokumentyOdsetkoweKs.NrKolejny, tbDokumentyOdsetkoweKs.NrDokumentu, " & _
                              "tbDokumentyOdsetkoweKs.DataDokumentu, tbDokumentyOdsetkoweKs.Tresc, tbDokumentyOdsetkoweKs.Kwota, " & _
                              "tbDokumentyOdsetkoweKs.IdDokumentu "

        ' The join counts two NULL IdPozycjiSlownika values as a match, which a plain = would not,
        ' so accounts without a dictionary item still pair with their interest documents.
        lSqlCommand.From = " FROM         tbDokumentyOdsetkoweKs INNER JOIN " & _
                           "V_KONTA_ALL ON tbDokumentyOdsetkoweKs.IdKonta = V_KONTA_ALL.Id AND (tbDokumentyOdsetkoweKs.IdPozycjiSlownika = V_KONTA_ALL.IdPozycjiSlownika OR " & _
                           "tbDokumentyOdsetkoweKs.IdPozycjiSlownika IS NULL AND V_KONTA_ALL.IdPozycjiSlownika IS NULL) "

        lSqlCommand.OrderBy = " ORDER BY V_KONTA_ALL.NrKontaValue, tbDokumentyOdsetkoweKs.DataDokumentu, " & _
                              "tbDokumentyOdsetkoweKs.IdOkresu, tbDokumentyOdsetkoweKs.NrKolejny"

        lObjFiltr.UpdateSqlCommand(lSqlCommand)

        lTable.SqlCommand = lSqlCommand
        Me.Tables.Add(lTable)

        ' Formula fields are added after all three tables are queued; only the header/footer and
        ' title groups are added.
        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Tytul)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get

            Dim lStrTytul As String
            lStrTytul = ""

            ' Lines are joined with vbCrLf. They are the account number, the last entry of
            ' ObjApp.Okresy as the period, and the account name; accounts of type PozycjaSlownika
            ' get two more lines with the dictionary item's street and post office.
            lStrTytul = "Rozrachunki konta " & mvarKonto.NrKonta
            lStrTytul = lStrTytul & vbCrLf & "Okres: " & ObjApp.Okresy.LastItem.ToText

            lStrTytul = lStrTytul & vbCrLf & mvarKonto.Nazwa
            If mvarKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                lStrTytul = lStrTytul & vbCrLf & mvarKonto.PozycjaSlownika.Ulica
                lStrTytul = lStrTytul & vbCrLf & mvarKonto.PozycjaSlownika.Poczta
            End If

            Return lStrTytul

        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' The criteria text is the account's own ToText, with no period or date added.
            Return mvarKonto.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
