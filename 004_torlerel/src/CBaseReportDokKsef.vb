''' <summary>
''' Builds the dataset for KSeF document reports as one table, tbDokumenty, read from
''' tbDokumentyKsef. Where a row in tbDokumenty shares the KsefNumber, the table also carries an
''' accounting number made from that row's register symbol, period name and sequence number. The
''' constructor stores a filter, a single document, or both. PrepareReportTables limits the query to
''' that document's Id when one is given and otherwise lets the filter add its conditions. Tytul
''' becomes the invoice number in single-document mode.
''' </summary>
Public MustInherit Class CBaseReportDokKsef
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyKsef = Nothing
    Private mvarDokument As CDokumentKsef = Nothing

    ''' <summary>
    ''' lObjFiltr is read only when lObjDokument is Nothing, so passing a document makes the report
    ''' cover that one record.
    ''' </summary>
    Public Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrDokumentyKsef, Optional ByVal lObjDokument As CDokumentKsef = Nothing)
        MyBase.new(lStrReportName)
        mvarFiltr = lObjFiltr
        mvarDokument = lObjDokument
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim Tbl As CReportTable
        Dim SqlCmd As CSqlCommand

        SqlCmd = New CSqlCommand
        Tbl = New CReportTable("tbDokumenty")
        ' NrKsiegowy is built only when the joined tbDokumenty row has a KsefNumber and is an
        ' empty string otherwise. For example, symbol FZ, period name P1 and number 7 give 'FZ
        ' P1/7'. Several tbDokumenty rows with the same KsefNumber produce one output row each.
        SqlCmd.Command = "SELECT DK.Id, CAST(DK.IssueDate AS DATETIME) AS IssueDate, DK.Kontekst As Kontekst, " & _
                        "CASE WHEN DOKKS.KsefNumber IS NULL THEN '' ELSE RD.Symbol + ' ' + O.Nazwa + '/' + CAST(DOKKS.NrKolejny AS varchar) END AS NrKsiegowy, " & _
                        "DK.StatusWewOpis, " & _
                        "DK.PermanentStorageDate, DK.DataWyslaniaOdebrania, DK.KsefNumber, " & _
                        "DK.SellerName, DK.BuyerName, DK.InvoiceNumber, " & _
                        "DK.NetAmount, DK.VatAmount, DK.GrossAmount, DK.Opis AS Opis, DK.HtmlPreview"
        SqlCmd.From = "FROM tbDokumentyKsef DK LEFT JOIN tbDokumenty DOKKS ON DK.KsefNumber = DOKKS.KsefNumber LEFT JOIN tbRejestryDokumentow RD ON DOKKS.IdRejestru = RD.Id LEFT JOIN tbOkresy O ON DOKKS.IdOkresu = O.Id "
        SqlCmd.OrderBy = "ORDER BY DK.PermanentStorageDate"
        ' A single document takes precedence, and the filter is not touched in that branch, so
        ' mvarFiltr may be Nothing there.
        If Not IsNothing(mvarDokument) Then
            SqlCmd.WhereItems.Add("DK.Id = " & mvarDokument.Id)
        Else
            ' Without a document the filter must be set, because its UpdateSqlCommand supplies the
            ' WHERE conditions.
            mvarFiltr.UpdateSqlCommand(SqlCmd)
        End If

        Tbl.SqlCommand = SqlCmd
        Tables.Add(Tbl)

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)

        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Nip)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)
        AddFormulaFields(CBaseReport.eFieldsType.UserName)
    End Sub

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            ' Returns an empty string when no filter was passed.
            If Not IsNothing(mvarFiltr) Then
                Return mvarFiltr.ToText
            Else
                Return ""
            End If
        End Get
    End Property

    Protected Overrides ReadOnly Property Tytul As String
        Get
            If IsNothing(mvarDokument) Then
                Return "Dokumenty Ksef"
            Else
                Return mvarDokument.InvoiceNumber
            End If
        End Get
    End Property
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
