' Builds the "DokCzVat" report, one table of rent-document item amounts totalled per accounting
' period, document type and VAT rate, limited to a single period taken from the filter. The
' constructor only stores the filter. PrepareReportTables turns the filter into an SQL command for
' that table, then adds the header/footer, title and criteria formula fields. The text for the
' title and criteria fields comes from Tytul and Kryteria.
Imports System.Data.SqlClient

Public Class CReportDokCzVat
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyCzynszowe

    Public Sub New(lObjFiltr As CFiltrDokumentyCzynszowe)
        MyBase.New("DokCzVat")

        mvarFiltr = lObjFiltr


    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As CSqlCommand
        Dim lObjTb As CReportTable

        lObjSqlCmd = New CSqlCommand

        '----------------------------------------------------------------------------------
        lObjTb = New CReportTable("tbDokumenty")

        ' The descriptive columns of the document type and VAT rate are repeated in GROUP BY so
        ' that they can be selected next to the sums. Each result row is one period, document type
        ' and VAT rate combination, with WrNetto, WrVat and WrBrutto summed over its items.
        lObjSqlCmd.Command = "SELECT tbDokumentyCzynszowe.IdOkresu, tbDokumentyCzynszowe.IdTypuDokumentu, " &
                "tbTypyDokumentowCzynszowych.Nazwa AS NazwaTypuDokumentu, tbTypyDokumentowCzynszowych.Sort AS SortTypuDokumentu, tbTypyDokumentowCzynszowych.Symbol AS SymbolTypuDokumentu, " &
                "tbPozycjeDokumentowCzynszowych.IdStawkiVat, tbStawkiVat.Nazwa AS NazwaStawkiVat, tbStawkiVat.Stawka AS StawkaVat, " &
                "SUM(tbPozycjeDokumentowCzynszowych.WrNetto) AS WrNetto, SUM(tbPozycjeDokumentowCzynszowych.WrVat) AS WrVat, SUM(tbPozycjeDokumentowCzynszowych.WrBrutto) AS WrBrutto"

        lObjSqlCmd.From = "FROM tbDokumentyCzynszowe INNER JOIN " &
                "tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego INNER JOIN " &
                "tbStawkiVat ON tbPozycjeDokumentowCzynszowych.IdStawkiVat = tbStawkiVat.Id INNER JOIN " &
                "tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id"

        lObjSqlCmd.GroupBy = "GROUP BY tbDokumentyCzynszowe.IdOkresu, tbDokumentyCzynszowe.IdTypuDokumentu, " &
                "tbTypyDokumentowCzynszowych.Nazwa, tbTypyDokumentowCzynszowych.Sort, tbTypyDokumentowCzynszowych.Symbol, " &
                "tbPozycjeDokumentowCzynszowych.IdStawkiVat, tbStawkiVat.Nazwa, tbStawkiVat.Stawka"

        ' Only the starting period (OkresOd) of the filter's accounting period restricts the rows,
        ' so the table covers exactly one period. Its Id is concatenated into the condition text
        ' as a number.
        lObjSqlCmd.WhereItems.Add("tbDokumentyCzynszowe.IdOkresu = " & mvarFiltr.OkresKsiegowy.OkresOd.Id)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)
        '----------------------------------------------------------------------------------

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Dim lStrRes As String = "Dokumenty czynszowe - zestawienie vat"

            Return lStrRes
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' The criteria line is the accounting period's own text form, so it matches the period
            ' used in the WHERE condition.
            Dim lStrRes As String = mvarFiltr.OkresKsiegowy.ToText

            Return lStrRes
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
