' Prints one accounting document with its entries rolled up to synthetic accounts. The header
' table is read exactly as in the detailed document report. The entry table groups amounts by the
' account matched on the first five characters of each entry's NrKontaValue. Dokument exposes the
' document the report was created for.
Imports System.Data.SqlClient

Public Class CReportDokKsDSynt
    Inherits CBaseReport

    Private mvarDokument As CDokumentKsiegowy
    Public ReadOnly Property Dokument As CDokumentKsiegowy
        Get
            Return mvarDokument
        End Get
    End Property

    Public Sub New(lObjItem As CDokumentKsiegowy)
        MyBase.New("DokKsDSynt")

        mvarDokument = lObjItem

    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As CSqlCommand
        Dim lObjTb As CReportTable

        lObjTb = New CReportTable("tbMainTable")

        lObjSqlCmd = New CSqlCommand

        lObjSqlCmd.Command = "SELECT Id, NrKsiegowy, DataWprowadzenia, DataDokumentu, DataZdarzenia, TerminPlatnosci, NrDokumentu, Tresc, SumaWn, SumaMa, OwnerId, IdRejestru, NrKolejny, NazwaRejestru, RokMiesiac"
        lObjSqlCmd.From = "FROM V_DOKUMENTY_KSIEGOWE"
        lObjSqlCmd.WhereItems.Add("Id = " & mvarDokument.Id)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)

        '----------------------------------------------------------------------------------
        lObjTb = New CReportTable("tbSumyZapisow")

        lObjSqlCmd = New CSqlCommand

        ' Wn and Ma amounts are summed per matched account. For example, two entries whose
        ' NrKontaValue share the same first five characters, with KwotaWn 100 and 50, become one
        ' row with KwotaWn 150. This happens only when tbKonta has a row whose NrKontaValue equals
        ' those five characters; the inner join drops entries that have no such row.
        lObjSqlCmd.Command = "SELECT tbZapisy.IdDokumentu, tbKonta.NrKontaValue, tbKonta.NrKonta, tbKonta.Nazwa AS NazwaKonta, " &
                                "SUM(tbZapisy.KwotaWn) AS KwotaWn, SUM(tbZapisy.KwotaMa) AS KwotaMa"
        lObjSqlCmd.From = "FROM  tbZapisy INNER JOIN " &
                                "tbKonta ON LEFT(tbZapisy.NrKontaValue, 5) = tbKonta.NrKontaValue"
        lObjSqlCmd.GroupBy = "GROUP BY tbZapisy.IdDokumentu, tbKonta.NrKontaValue, tbKonta.NrKonta, tbKonta.Nazwa"
        ' IdDokumentu is fixed by the WHERE condition, so in effect the rows come sorted by
        ' account value.
        lObjSqlCmd.OrderBy = "ORDER BY tbZapisy.IdDokumentu, tbKonta.NrKontaValue, tbKonta.NrKonta, tbKonta.Nazwa"
        lObjSqlCmd.WhereItems.Add("tbZapisy.IdDokumentu = " & mvarDokument.Id)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)
        '------------------------------------------------------------------------------------


        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Dokument księgowy " & mvarDokument.NrKsiegowy
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
