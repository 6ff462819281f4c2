''' <summary>
''' Produces one SQL-backed table, tbSprFinPoza. It holds, for each tbKontaPozaksiegowe account that
''' has a tbSekcjeSprFinPoza section, the summed Kwota of its tbZapisyPozaksiegowe rows together
''' with section and account-type columns. PrepareReportTables builds the query, hands it to the
''' stored CFiltrSaldaKontPoza, then requests the header/footer, title and criteria formula fields.
''' Tytul and Kryteria read the same filter, Tytul through the Filtr property.
''' </summary>
Public Class CReportSprFinPoza
    Inherits CBaseReport

    Private mvarFiltr As CFiltrSaldaKontPoza


    Friend Sub New(ByVal lObjFiltr As CFiltrSaldaKontPoza)
        MyBase.New("SprFinPoza")
        mvarFiltr = lObjFiltr
    End Sub


    Protected Overrides Sub PrepareReportTables()
        Dim lObjCommand As New CSqlCommand
        Dim lObjTable As CReportTable

        lObjTable = New CReportTable("tbSprFinPoza")
        lObjCommand.Command = "SELECT tbKontaPozaksiegowe.IdSekcjiSprFinPoza, tbSekcjeSprFinPoza.Nazwa AS NazwaSekcji, tbSekcjeSprFinPoza.Sort AS SortSekcji, tbTypyKontPoza.Typ AS TypKonta, tbTypyKontPoza.Nazwa AS NazwaTypuKonta, tbZapisyPozaksiegowe.IdKonta, tbKontaPozaksiegowe.NrKontaValue, tbKontaPozaksiegowe.NrKonta, tbKontaPozaksiegowe.Nazwa AS NazwaKonta, SUM(tbZapisyPozaksiegowe.Kwota) AS Kwota, tbSekcjeSprFinPoza.TekstWynikDod, tbSekcjeSprFinPoza.TekstWynikUj, tbSekcjeSprFinPoza.Suma"
        lObjCommand.From = "FROM  tbZapisyPozaksiegowe INNER JOIN tbKontaPozaksiegowe ON tbZapisyPozaksiegowe.IdKonta = tbKontaPozaksiegowe.Id INNER JOIN tbTypyKontPoza ON tbKontaPozaksiegowe.IdTypu = tbTypyKontPoza.Id INNER JOIN tbSekcjeSprFinPoza ON tbKontaPozaksiegowe.IdSekcjiSprFinPoza = tbSekcjeSprFinPoza.Id"
        ' Every non-aggregated selected column is listed here, so each output row is one account.
        ' A column added to the SELECT must also be added to this list, or the query fails.
        lObjCommand.GroupBy = "GROUP BY tbZapisyPozaksiegowe.IdKonta, tbKontaPozaksiegowe.NrKonta, tbKontaPozaksiegowe.NrKontaValue, tbKontaPozaksiegowe.IdSekcjiSprFinPoza, tbTypyKontPoza.Nazwa, tbTypyKontPoza.Typ, tbSekcjeSprFinPoza.Nazwa, tbSekcjeSprFinPoza.Sort, tbSekcjeSprFinPoza.TekstWynikDod, tbSekcjeSprFinPoza.TekstWynikUj, tbSekcjeSprFinPoza.Suma, tbKontaPozaksiegowe.Nazwa"
        ' Sections follow their Sort value, TypKonta runs descending within a section, and
        ' accounts then follow NrKontaValue.
        lObjCommand.OrderBy = "ORDER BY SortSekcji, TypKonta DESC, tbKontaPozaksiegowe.NrKontaValue"
        ' Accounts with no section are left out.
        lObjCommand.WhereItems.Add("(NOT (tbKontaPozaksiegowe.IdSekcjiSprFinPoza IS NULL))")
        ' Only an upper month bound is set, so the sums are cumulative up to @RokMiesiacDo. No
        ' value for that parameter is set in this method before the filter receives the command.
        lObjCommand.WhereItems.Add("(RokMiesiac <= @RokMiesiacDo)")

        mvarFiltr.UpdateSqlCommand(lObjCommand)
        lObjTable.SqlCommand = lObjCommand

        Tables.Add(lObjTable)

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Sprawozdanie finansowe na dzień: " & Format(Filtr.Okres.MaxDate, "yyyy-MM-dd")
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

    Protected ReadOnly Property Filtr() As CFiltrSaldaKontPoza
        Get
            Return mvarFiltr
        End Get
    End Property

End Class
