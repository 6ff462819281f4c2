''' <summary>
''' Builds one table of per-account opening, current and cumulative totals over a period range for
''' reports that derive from this class, each picking its own report name. The filter decides
''' between two query shapes. If it has a KontoSl with positive Id, accounts come from
''' V_KONTA_POZA_ALL and sums are keyed by NrKontaValue. If not, accounts come from
''' tbKontaPozaksiegowe and sums are keyed by IdKonta. The filter then adds its own conditions to
''' the chosen command, and it also supplies the title period and the criteria text.
''' </summary>
Public MustInherit Class CBaseReportSaldaKontPoza
    Inherits CBaseReport

    ''' <summary>
    ''' Required. It is read in PrepareReportTables, Tytul and Kryteria, and exposed to subclasses
    ''' through Filtr.
    ''' </summary>
    Private mvarFiltr As CFiltrSaldaKontPoza

    Friend Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrSaldaKontPoza)

        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr


    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lObjReportTable As CReportTable

        Dim lCommand As New CSqlCommand

        lObjReportTable = New CReportTable("tbObrotySalda")

        ' Positive KontoSl Id selects the view branch, which sums only entries with
        ' IdPozycjiSlownika set. Zero or negative selects the plain-account branch, which sums all
        ' entries and returns NULL for IdPozycjiSlownika.
        If mvarFiltr.KontoSl.Id > 0 Then
            lCommand.Command = "SELECT V_KONTA_POZA_ALL.IdTypu AS IdTypuKonta, tbTypyKontPoza.Sort, tbTypyKontPoza.Nazwa AS NazwaTypuKonta," & _
                                " V_KONTA_POZA_ALL.Id AS IdKonta, V_KONTA_POZA_ALL.IdPozycjiSlownika ," & _
                                " V_KONTA_POZA_ALL.NrKontaValue, V_KONTA_POZA_ALL.NrKonta," & _
                                " V_KONTA_POZA_ALL.NazwaKonta, V_KONTA_POZA_ALL.Sprawozdanie," & _
        " ISNULL(tbSaldaBo.KwotaBo, 0) AS KwotaBo, ISNULL(tbSaldaBiez.KwotaBiez, 0) AS KwotaBiez," & _
        " ISNULL(tbSaldaNar.KwotaNar, 0) AS KwotaNar"

            ' Three derived sums: KwotaBo uses RokMiesiac = @RokMiesiacOd, KwotaBiez uses
            ' RokMiesiac = @RokMiesiacDo, and KwotaNar covers the range inclusive of both ends.
            ' Example: when Od equals Do, all three give the same total. The outer ISNULL turns an
            ' account with no entries into 0. The two parameters are not set in this method.
            lCommand.From = " FROM V_KONTA_POZA_ALL INNER JOIN" & _
                            " tbTypyKontPoza ON V_KONTA_POZA_ALL.IdTypu = tbTypyKontPoza.Id LEFT OUTER JOIN " & _
                            " (SELECT     NrKontaValue, SUM(ISNULL(Kwota, 0)) AS KwotaBo" & _
                            " FROM tbZapisyPozaksiegowe" & _
                            " WHERE NOT IdPozycjiSlownika IS NULL AND (RokMiesiac = @RokMiesiacOd)" & _
                            " GROUP BY NrKontaValue) tbSaldaBo ON V_KONTA_POZA_ALL.NrKontaValue = tbSaldaBo.NrKontaValue LEFT OUTER JOIN " & _
                            " (SELECT     NrKontaValue, SUM(ISNULL(Kwota, 0)) AS KwotaBiez" & _
                            " FROM tbZapisyPozaksiegowe" & _
                            " WHERE NOT IdPozycjiSlownika IS NULL AND (RokMiesiac = @RokMiesiacDo)" & _
                            " GROUP BY NrKontaValue) tbSaldaBiez ON V_KONTA_POZA_ALL.NrKontaValue = tbSaldaBiez.NrKontaValue LEFT OUTER JOIN " & _
                            " (SELECT     NrKontaValue, SUM(ISNULL(Kwota, 0)) AS KwotaNar" & _
                            " FROM tbZapisyPozaksiegowe" & _
                            " WHERE NOT IdPozycjiSlownika IS NULL AND (RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo)" & _
                            " GROUP BY NrKontaValue) tbSaldaNar ON V_KONTA_POZA_ALL.NrKontaValue = tbSaldaNar.NrKontaValue "

            ' No aggregate appears in the outer select, so grouping by every selected column only
            ' removes duplicate rows.
            lCommand.GroupBy = "GROUP BY V_KONTA_POZA_ALL.Id, V_KONTA_POZA_ALL.IdPozycjiSlownika, V_KONTA_POZA_ALL.NrKontaValue," & _
                                " V_KONTA_POZA_ALL.NrKonta, V_KONTA_POZA_ALL.NazwaKonta," & _
                                " V_KONTA_POZA_ALL.IdTypu, tbTypyKontPoza.Sort, tbTypyKontPoza.Nazwa," & _
                                " V_KONTA_POZA_ALL.Sprawozdanie, tbSaldaBo.KwotaBo, tbSaldaBiez.KwotaBiez," & _
                                " tbSaldaNar.KwotaNar"

            lCommand.OrderBy = "ORDER BY V_KONTA_POZA_ALL.NrKontaValue"

        Else
            lCommand.Command = "SELECT tbKontaPozaksiegowe.IdTypu AS IdTypuKonta, tbTypyKontPoza.Sort, tbTypyKontPoza.Nazwa AS NazwaTypuKonta," & _
                               " tbKontaPozaksiegowe.Id AS IdKonta," & _
                               " NULL AS IdPozycjiSlownika, tbKontaPozaksiegowe.NrKontaValue, tbKontaPozaksiegowe.NrKonta," & _
                               " tbKontaPozaksiegowe.Nazwa AS NazwaKonta," & _
                               " tbKontaPozaksiegowe.Sprawozdanie," & _
                               " ISNULL(tbSaldaBo.KwotaBo, 0) AS KwotaBo, ISNULL(tbSaldaBiez.KwotaBiez, 0) AS KwotaBiez," & _
                               " ISNULL(tbSaldaNar.KwotaNar, 0) AS KwotaNar"
            lCommand.From = " FROM tbKontaPozaksiegowe INNER JOIN" & _
                               " tbTypyKontPoza ON tbKontaPozaksiegowe.IdTypu = tbTypyKontPoza.Id LEFT OUTER JOIN " & _
                               " (SELECT IdKonta, SUM(ISNULL(Kwota, 0)) AS KwotaBo FROM tbZapisyPozaksiegowe" & _
                               " WHERE (RokMiesiac = @RokMiesiacOd) GROUP BY IdKonta) tbSaldaBo ON tbKontaPozaksiegowe.Id = tbSaldaBo.IdKonta LEFT OUTER JOIN " & _
                               " (SELECT IdKonta, SUM(ISNULL(Kwota, 0)) AS KwotaBiez FROM tbZapisyPozaksiegowe" & _
                               " WHERE (RokMiesiac = @RokMiesiacDo) GROUP BY IdKonta) tbSaldaBiez ON tbKontaPozaksiegowe.Id = tbSaldaBiez.IdKonta LEFT OUTER JOIN " & _
                               " (SELECT IdKonta, SUM(ISNULL(Kwota, 0)) AS KwotaNar FROM tbZapisyPozaksiegowe" & _
                               " WHERE (RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo ) GROUP BY IdKonta) tbSaldaNar ON tbKontaPozaksiegowe.Id = tbSaldaNar.IdKonta "

            lCommand.GroupBy = "GROUP BY tbKontaPozaksiegowe.Id, tbKontaPozaksiegowe.NrKontaValue, tbKontaPozaksiegowe.NrKonta," & _
                               " tbKontaPozaksiegowe.Nazwa, tbKontaPozaksiegowe.IdTypu, tbTypyKontPoza.Sort, tbTypyKontPoza.Nazwa," & _
                               " tbKontaPozaksiegowe.Sprawozdanie, tbSaldaBo.KwotaBo, tbSaldaBiez.KwotaBiez, tbSaldaNar.KwotaNar"
            lCommand.OrderBy = "ORDER BY tbKontaPozaksiegowe.NrKontaValue"
        End If

        ' Applied after the branch, so the filter's conditions reach whichever command was built.
        mvarFiltr.UpdateSqlCommand(lCommand)

        lObjReportTable.SqlCommand = lCommand
        Tables.Add(lObjReportTable)

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            ' The title depends on Okres, so the filter must carry a period.
            Tytul = "Obroty i salda kont dla okresu: " & mvarFiltr.Okres.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Kryteria = mvarFiltr.ToText()
        End Get

    End Property

    ''' <summary>
    ''' Gives subclasses read access to the same filter instance used to build the query.
    ''' </summary>
    Protected ReadOnly Property Filtr() As CFiltrSaldaKontPoza
        Get
            Filtr = mvarFiltr
        End Get
    End Property

End Class
