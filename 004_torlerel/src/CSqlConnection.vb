' Wraps a single SqlConnection that is opened with the connection string from a CLogOnInfo, then
' runs queries that return DataTable, DataSet, scalar or CRet results. A transaction flag and
' SqlTransaction are shared state: while a transaction is active, every query and non-query method
' here attaches it to its command. OpenSqlConnection must succeed before BeginTransaction,
' ExecuteScalar or ExecuteNonQuerySqlCommand, since those do not open the connection themselves.
' CloseSqlConnection disposes the connection and sets it to Nothing, and a later OpenSqlConnection
' creates a new one.
Imports System.Data.SqlClient
Public Class CSqlConnection
    Private mvarCnn As New SqlConnection
    ''' <summary>
    ''' Only when this flag is True is mvarDbTran attached to commands; mvarDbTran keeps its old
    ''' value after commit or rollback.
    ''' </summary>
    Private mvarTrans As Boolean = False
    Private mvarDbTran As SqlTransaction
    Private mvarLogOnInfo As CLogOnInfo

    Public Event ConnectionStateChange(ByVal e As DbConnectionState)

    Public Enum DbConnectionState
        Closed = 0
        Open = 1
    End Enum

    Friend Sub New(ByVal lObjLogOnInfo As CLogOnInfo)
        mvarLogOnInfo = lObjLogOnInfo
    End Sub

    ''' <summary>
    ''' Reopening an open connection closes it first; a passed logon object replaces the stored one
    ''' for later reopens too. Success returns a default CRet, and failure returns CRet(False,
    ''' message).
    ''' </summary>
    Friend Function OpenSqlConnection(Optional ByVal lObjLogOnInfo As CLogOnInfo = Nothing) As CRet
        OpenSqlConnection = New CRet
        Try


            If IsNothing(mvarCnn) Then mvarCnn = New SqlConnection
            ' SqlConnection rejects a ConnectionString change while open, so the close has to come
            ' before the assignment.
            If mvarCnn.State = ConnectionState.Open Then mvarCnn.Close()
            If Not IsNothing(lObjLogOnInfo) Then mvarLogOnInfo = lObjLogOnInfo
            mvarCnn.ConnectionString = mvarLogOnInfo.GetUserConnectionString
            mvarCnn.Open()


        Catch ex As Exception
            OpenSqlConnection = New CRet(False, ex.Message)

        End Try

    End Function

    Friend Function CloseSqlConnection() As CRet
        CloseSqlConnection = New CRet
        Try
            If Not IsNothing(mvarCnn) Then
                If mvarCnn.State = ConnectionState.Open Then
                    ' The returned CRet is not checked, so a failing USE does not stop the close.
                    ExecuteNonQuerySqlCommand("USE master")
                    mvarCnn.Close()

                End If
            End If

        Catch ex As Exception
            CloseSqlConnection = New CRet(False, ex.Message)

        Finally
            ' This runs even after an error, so the instance is always left without a connection
            ' object until OpenSqlConnection recreates one.
            If Not IsNothing(mvarCnn) Then mvarCnn.Dispose()
            mvarCnn = Nothing

        End Try
    End Function

    Friend ReadOnly Property Cnn() As SqlConnection
        Get
            Cnn = mvarCnn
        End Get
    End Property

    Friend ReadOnly Property Connected() As Boolean
        Get
            Connected = Not IsNothing(mvarCnn) AndAlso mvarCnn.State = ConnectionState.Open
        End Get
    End Property

    Friend Function GetDataTable(ByVal lObjCmd As SqlCommand) As DataTable
        ' ctrl records whether this call opened the connection, so the outer Finally closes only
        ' what it opened and leaves a caller's open connection and transaction untouched.
        Dim ctrl As Boolean = False
        GetDataTable = New DataTable
        Try
            If mvarCnn.State <> ConnectionState.Open Then
                mvarCnn.Open()
                ctrl = True
            End If

            Try
                Dim lObjDa As SqlDataAdapter = New SqlDataAdapter

                lObjCmd.Connection = mvarCnn
                If Trans = True Then lObjCmd.Transaction = DbTran
                ' A semicolon is appended only if the trimmed text lacks one: "SELECT 1" becomes
                ' "SELECT 1;", while "SELECT 1; " is left as is.
                If Right(Trim(lObjCmd.CommandText), 1) <> ";" Then lObjCmd.CommandText = lObjCmd.CommandText & ";"
                lObjDa.SelectCommand = lObjCmd


                Try
                    If lObjDa.SelectCommand.Connection.State = ConnectionState.Closed Then mvarCnn.Open()
                    ' Any error returns Nothing, so callers can tell it from an empty result.
                    lObjDa.Fill(GetDataTable)

                Catch exLoc As Exception
                    Dim q As Boolean = True
                    GetDataTable = Nothing

                Finally
                    lObjDa.Dispose()
                    ' The passed command is disposed here, so callers must not reuse it after the
                    ' call.
                    lObjCmd.Dispose()

                End Try

            Catch ex As Exception
                Dim q As Boolean = True
                GetDataTable = Nothing

            Finally
                If ctrl Then mvarCnn.Close()

            End Try

        Catch exLoc As Exception
            Dim q As Boolean = True
            GetDataTable = Nothing

        Finally

        End Try
    End Function

    ''' <summary>
    ''' This overload builds and runs the command through ObjApp.Db rather than this instance, and
    ''' turns Nothing into an empty DataTable, so a failure looks like an empty result.
    ''' </summary>
    Friend Function GetDataTable(ByVal lObjSqlCommand As CSqlCommand) As DataTable
        Dim lObjCmd As SqlCommand = ObjApp.Db.CreateCommand
        lObjSqlCommand.PrepareSqlCommand(lObjCmd)
        GetDataTable = ObjApp.Db.GetDataTable(lObjCmd)
        If IsNothing(GetDataTable) Then GetDataTable = New DataTable
    End Function

    Friend Function GetDataTableBySql(ByVal lStrSqlCommand As String) As DataTable
        GetDataTableBySql = Nothing
        Dim lObjCmd As SqlCommand = CreateCommand()
        lObjCmd.CommandText = lStrSqlCommand
        Try
            GetDataTableBySql = GetDataTable(lObjCmd)

        Catch exLoc As Exception

        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Follows the same open, run and conditional close flow as GetDataTable, but builds its own
    ''' command and fills a table named lStrTableName inside the returned DataSet.
    ''' </summary>
    Friend Function GetDataSet(ByVal lStrSqlCommand As String, ByVal lStrTableName As String) As DataSet
        Dim ctrl As Boolean = False
        GetDataSet = New DataSet
        Try
            If mvarCnn.State <> ConnectionState.Open Then
                mvarCnn.Open()
                ctrl = True
            End If

            Try
                Dim lObjDa As SqlDataAdapter = New SqlDataAdapter
                Dim lObjCmd As SqlCommand = New SqlCommand

                lObjCmd.Connection = mvarCnn
                If Trans = True Then lObjCmd.Transaction = DbTran
                ' Unlike GetDataTable, the untrimmed original string is used when the semicolon is
                ' appended: for "SELECT 1 " the text becomes "SELECT 1 ;".
                If Right(Trim(lStrSqlCommand), 1) <> ";" Then lObjCmd.CommandText = lStrSqlCommand & ";" Else lObjCmd.CommandText = lStrSqlCommand
                lObjDa.SelectCommand = lObjCmd


                Try
                    If lObjDa.SelectCommand.Connection.State = ConnectionState.Closed Then mvarCnn.Open()
                    lObjDa.Fill(GetDataSet, lStrTableName)

                Catch exLoc As Exception
                    Dim q As Boolean = True
                    GetDataSet = Nothing

                Finally
                    lObjDa.Dispose()
                    lObjCmd.Dispose()

                End Try

            Catch exLoc As Exception
                Dim q As Boolean = True
                GetDataSet = Nothing

            Finally
                If ctrl Then mvarCnn.Close()

            End Try

        Catch exLoc As Exception
            Dim q As Boolean = True
            GetDataSet = Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' The connection is not opened here, so on a closed connection the error is caught and Nothing
    ''' is returned, as for any other failure. A semicolon is always appended: "SELECT 1" runs as
    ''' "SELECT 1;".
    ''' </summary>
    Friend Function ExecuteScalar(ByVal lStrSqlCommand As String) As Object
        Dim lObjCmd As SqlCommand = Nothing
        Try
            lObjCmd = CreateCommand()
            lObjCmd.CommandText = lStrSqlCommand & ";"
            If Trans = True Then lObjCmd.Transaction = DbTran
            ExecuteScalar = lObjCmd.ExecuteScalar
        Catch ex As Exception
            ExecuteScalar = Nothing
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Failures come back as CRet(False, "Source: Message"); the affected-row count is read but not
    ''' returned.
    ''' </summary>
    Friend Function ExecuteNonQuerySqlCommand(ByVal lStrSqlCommand As String) As CRet
        Dim lObjCmd As SqlCommand = Nothing
        Dim lIntTmp As Integer
        Try
            lObjCmd = CreateCommand()
            lObjCmd.CommandText = lStrSqlCommand & ";"
            If Trans = True Then lObjCmd.Transaction = DbTran
            lIntTmp = lObjCmd.ExecuteNonQuery
            Return New CRet
        Catch ex As Exception
            Return New CRet(False, ex.Source & ": " & ex.Message)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try
    End Function

    ''' <summary>
    ''' This overload neither sets the connection, appends a semicolon, nor disposes the command, so
    ''' the caller must attach the connection and owns the command's lifetime.
    ''' </summary>
    Friend Function ExecuteNonQuerySqlCommand(ByVal lObjCmd As SqlCommand) As CRet
        Dim lIntTmp As Integer
        Try
            If Trans = True Then lObjCmd.Transaction = DbTran
            lIntTmp = lObjCmd.ExecuteNonQuery
            Return New CRet
        Catch ex As Exception
            Return New CRet(False, ex.Source & ": " & ex.Message)
        End Try
    End Function

    Friend Function ExistSqlDatabase(ByVal lStrDatabaseName As String) As CRet
        Dim lObjCmd As SqlCommand = CreateCommand()
        ' The name travels as a parameter rather than being concatenated into the text.
        lObjCmd.CommandText = "sp_helpdb @DbName"
        lObjCmd.Parameters.AddWithValue("@DbName", lStrDatabaseName)
        Dim lDTab As DataTable = GetDataTable(lObjCmd)
        ' The database counts as existing only if sp_helpdb returns at least one row; any error
        ' from the procedure makes GetDataTable return Nothing, which also gives CRet(False).
        If Not IsNothing(lDTab) AndAlso lDTab.Rows.Count > 0 Then
            ExistSqlDatabase = New CRet
        Else
            ExistSqlDatabase = New CRet(False)
        End If
    End Function

    ''' <summary>
    ''' Requires an open connection. A call while a transaction is already active starts nothing new
    ''' and still returns True. The transaction uses ReadUncommitted isolation.
    ''' </summary>
    Friend Function BeginTransaction() As Boolean
        If Not mvarTrans Then
            mvarDbTran = mvarCnn.BeginTransaction(IsolationLevel.ReadUncommitted)
            mvarTrans = True
        End If
        BeginTransaction = mvarTrans
    End Function

    ''' <summary>
    ''' Returns False when no transaction is active, so unpaired calls are harmless; after a commit,
    ''' commands stop receiving the transaction.
    ''' </summary>
    Friend Function CommitTrans() As Boolean
        If mvarTrans Then
            mvarDbTran.Commit()
            mvarTrans = False
            Return True
        Else
            Return False
        End If
    End Function

    Friend Function RollbackTrans() As Boolean
        If mvarTrans Then
            mvarDbTran.Rollback()
            mvarTrans = False
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Commands made here get the connection but not the transaction; the methods above attach it
    ''' when Trans is True.
    ''' </summary>
    Friend Function CreateCommand() As SqlCommand
        Return mvarCnn.CreateCommand
    End Function

    Friend ReadOnly Property Trans() As Boolean
        Get
            Trans = mvarTrans
        End Get
    End Property

    Friend ReadOnly Property DbTran() As SqlTransaction
        Get
            DbTran = mvarDbTran
        End Get
    End Property

    Friend ReadOnly Property LogOnInfo() As CLogOnInfo
        Get
            LogOnInfo = mvarLogOnInfo
        End Get
    End Property

End Class
