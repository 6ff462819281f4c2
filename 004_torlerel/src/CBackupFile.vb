' Reads the header of a SQL Server backup file with RESTORE HEADERONLY over the admin connection
' taken from AdminLogOnInfo, and keeps the first returned row in read-only properties. Set
' FileName, through the constructor or the property, and AdminLogOnInfo before calling Refresh.
' Refresh first resets every header field to its default, so a failed or empty read leaves empty
' strings, zeros and the current time. ValidBackupFile then reports false. Errors are shown in
' message boxes rather than thrown.
Imports System.Data.SqlClient
Public Class CBackupFile

    Private mvarFileName As String = ""
    Private mvarAdminLogOnInfo As New CLogOnInfo("")

    Private mvarBackupName As String = ""
    Private mvarBackupDescription As String = ""
    Private mvarUserName As String = ""
    Private mvarServerName As String = ""
    Private mvarDatabaseName As String = ""
    Private mvarDatabaseVersion As Integer = 0
    ''' <summary>
    ''' Defaults to the moment the object is created and is reset to the current time by Refresh, so
    ''' it has no meaning unless ValidBackupFile is true.
    ''' </summary>
    Private mvarBackupStartDate As Date = Now
    Private mvarCodePage As Short = 0
    Private mvarCollation As String = ""

    Public Sub New()
    End Sub
    Public Sub New(ByVal lStrFileName As String)
        mvarFileName = lStrFileName
    End Sub

    ''' <summary>
    ''' Copies one RESTORE HEADERONLY row into the fields, and each DBNull becomes the same default
    ''' that Refresh resets to. If a column is missing or a conversion fails, the message is shown
    ''' and fields assigned before the failure keep their new values.
    ''' </summary>
    Protected Sub FillFromDb(ByVal lObjRow As DataRow)
        Try
            mvarBackupName = IIf(IsDBNull(lObjRow("BackupName")), "", lObjRow("BackupName"))
            mvarBackupDescription = IIf(IsDBNull(lObjRow("BackupDescription")), "", lObjRow("BackupDescription"))
            mvarUserName = IIf(IsDBNull(lObjRow("UserName")), "", lObjRow("UserName"))
            mvarServerName = IIf(IsDBNull(lObjRow("ServerName")), "", lObjRow("ServerName"))
            mvarDatabaseName = IIf(IsDBNull(lObjRow("DatabaseName")), "", lObjRow("DatabaseName"))
            ' IIf returns Object, so the value is narrowed to Integer (and to Date and Short
            ' below) by implicit late-bound conversion.
            mvarDatabaseVersion = IIf(IsDBNull(lObjRow("DatabaseVersion")), 0, lObjRow("DatabaseVersion"))
            mvarBackupStartDate = IIf(IsDBNull(lObjRow("BackupStartDate")), Now, lObjRow("BackupStartDate"))
            mvarCodePage = IIf(IsDBNull(lObjRow("CodePage")), 0, lObjRow("CodePage"))
            mvarCollation = IIf(IsDBNull(lObjRow("Collation")), "", lObjRow("Collation"))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Refresh()
        Dim lObjSqlDs As New DataSet
        Dim lObjSqlDataTable As DataTable
        Dim lObjSqlAdapter As New SqlDataAdapter
        Dim lObjSqlCommand As SqlCommand
        Dim lObjSqlConnection As New SqlConnection
        Dim lObjRow As DataRow
        ' Clearing first keeps a previously read file's header from surviving a failed read of a
        ' new one.
        mvarBackupName = ""
        mvarBackupDescription = ""
        mvarUserName = ""
        mvarServerName = ""
        mvarDatabaseName = ""
        mvarDatabaseVersion = 0
        mvarBackupStartDate = Now
        mvarCodePage = 0
        mvarCollation = ""

        lObjSqlConnection.ConnectionString = AdminLogOnInfo.GetAdminConnectionString
        Try
            lObjSqlConnection.Open()
            lObjSqlCommand = lObjSqlConnection.CreateCommand
            ' The path is passed as the value of the @FileName parameter, and the server resolves
            ' it on its own file system.
            lObjSqlCommand.CommandText = "RESTORE HEADERONLY FROM DISK = @FileName"
            lObjSqlCommand.Parameters.AddWithValue("@FileName", FileName)
            lObjSqlAdapter.SelectCommand = lObjSqlCommand
            lObjSqlAdapter.Fill(lObjSqlDs)
            lObjSqlDataTable = lObjSqlDs.Tables(0)
            ' Only the first row is used. A file holding several backup sets returns one row per
            ' set, and the later ones are ignored. With no rows the reset defaults stay.
            For Each lObjRow In lObjSqlDataTable.Rows
                FillFromDb(lObjRow)
                Exit For
            Next
            lObjSqlConnection.Close()
            Dim lRetv As OperationResult = New OperationResult
        Catch ex As Exception
            lObjSqlConnection.Close()
            ' Failures are reported only through this message box. Callers learn of them through
            ' ValidBackupFile being false.
            Dim lRet = New OperationResult(False, ex.Message)
            lRet.MessageBox("", MsgBoxStyle.Information)
        Finally
            lObjSqlConnection.Close()
        End Try
    End Sub

#Region "Propercje"
    Public ReadOnly Property ValidBackupFile() As Boolean
        Get
            ' DatabaseName is cleared by Refresh and stays empty after a failed or empty read, so
            ' a non-empty name marks a header that was read.
            Return Me.DatabaseName <> ""
        End Get
    End Property
    Public Property FileName() As String
        Get
            Return mvarFileName
        End Get
        Set(ByVal value As String)
            mvarFileName = value
        End Set
    End Property
    Friend Property AdminLogOnInfo() As CLogOnInfo
        Get
            Return mvarAdminLogOnInfo
        End Get
        Set(ByVal value As CLogOnInfo)
            mvarAdminLogOnInfo = value
        End Set
    End Property
    Public ReadOnly Property BackupName() As String
        Get
            Return mvarBackupName
        End Get
    End Property
    Public ReadOnly Property BackupDescription() As String
        Get
            Return mvarBackupDescription
        End Get
    End Property
    Public ReadOnly Property UserName() As String
        Get
            Return mvarUserName
        End Get
    End Property
    Public ReadOnly Property ServerName() As String
        Get
            Return mvarServerName
        End Get
    End Property
    Public ReadOnly Property DatabaseName() As String
        Get
            Return mvarDatabaseName
        End Get
    End Property
    Public ReadOnly Property DatabaseVersion() As Integer
        Get
            Return mvarDatabaseVersion
        End Get
    End Property
    Public ReadOnly Property BackupStartDate() As Date
        Get
            Return mvarBackupStartDate
        End Get
    End Property
    Public ReadOnly Property CodePage() As Short
        Get
            Return mvarCodePage
        End Get
    End Property
    Public ReadOnly Property Collation() As String
        Get
            Return mvarCollation
        End Get
    End Property
#End Region

End Class
