' Lists accounting document entries from V_DOKUMENTY_KSIEGOWE_ZAPISY, one row per entry with its
' document's columns repeated on each row. It uses the same filter type as the document list, so
' both reports can be selected by the same criteria. Rows are sorted by month, register and
' document date, and the filter text becomes the criteria line.
Imports System.Data.SqlClient

Public Class CReportDokKsZ
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyKsiegowe

    Public Sub New(lObjFiltr As CFiltrDokumentyKsiegowe)
        MyBase.New("DokKsZ")

        mvarFiltr = lObjFiltr

    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As CSqlCommand
        Dim lObjTb As CReportTable

        lObjSqlCmd = New CSqlCommand

        '----------------------------------------------------------------------------------
        lObjTb = New CReportTable("tbMainTable")

        lObjSqlCmd.Command = "SELECT IdDokumentu, OwnerId, IdRejestru, NazwaRejestru, RokMiesiac, NrKolejny , NrKsiegowy, DataDokumentu, NrDokumentu, Tresc, IdZapisu, NrKonta, Opis, KwotaWn, KwotaMa, Ksiegi, Status "
        lObjSqlCmd.From = "FROM V_DOKUMENTY_KSIEGOWE_ZAPISY"
        lObjSqlCmd.OrderBy = "ORDER BY RokMiesiac, IdRejestru, DataDokumentu"
        ' The filter adds its selection conditions to the finished command. The view's columns
        ' must include whatever the filter refers to.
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
            Return "Dokumenty księgowe - zapisy"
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
