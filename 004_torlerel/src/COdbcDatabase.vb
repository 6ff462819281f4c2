' Wraps one ODBC connection and runs SQL over it; Open must run first, since every query method
' attaches that shared connection. GetDataTableBySql hands its command to GetDataTable, which
' fills a table through an adapter, and TableExist probes a table through that path.
Option Explicit On

Imports System.Data.Odbc

Public Class COdbcDatabase
    Dim mvarCnn As OdbcConnection

    Friend Function Open(ByVal lStrDns As String) As CRet
        Dim lRet As New CRet

        mvarCnn = New OdbcConnection
        mvarCnn.ConnectionString = "Dsn=" & lStrDns & ";driverid=21;fil=dBase III;maxbuffersize=2048;pagetimeout=600"

        Try
            mvarCnn.Open()
        Catch ex As Exception
            ' On failure the result is rebuilt with False and a message holding the DSN and the
            ' driver error.
            lRet = New CRet(False, "Nie można otworzyć bazy danych (" & lStrDns & ")" & vbCrLf & ex.Message)
        End Try

        Return lRet
    End Function

    Friend Sub Close()
        If Not IsNothing(mvarCnn) Then
            mvarCnn.Close()
        End If
    End Sub

    Friend Function GetDataTableBySql(ByVal lStrSqlCommand As String) As DataTable
        Dim lDt As New DataTable
        Dim lCmd As New OdbcCommand

        lCmd.Connection = mvarCnn
        lCmd.CommandText = lStrSqlCommand

        Try
            ' Errors are dropped here, so the caller gets an empty DataTable with no columns.
            lDt = GetDataTable(lCmd)
        Catch ex As Exception
        Finally
            lCmd.Dispose()
            lCmd = Nothing
        End Try
        Return lDt
    End Function

    Friend Function GetDataTable(ByVal lObjCmd As OdbcCommand) As DataTable
        Dim lDt As New DataTable
        Dim lAdp As New OdbcDataAdapter
        Dim lErr As Boolean

        Try
            lObjCmd.Connection = mvarCnn

            ' For example, "SELECT * FROM T" gains a ";", while "SELECT 1; " is left unchanged.
            If Right(Trim(lObjCmd.CommandText), 1) <> ";" Then
                lObjCmd.CommandText = lObjCmd.CommandText & ";"
            End If

            lAdp.SelectCommand = lObjCmd
            lAdp.Fill(lDt)
        Catch ex As Exception
            lErr = True
            ' Rethrows once Finally has disposed the adapter.
            Throw
        Finally
            lAdp.Dispose()
        End Try

        Return lDt
    End Function

    Friend Function ExecuteScalar(ByVal lStrSqlCommand As String) As Object
        Dim lCmd As New OdbcCommand

        Try
            lCmd.Connection = mvarCnn
            ' Here the ";" is appended unconditionally, and any failure returns Nothing.
            lCmd.CommandText = lStrSqlCommand & ";"

            Return lCmd.ExecuteScalar()
        Catch ex As Exception
            Return Nothing
        Finally
            lCmd.Dispose()
            lCmd = Nothing
        End Try
    End Function

    Friend Function TableExist(ByVal lStrTableName As String) As CRet
        Dim lRet As New CRet

        Dim lDt As DataTable = GetDataTableBySql("SELECT TOP 1 * FROM " & lStrTableName)

        ' A failed query, such as one on a missing table, yields zero columns, which is read as
        ' absence.
        If lDt.Columns.Count = 0 Then
            lRet = New CRet(False)
        End If

        Return lRet
    End Function

End Class
