' Prints one accounting document in detail. The main table holds the document's header row from
' V_DOKUMENTY_KSIEGOWE. A second table holds each of its entries with account number and name.
' Dokument exposes the document the report was created for.
Imports System.Data.SqlClient

Public Class CReportDokKsD
    Inherits CBaseReport

    Private mvarDokument As CDokumentKsiegowy
    Public ReadOnly Property Dokument As CDokumentKsiegowy
        Get
            Return mvarDokument
        End Get
    End Property

    Public Sub New(lObjItem As CDokumentKsiegowy)
        MyBase.New("DokKsD")

        mvarDokument = lObjItem

    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As CSqlCommand
        Dim lObjTb As CReportTable

        lObjTb = New CReportTable("tbMainTable")

        lObjSqlCmd = New CSqlCommand

        lObjSqlCmd.Command = "SELECT Id, NrKsiegowy, DataWprowadzenia, DataDokumentu, DataZdarzenia, TerminPlatnosci, NrDokumentu, Tresc, SumaWn, SumaMa, OwnerId, IdRejestru, NrKolejny, NazwaRejestru, RokMiesiac"
        lObjSqlCmd.From = "FROM V_DOKUMENTY_KSIEGOWE"
        ' The document Id is concatenated into the condition, so the table holds at most that one
        ' document's row.
        lObjSqlCmd.WhereItems.Add("Id = " & mvarDokument.Id)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)

        '----------------------------------------------------------------------------------
        lObjTb = New CReportTable("tbSumyZapisow")

        lObjSqlCmd = New CSqlCommand

        ' Rows are individual entries, not sums, despite the table name. The inner join on
        ' NrKontaValue drops any entry whose account value has no match in V_KONTA_ALL.
        lObjSqlCmd.Command = "SELECT tbZapisy.IdDokumentu, tbZapisy.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, tbZapisy.KwotaWn, tbZapisy.KwotaMa"
        lObjSqlCmd.From = "FROM tbZapisy INNER JOIN" &
                    " V_KONTA_ALL" &
                    " ON tbZapisy.NrKontaValue = V_KONTA_ALL.NrKontaValue"
        ' Sorting by item and then entry Id keeps the entries in their entry order within each
        ' document item.
        lObjSqlCmd.OrderBy = "ORDER BY tbZapisy.IdPozycjiDokumentu, tbZapisy.Id"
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
