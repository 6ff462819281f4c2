''' <summary>
''' Lists KSeF documents whose StatusWew equals No, optionally narrowed by one free-text value that
''' is read either as a date or as a search phrase. GetCollSqlCommands returns a collection holding
''' exactly one command, with table name tbDokumentyKsef. PrepareReportTables only calls the base
''' implementation. The same free-text value becomes the criteria text.
''' </summary>
Public Class CReportDokKsefNieZatwAllEw
    Inherits CBaseReportAllEw

    Private mvarFiltrValue As String = ""

    Public Sub New(ByVal lFiltrValue As String)
        MyBase.new("DokKsefNieZatwAllEw")
        mvarFiltrValue = lFiltrValue
    End Sub

    Protected Overrides Sub PrepareReportTables()
        MyBase.PrepareReportTables()
    End Sub

    Public Overrides Function GetCollSqlCommands() As Collection
        Dim collSqlCmds As Collection = New Collection
        Dim SqlCmd As CSqlCommand

        SqlCmd = New CSqlCommand
        SqlCmd.TableName = "tbDokumentyKsef"
        SqlCmd.Command = "SELECT DK.Id, CAST(DK.IssueDate AS DATETIME) AS IssueDate, DK.Kontekst As Kontekst, " &
                        "DK.StatusWewOpis, " &
                        "DK.PermanentStorageDate, DK.DataWyslaniaOdebrania, DK.KsefNumber, " &
                        "DK.SellerName, DK.BuyerName, DK.InvoiceNumber, " &
                        "DK.NetAmount, DK.VatAmount, DK.GrossAmount, DK.Opis AS Opis"
        SqlCmd.From = "FROM tbDokumentyKsef DK"
        SqlCmd.OrderBy = "ORDER BY DK.PermanentStorageDate"
        SqlCmd.WhereItems.Add("DK.StatusWew=" & CApp.YesNo.No)
        ' Blank or whitespace-only input adds no condition, so every such document is listed.
        If Trim(mvarFiltrValue) <> "" Then
            ' A value that IsDate accepts matches IssueDate exactly at midnight of that day,
            ' because only its date part is passed. Any other value is upper-cased and searched
            ' within the upper-cased seller, buyer and invoice number, so 'abc' matches a seller
            ' named 'xAbCy'.
            If IsDate(mvarFiltrValue) Then
                SqlCmd.WhereItems.Add("CAST(DK.IssueDate AS DATETIME)=@Param")
                SqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Param", CDate(mvarFiltrValue).Date))
            Else
                SqlCmd.WhereItems.Add("(UPPER(DK.SellerName) LIKE '%' + @Param + '%' OR " &
                                        "UPPER(DK.BuyerName) LIKE '%' + @Param + '%' OR " &
                                        "UPPER(DK.InvoiceNumber) LIKE '%' + @Param + '%')")
                SqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Param", UCase(mvarFiltrValue)))
            End If
        End If
        collSqlCmds.Add(SqlCmd)
        Return collSqlCmds
    End Function

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Dokumenty Ksef nie zatwierdzone."
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            ' The criteria show the trimmed input, or nothing when the input is blank.
            If Trim(mvarFiltrValue) <> "" Then
                Return Trim(mvarFiltrValue)
            Else
                Return ""
            End If
        End Get
    End Property

End Class
