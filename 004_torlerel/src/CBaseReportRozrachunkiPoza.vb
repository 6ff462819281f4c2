Public MustInherit Class CBaseReportRozrachunkiPoza
    Inherits CBaseReport

    Protected mvarFiltr As CFiltrRozrachunkiPoza

    Friend Sub New(ByVal lStrReportName As String, _
                   ByVal lObjFiltr As CFiltrRozrachunkiPoza)

        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr

    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lTable As CReportTable
        Dim lSqlCommand As CSqlCommand

        lSqlCommand = New CSqlCommand
        Dim lStrFrom As String = ""

        lTable = New CReportTable("tbMainTable")
        ' Sums missing for an account become 0. KwotaOdsetek totals the three interest sums, and
        ' Saldo is Kwota minus that total: Kwota 400 with interest sums of 15, 0 and 5 gives
        ' KwotaOdsetek 20 and Saldo 380.
        lSqlCommand.Command = "SELECT     V_KONTA_POZA_ALL.Id AS IdKonta, V_KONTA_POZA_ALL.IdPozycjiSlownika, V_KONTA_POZA_ALL.NrKontaValue, V_KONTA_POZA_ALL.NrKonta, " & _
                              "V_KONTA_POZA_ALL.NazwaKonta, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, " & _
                              "ISNULL(ROZRACH.Kwota, 0) AS Kwota, ISNULL(ROZRACH.KwotaOdsetek, 0) + ISNULL(ODS.KwotaOdsetek, 0) + " & _
                              "ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS KwotaOdsetek, ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) " & _
                              "- ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS Saldo"

        lStrFrom = lStrFrom & " FROM V_KONTA_POZA_ALL LEFT OUTER JOIN "

        ' ODSNOTYR sums off-book interest documents linked to neither an allocation item nor a
        ' document, in periods up to @RokMiesiacDo. A NULL dictionary item on the document is
        ' matched to a NULL one on the account.
        lStrFrom = lStrFrom & _
                "        (SELECT V_KONTA_POZA_ALL.NrKontaValue, SUM(tbDokumentyOdsetkowePoza.Kwota) AS KwotaOdsetek " & _
                "         FROM tbDokumentyOdsetkowePoza INNER JOIN V_KONTA_POZA_ALL ON tbDokumentyOdsetkowePoza.IdKonta = V_KONTA_POZA_ALL.Id " & _
                                "AND (tbDokumentyOdsetkowePoza.IdPozycjiSlownika = V_KONTA_POZA_ALL.IdPozycjiSlownika OR " & _
                                "tbDokumentyOdsetkowePoza.IdPozycjiSlownika IS NULL AND V_KONTA_POZA_ALL.IdPozycjiSlownika IS NULL)" & _
                                " INNER JOIN tbOkresy ON tbDokumentyOdsetkowePoza.IdOkresu = tbOkresy.Id"

        lStrFrom = lStrFrom & _
                "         WHERE      (tbDokumentyOdsetkowePoza.IdPozycjiRozrachunku IS NULL) AND (tbDokumentyOdsetkowePoza.IdDokumentu IS NULL)" & _
                                    " AND (tbOkresy.RokMiesiac <= @RokMiesiacDo) " & _
                "         GROUP BY V_KONTA_POZA_ALL.NrKontaValue) ODSNOTYR ON V_KONTA_POZA_ALL.NrKontaValue = ODSNOTYR.NrKontaValue LEFT OUTER JOIN"

        ' ODS and ROZRACH apply the same @RokMiesiacDo cut-off per account value, so all three
        ' sums cover the same periods and join on NrKontaValue.
        lStrFrom = lStrFrom & _
                "        (SELECT     NrKontaValue, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_POZA_ODSETKI" & _
                    " WHERE (RokMiesiac <= @RokMiesiacDo)" & _
                    " GROUP BY NrKontaValue) ODS ON V_KONTA_POZA_ALL.NrKontaValue = ODS.NrKontaValue LEFT OUTER JOIN"

        lStrFrom = lStrFrom & _
                    "        (SELECT     NrKontaValue, SUM(Kwota) AS Kwota, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_POZA" & _
                    " WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ROZRACH" & _
                    " ON V_KONTA_POZA_ALL.NrKontaValue = ROZRACH.NrKontaValue LEFT OUTER JOIN"

        lStrFrom = lStrFrom & _
                " tbPozycjeSlownikow ON V_KONTA_POZA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbKontaPozaksiegowe ON V_KONTA_POZA_ALL.Id = tbKontaPozaksiegowe.Id"

        lSqlCommand.From = lStrFrom

        lSqlCommand.GroupBy = ""

        lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Rozrachunkowe", 1))

        ' The filter runs after @Rozrachunkowe is added and the FROM text is complete, so it works
        ' on the finished command; this method binds no value to @RokMiesiacDo.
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
