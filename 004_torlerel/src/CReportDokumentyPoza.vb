' Lists off-ledger documents from V_DOKUMENTY_POZAKSIEGOWE in one table, one row per document. The
' filter object adds its own selection conditions and its text becomes the criteria line. Rows are
' sorted by Ksiegi, period, document type and sequence number.
Imports System.Data.SqlClient

Public Class CReportDokumentyPoza
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyPozaksiegowe

    Public Sub New(lObjFiltr As CFiltrDokumentyPozaksiegowe)
        MyBase.New("DokPoza")

        mvarFiltr = lObjFiltr

    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As CSqlCommand
        Dim lObjTb As CReportTable

        lObjSqlCmd = New CSqlCommand

        '----------------------------------------------------------------------------------
        lObjTb = New CReportTable("tbDokumentyPozaksiegowe")

        lObjSqlCmd.Command = "SELECT Id, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, " & _
            "NrKolejny, NrKsiegowy, DataDokumentu, NrDokumentu, Tresc, Ksiegi, Status"
        lObjSqlCmd.From = "FROM V_DOKUMENTY_POZAKSIEGOWE"
        ' The sort order is fixed here; the filter only adds conditions.
        lObjSqlCmd.OrderBy = "ORDER BY Ksiegi, IdOkresu, IdTypuDokumentu, NrKolejny"
        ' The filter receives the finished command and adds its conditions. Any column it refers
        ' to must exist in the view.
        mvarFiltr.UpdateSqlCommand(lObjSqlCmd)

        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)
        '----------------------------------------------------------------------------------

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Dokumenty pozaksięgowe"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
