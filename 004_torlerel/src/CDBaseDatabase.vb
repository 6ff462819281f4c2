''' <summary>
''' Opens one OleDb connection to a dBASE III data source through the Jet OLE DB provider and runs
''' SQL text over it. Open must run before any query, because each query helper takes its connection
''' from the shared field mvarCnn, and Close releases that connection. The helpers trap their own
''' errors: table reads give an empty DataTable, scalar reads give Nothing, and non-queries give a
''' failed CRet holding the message. TableExist and CopyDbfTableToMdb are built on these helpers.
''' </summary>
Public Class CDBaseDatabase

    Dim mvarCnn As System.Data.OleDb.OleDbConnection

    Friend Function Open(ByVal lStrDataSource As String) As CRet

        Dim lRet As New CRet

        mvarCnn = New System.Data.OleDb.OleDbConnection
        mvarCnn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" & ";Data Source=" & lStrDataSource & ";Extended Properties=dBASE III"

        Try

            mvarCnn.Open()

        Catch ex As Exception
            ' On failure the caller gets False with a message naming the data source and the
            ' provider's error; otherwise the CRet made at the start is returned unchanged.
            lRet = New CRet(False, "Nie można otworzyć bazy danych (" & lStrDataSource & ")" & vbCrLf & ex.Message)

        End Try


        Return lRet

    End Function

    Friend Sub Close()

        ' Lets Close run before Open, when no connection object exists yet.
        If Not IsNothing(mvarCnn) Then
            mvarCnn.Close()

        End If

    End Sub

    Friend Function GetDataTableBySql(ByVal lStrSqlCommand As String) As System.Data.DataTable

        Dim lRet As New System.Data.DataTable
        Dim lObjCmd As New System.Data.OleDb.OleDbCommand

        lObjCmd.Connection = mvarCnn
        lObjCmd.CommandText = lStrSqlCommand

        Try

            ' GetDataTable traps its own errors, so a failed query still leaves an empty table in
            ' lRet.
            lRet = GetDataTable(lObjCmd)
        Catch ex As Exception

        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing

        End Try

        Return lRet

    End Function

    Friend Function GetDataTable(ByVal lObjCmd As System.Data.OleDb.OleDbCommand) As System.Data.DataTable

        Dim lRet As New System.Data.DataTable
        Dim lObjDa As New System.Data.OleDb.OleDbDataAdapter

        Try

            lObjCmd.Connection = mvarCnn

            ' The semicolon is added only when the trimmed text lacks one, so "SELECT * FROM A"
            ' becomes "SELECT * FROM A;" and "SELECT 1;" is left as it is.
            If Right(Trim(lObjCmd.CommandText), 1) <> ";" Then

                lObjCmd.CommandText = lObjCmd.CommandText & ";"

            End If

            lObjDa.SelectCommand = lObjCmd
            lObjDa.Fill(lRet)

        Catch ex As Exception

            ' The error is dropped, so callers can see a failure only as a table with no columns,
            ' which TableExist relies on.
            Dim lbDummyError As Boolean = True

        Finally
            lObjDa.Dispose()

        End Try

        Return lRet

    End Function

    Friend Function ExecuteScalar(ByVal lStrSqlCommand As String) As Object

        Dim lRet As Object
        Dim lObjCmd As New System.Data.OleDb.OleDbCommand

        Try

            lObjCmd.Connection = mvarCnn
            ' Here the semicolon is appended without checking whether the text already ends with
            ' one.
            lObjCmd.CommandText = lStrSqlCommand & ";"
            lRet = lObjCmd.ExecuteScalar
        Catch ex As Exception

            ' Nothing marks any failure, and a query that itself yields Nothing looks the same.
            lRet = Nothing
        Finally
            lObjCmd.Dispose()

            lObjCmd = Nothing

        End Try

        Return lRet

    End Function

    Friend Function ExecuteNonQuery(ByVal lStrSqlCommand As String) As CRet

        Dim lRet As New CRet
        Dim lNumRecs As Integer

        Dim lObjCmd As New System.Data.OleDb.OleDbCommand

        Try

            lObjCmd.Connection = mvarCnn
            lObjCmd.CommandText = lStrSqlCommand & ";"
            ' The affected row count is not passed on; only success or the exception message
            ' reaches the caller.
            lNumRecs = lObjCmd.ExecuteNonQuery
        Catch ex As Exception

            lRet = New CRet(False, ex.Message)
        Finally
            lObjCmd.Dispose()

            lObjCmd = Nothing

        End Try

        Return lRet

    End Function

    Friend Function TableExist(ByVal lStrTableName As String) As CRet

        Dim lRet As New CRet
        Dim ldt As System.Data.DataTable

        ' A missing table makes the query fail inside GetDataTable, which then returns a table
        ' with no columns. An existing but empty table still gets its columns from Fill, so it
        ' counts as existing.
        ldt = GetDataTableBySql("SELECT TOP 1 * FROM " & lStrTableName)

        If ldt.Columns.Count = 0 Then

            lRet = New CRet(False)

        End If

        Return lRet

    End Function

    Friend Function CopyDbfTableToMdb(ByVal lStrSrcTableName As String, ByVal lStrDestTableName As String, ByVal lStrMdbFileName As String) As CRet

        Dim lRet As New CRet

        If lRet.BResult Then

            ' IN 'file' places the new table in the given MDB file; only the destination name is
            ' bracketed.
            lRet = ExecuteNonQuery("SELECT " & lStrSrcTableName & ".* INTO [" & lStrDestTableName & "] IN '" & lStrMdbFileName & "' FROM " & lStrSrcTableName & "")
        End If

        Return lRet

    End Function

End Class
