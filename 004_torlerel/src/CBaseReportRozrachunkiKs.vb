''' <summary>
''' Base for summary reports that list each account of V_KONTA_ALL passed by mvarFiltr, with its
''' settlement amount, interest and balance. PrepareReportTables builds a single query, hands it to
''' mvarFiltr.UpdateSqlCommand, and queues it as tbMainTable with header/footer, title and criteria
''' formula fields. Kryteria reads its text from the same filter.
''' </summary>
Public MustInherit Class CBaseReportRozrachunkiKs
    Inherits CBaseReport

    Protected mvarFiltr As CFiltrRozrachunkiKs

    Friend Sub New(ByVal lStrReportName As String, _
                   ByVal lObjFiltr As CFiltrRozrachunkiKs)

        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr

    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lTable As CReportTable
        Dim lSqlCommand As CSqlCommand

        lSqlCommand = New CSqlCommand
        Dim lStrFrom As String = ""

        lTable = New CReportTable("tbMainTable")
        ' Accounts with no settlements get zeros through ISNULL. KwotaOdsetek adds the three
        ' interest sums, and Saldo subtracts them from Kwota: Kwota 1000 with interest sums of 20,
        ' 5 and 10 gives KwotaOdsetek 35 and Saldo 965. QrCode is NULL in every row and is typed
        ' varbinary(MAX).
        lSqlCommand.Command = "SELECT     V_KONTA_ALL.Id AS IdKonta, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, " & _
                              "V_KONTA_ALL.NazwaKonta, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.InfoLokal, tbPozycjeSlownikow.Sort, " & _
                              "ISNULL(ROZRACH.Kwota, 0) AS Kwota, ISNULL(ROZRACH.KwotaOdsetek, 0) + ISNULL(ODS.KwotaOdsetek, 0) + " & _
                              "ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS KwotaOdsetek, ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) " & _
                              "- ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS Saldo, RBPS.NrRachunku, CAST(NULL AS varbinary(MAX)) AS QrCode"

        lStrFrom = lStrFrom & " FROM V_KONTA_ALL LEFT OUTER JOIN "

        ' ODSNOTYR sums interest documents tied to neither an allocation item nor a document, in
        ' periods up to @RokMiesiacDo. The NULL-safe IdPozycjiSlownika match lets documents of
        ' accounts without a dictionary item count.
        lStrFrom = lStrFrom & _
                "        (SELECT V_KONTA_ALL.NrKontaValue, SUM(tbDokumentyOdsetkoweKs.Kwota) AS KwotaOdsetek " & _
                "         FROM tbDokumentyOdsetkoweKs INNER JOIN V_KONTA_ALL ON tbDokumentyOdsetkoweKs.IdKonta = V_KONTA_ALL.Id " & _
                                "AND (tbDokumentyOdsetkoweKs.IdPozycjiSlownika = V_KONTA_ALL.IdPozycjiSlownika OR " & _
                                "tbDokumentyOdsetkoweKs.IdPozycjiSlownika IS NULL AND V_KONTA_ALL.IdPozycjiSlownika IS NULL)" & _
                                " INNER JOIN tbOkresy ON tbDokumentyOdsetkoweKs.IdOkresu = tbOkresy.Id"

        lStrFrom = lStrFrom & _
                "         WHERE      (tbDokumentyOdsetkoweKs.IdPozycjiRozrachunku IS NULL) AND (tbDokumentyOdsetkoweKs.IdDokumentu IS NULL)" & _
                                    " AND (tbOkresy.RokMiesiac <= @RokMiesiacDo) " & _
                "         GROUP BY V_KONTA_ALL.NrKontaValue) ODSNOTYR ON V_KONTA_ALL.NrKontaValue = ODSNOTYR.NrKontaValue LEFT OUTER JOIN"

        ' ODS and ROZRACH aggregate the two views per NrKontaValue with the same @RokMiesiacDo
        ' cut-off, so all three sums join on account value and cover the same periods.
        lStrFrom = lStrFrom & _
                "        (SELECT     NrKontaValue, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_KS_ODSETKI" & _
                                    " WHERE (RokMiesiac <= @RokMiesiacDo)" & _
                                    " GROUP BY NrKontaValue) ODS ON V_KONTA_ALL.NrKontaValue = ODS.NrKontaValue LEFT OUTER JOIN"

        lStrFrom = lStrFrom & _
                    "        (SELECT     NrKontaValue, SUM(Kwota) AS Kwota, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_KS" & _
                                    " WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ROZRACH" & _
                                    " ON V_KONTA_ALL.NrKontaValue = ROZRACH.NrKontaValue LEFT OUTER JOIN"

        lStrFrom = lStrFrom & _
                " tbPozycjeSlownikow ON V_KONTA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbKonta ON V_KONTA_ALL.Id = tbKonta.Id"

        ' Bank accounts join on both IdKonta and IdPozycjiSlownika with a plain =, so a row with a
        ' NULL dictionary item gets a NULL NrRachunku. An account with several matching bank rows
        ' appears once per matching row.
        lStrFrom = lStrFrom & " LEFT JOIN tbRachunkiBankowePozycjiSlownika RBPS ON RBPS.IdKonta = V_KONTA_ALL.Id AND RBPS.IdPozycjiSlownika = V_KONTA_ALL.IdPozycjiSlownika"

        lSqlCommand.From = lStrFrom

        lSqlCommand.GroupBy = ""

        ' The filter runs last, so its conditions and parameters go onto the finished command;
        ' this method itself binds no value to @RokMiesiacDo.
        mvarFiltr.UpdateSqlCommand(lSqlCommand)

        lTable.SqlCommand = lSqlCommand
        Me.Tables.Add(lTable)

        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Tytul)
        Me.AddFormulaFields(eFieldsType.Kryteria)


    End Sub


    Protected Overrides ReadOnly Property Tytul() As String
        Get

            Return "Rozrachunki kont"

        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Dim lStrKryteria As String

            lStrKryteria = mvarFiltr.ToText

            Return lStrKryteria
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
