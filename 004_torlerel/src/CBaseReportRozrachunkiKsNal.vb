''' <summary>
''' Lists, as of a date, the open receivables or liabilities of every account whose NrKontaValue
''' begins with the chosen account's value, using parameters from a CPrintRozrachunkiKsNalZob.
''' PrepareReportTables picks the settlement type and the matching coverage subquery from Rodzaj,
''' then applies the shared prefix and date conditions. It queues tbMainTable, then tbKonta with
''' names and addresses for the same prefix. Tytul depends on Rodzaj, Kryteria shows the account and
''' date, and the date is also passed on as the Data formula field.
''' </summary>
Public Class CBaseReportRozrachunkiKsNal
    Inherits CBaseReport

    ''' <summary>
    ''' Rodzaj, Konto and Data are read by the queries, the title and the criteria text.
    ''' </summary>
    Private mvarParams As CPrintRozrachunkiKsNalZob

    Friend Sub New(ByVal lStrReportName As String, _
                   ByVal lObjParams As CPrintRozrachunkiKsNalZob)

        MyBase.New(lStrReportName)
        mvarParams = lObjParams

    End Sub


    Protected Overrides Sub PrepareReportTables()
        Dim lTable As CReportTable
        Dim lSqlCommand As CSqlCommand

        lSqlCommand = New CSqlCommand
        lTable = New CReportTable("tbMainTable")

        Select Case mvarParams.Rodzaj
            Case CPrintRozrachunkiKsNalZob.eRodzaj.Naleznosci

                ' Receivables: KwotaWn is the entry's absolute amount and KwotaMa is what was paid
                ' on it by the cut-off, or 0 if nothing was.
                lSqlCommand.Command = "SELECT tbZapisy.Id AS IdZapisu, tbRozrachunkiKs.Id AS IdRozrachunku, tbZapisy.IdKonta, " & _
                                      "tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue, tbDokumenty.NrDokumentu, " & _
                                      "tbDokumenty.DataDokumentu, tbRozrachunkiKs.TerminPlatnosci, tbDokumenty.Tresc, " & _
                                      "tbRozrachunkiKs.Typ, ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) AS KwotaWn, " & _
                                      "SUM(ISNULL(tbZaplaty.KwotaMa,0)) AS KwotaMa"

                ' Payments are allocation items whose credit-side settlement is Typ 1, whose
                ' document is dated on or before @DataDokumentu, and whose account has the same
                ' prefix. They are summed per debit-side settlement, so each receivable joins at
                ' most one tbZaplaty row. The prefix length goes into the SQL as a literal number,
                ' so a value of 201 gives LEFT(..., 3).
                lSqlCommand.From = "FROM  tbZapisy INNER JOIN " & _
                            "tbRozrachunkiKs ON tbZapisy.Id = tbRozrachunkiKs.IdZapisu INNER JOIN " & _
                            "tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id LEFT OUTER JOIN " & _
                            " (" & _
                            "SELECT tbZaplatyPozycje.IdRozrachunkuWn, SUM(tbZaplatyPozycje.Kwota) AS KwotaMa " & _
                            " FROM   tbPozycjeRozrachunkowKs AS tbZaplatyPozycje INNER JOIN " & _
                            "tbRozrachunkiKs AS tbZaplatyRozrachunki ON tbZaplatyPozycje.IdRozrachunkuMa = tbZaplatyRozrachunki.Id INNER JOIN " & _
                            "tbZapisy AS tbZapisy_1 ON tbZaplatyRozrachunki.IdZapisu = tbZapisy_1.Id INNER JOIN " & _
                            "tbDokumenty AS tbDokumenty_1 ON tbZapisy_1.IdDokumentu = tbDokumenty_1.Id " & _
                            " WHERE (tbZaplatyRozrachunki.Typ = 1) " & _
                            "AND ( tbDokumenty_1.DataDokumentu<= @DataDokumentu) AND (LEFT(tbZapisy_1.NrKontaValue, " & Len(mvarParams.Konto.NrKontaValue) & ") = @NrKontaValue) " & _
                            " GROUP BY tbZaplatyPozycje.IdRozrachunkuWn) AS tbZaplaty ON " & _
                            "tbRozrachunkiKs.Id = tbZaplaty.IdRozrachunkuWn   " & _
                            ""

                lSqlCommand.GroupBy = "GROUP BY tbZapisy.NrKontaValue, ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa), " & _
                                    "tbRozrachunkiKs.Typ, tbRozrachunkiKs.Id, " & _
                                    "tbZapisy.Id, tbRozrachunkiKs.TerminPlatnosci, tbDokumenty.DataDokumentu, " & _
                                    "tbDokumenty.NrDokumentu, tbDokumenty.Tresc, tbZapisy.IdKonta, " & _
                                    "tbZapisy.IdPozycjiSlownika"

                ' Keeps receivables not fully paid. 800 owed with 800 paid is dropped, and with
                ' 300 paid it is kept. With no payment the SUM is NULL, and the second condition
                ' keeps the row.
                lSqlCommand.Having = "HAVING (ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) <> SUM(tbZaplaty.KwotaMa))" & _
                                    " OR  (SUM(tbZaplaty.KwotaMa) IS NULL)"

                lSqlCommand.OrderBy = "ORDER BY tbZapisy.NrKontaValue, tbDokumenty.DataDokumentu"

                lSqlCommand.WhereItems.Add("(tbRozrachunkiKs.Typ = - 1)")

            Case CPrintRozrachunkiKsNalZob.eRodzaj.Zobowiazania

                lSqlCommand.Command = "SELECT tbZapisy.Id AS IdZapisu, tbRozrachunkiKs.Id AS IdRozrachunku, " & _
                                        "tbZapisy.IdKonta, tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue, " & _
                                        "tbDokumenty.NrDokumentu, tbDokumenty.DataDokumentu, tbRozrachunkiKs.TerminPlatnosci," & _
                                        " tbDokumenty.Tresc, tbRozrachunkiKs.Typ, ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) AS KwotaWn, " & _
                                        "SUM(ISNULL(tbRozliczone.KwotaMa, 0)) AS KwotaMa"

                ' The subquery right-joins items to debit-side settlements, but its WHERE tests on
                ' tbRozliczoneRozrachunki and tbDokumenty_1 discard items without a match. Only
                ' items paid from Typ -1 settlements dated by the cut-off within the prefix count.
                ' It also groups by account value, so one liability can get several rows, which
                ' the outer SUM adds together.
                lSqlCommand.From = "FROM  tbZapisy INNER JOIN " & _
                                    "tbRozrachunkiKs ON tbZapisy.Id = tbRozrachunkiKs.IdZapisu INNER JOIN " & _
                                    "tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id LEFT OUTER JOIN " & _
                                    "    (SELECT tbRozliczonePozycjeRozrachunkow.IdRozrachunkuMa AS IdRozrachunku, " & _
                                                "SUM(ISNULL(tbRozliczonePozycjeRozrachunkow.Kwota, 0)) AS KwotaMa " & _
                                      "      FROM   tbZapisy AS tbRozliczoneZapisy INNER JOIN " & _
                                                "tbRozrachunkiKs AS tbRozliczoneRozrachunki ON tbRozliczoneZapisy.Id = " & _
                                                "tbRozliczoneRozrachunki.IdZapisu INNER JOIN " & _
                                                "tbDokumenty AS tbDokumenty_1 ON tbRozliczoneZapisy.IdDokumentu = tbDokumenty_1.Id RIGHT OUTER JOIN " & _
                                                "tbPozycjeRozrachunkowKs AS tbRozliczonePozycjeRozrachunkow ON " & _
                                                " tbRozliczoneRozrachunki.Id = tbRozliczonePozycjeRozrachunkow.IdRozrachunkuWn " & _
                                      "      WHERE (tbRozliczoneRozrachunki.Typ = - 1) AND (tbDokumenty_1.DataDokumentu <= @DataDokumentu)" & _
                                                " AND (LEFT(tbRozliczoneZapisy.NrKontaValue, " & Len(mvarParams.Konto.NrKontaValue) & ") = @NrKontaValue) " & _
                                      "      GROUP BY tbRozliczonePozycjeRozrachunkow.IdRozrachunkuMa, tbRozliczoneZapisy.NrKontaValue) " & _
                                       " AS tbRozliczone ON tbRozrachunkiKs.Id = tbRozliczone.IdRozrachunku " & _
                                       ""
                lSqlCommand.GroupBy = "GROUP BY tbZapisy.NrKontaValue, ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa), " & _
                                            "tbRozrachunkiKs.Typ, tbRozrachunkiKs.Id, " & _
                                            "tbZapisy.Id, tbRozrachunkiKs.TerminPlatnosci, tbDokumenty.DataDokumentu, " & _
                                            "tbDokumenty.NrDokumentu, tbDokumenty.Tresc, tbZapisy.IdKonta, " & _
                                            "tbZapisy.IdPozycjiSlownika"

                ' Because ISNULL sits inside the SUM, a liability with no allocations compares its
                ' amount with 0 and is kept unless that amount is itself 0.
                lSqlCommand.Having = "HAVING (ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) <> SUM(ISNULL(tbRozliczone.KwotaMa, 0)))"

                lSqlCommand.OrderBy = "ORDER BY tbZapisy.NrKontaValue, tbDokumenty.DataDokumentu"

                lSqlCommand.WhereItems.Add("(tbRozrachunkiKs.Typ = 1)")
        End Select
        ' Conditions shared by both kinds: the entry's account must start with the chosen prefix
        ' and its document must be dated by the cut-off. @NrKontaValue and @DataDokumentu are
        ' bound once here and also serve the subqueries built above.
        lSqlCommand.WhereItems.Add("(LEFT(tbZapisy.NrKontaValue," & Len(mvarParams.Konto.NrKontaValue) & ") = @NrKontaValue)")
        lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarParams.Konto.NrKontaValue))

        lSqlCommand.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDokumentu")
        ' The cut-off is PVMaxDate applied to the chosen date, and the same value limits both the
        ' settlements listed and the payments counted against them.
        lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarParams.Data)))

        lTable.SqlCommand = lSqlCommand
        Me.Tables.Add(lTable)
        lTable = Nothing

        ' Second table: every account under the same prefix, named from its dictionary item when
        ' there is one and from the account otherwise. The join matches on both dictionary id and
        ' item id.
        lTable = New CReportTable("tbKonta")
        lSqlCommand = New CSqlCommand

        lSqlCommand.Command = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.IdPozycjiSlownika, " & _
                                "V_KONTA_ALL.NrKonta, V_KONTA_ALL.NrKontaValue, ISNULL(tbPozycjeSlownikow.Nazwa, V_KONTA_ALL.NazwaKonta) AS Nazwa, " & _
                                "tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta"

        lSqlCommand.From = "FROM  V_KONTA_ALL LEFT OUTER JOIN tbPozycjeSlownikow ON " & _
                            "V_KONTA_ALL.IdSlownika = tbPozycjeSlownikow.IdSlownika AND V_KONTA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id"

        lSqlCommand.OrderBy = "ORDER BY V_KONTA_ALL.NrKontaValue"

        lSqlCommand.WhereItems.Add("(LEFT(V_KONTA_ALL.NrKontaValue," & Len(mvarParams.Konto.NrKontaValue) & ") = @NrKontaValue)")
        lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarParams.Konto.NrKontaValue))

        lTable.SqlCommand = lSqlCommand
        Me.Tables.Add(lTable)


        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Tytul)
        Me.AddFormulaFields(eFieldsType.Kryteria)

        ' Data goes in as its own formula field, separate from the formatted date inside Kryteria.
        Me.FormulaFields.Add(New CReportFormulaField("Data", mvarParams.Data, CReportFormulaField.FieldType.Other))

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            ' Any Rodzaj other than the two handled values falls through to an empty title.
            Select Case mvarParams.Rodzaj
                Case CPrintRozrachunkiKsNalZob.eRodzaj.Naleznosci
                    Return "Zestawienie należności"
                Case CPrintRozrachunkiKsNalZob.eRodzaj.Zobowiazania
                    Return "Zestawienie zobowiązań"
            End Select
            Return ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Dim lStrKryteria As String
            ' Gives two lines: the account number with its name, then the cut-off date formatted
            ' as yyyy-MM-dd.
            lStrKryteria = "Konto: " & mvarParams.Konto.NrKonta & " " & mvarParams.Konto.Nazwa & _
                            vbCrLf & "Stan na dzień: " & Format(mvarParams.Data, "yyyy-MM-dd")

            Return lStrKryteria
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
