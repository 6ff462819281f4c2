' Lists accounting documents from V_DOKUMENTY_KSIEGOWE in one table, one row per document with its
' Wn and Ma totals. The filter object adds its own conditions to the command. The same filter's
' text becomes the criteria line, and the title is fixed.
Imports System.Data.SqlClient

Public Class CReportDokKs
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyKsiegowe

    Public Sub New(lObjFiltr As CFiltrDokumentyKsiegowe)
        MyBase.New("DokKs")

        mvarFiltr = lObjFiltr

    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As CSqlCommand
        Dim lObjTb As CReportTable

        lObjSqlCmd = New CSqlCommand

        '------------------------------------------------------------------------------------
        lObjTb = New CReportTable("tbMainTable")

        lObjSqlCmd.Command = "SELECT Id, NrKsiegowy, DataDokumentu, NrDokumentu, Tresc, SumaWn, SumaMa, OwnerId, IdRejestru, NrKolejny, NazwaRejestru, RokMiesiac "
        lObjSqlCmd.From = "FROM V_DOKUMENTY_KSIEGOWE"
        ' The sort order is fixed here as month, then register, then document date; the filter
        ' does not set it.
        lObjSqlCmd.OrderBy = "ORDER BY RokMiesiac, IdRejestru, DataDokumentu"
        ' The filter receives the otherwise finished command and adds its selection conditions to
        ' it. Any condition change belongs in the filter class, not here.
        mvarFiltr.UpdateSqlCommand(lObjSqlCmd)

        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)
        '------------------------------------------------------------------------------------

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Dokumenty księgowe"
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
