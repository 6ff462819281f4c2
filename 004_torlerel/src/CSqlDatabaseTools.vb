' Wraps one SqlConnection and offers schema and query helpers on it. Schema helpers build T-SQL
' text by inserting table, column and constraint names, mostly in square brackets, and run it
' through ExecuteSqlCommand. They report through a CRet carrying a success flag and message
' instead of throwing. Composite builders such as CreatePVTable chain these steps and stop at the
' first failure, without undoing earlier steps. Query helpers return a DataTable or scalar and
' absorb errors. OpenSqlConnection (or the connection-taking constructor) must come before any
' helper. CloseSqlConnection disposes the connection and clears the field, so later use needs a
' new OpenSqlConnection.
Imports torlerel.CSqlDatabaseTools
Imports System.Data.SqlClient

Public Class CSqlDatabaseTools



    ''' <summary>
    ''' The single connection used by every helper; it becomes Nothing after CloseSqlConnection.
    ''' </summary>
    Private mvarCnn As SqlConnection

    ''' <summary>
    ''' Leaves the connection unset; OpenSqlConnection must run before any command helper.
    ''' </summary>
    Sub New()

    End Sub

    Public Sub New(lObjCnn As SqlConnection)
        mvarCnn = lObjCnn
    End Sub

    ''' <summary>
    ''' Reuses the existing connection object or creates one, then reconnects with the connection
    ''' string built by lObjLogOnInfo; any failure comes back as a failed CRet with the exception
    ''' message.
    ''' </summary>
    Friend Function OpenSqlConnection(ByVal lObjLogOnInfo As CLogOnInfo) As CRet
        Dim lRetVal As New CRet
        Try
            If IsNothing(mvarCnn) Then
                mvarCnn = New SqlConnection
            End If
            ' SqlConnection refuses a new ConnectionString while open, so an open connection is
            ' closed first.
            If mvarCnn.State = ConnectionState.Open Then
                mvarCnn.Close()
            End If
            mvarCnn.ConnectionString = lObjLogOnInfo.GetUserConnectionString()
            mvarCnn.Open()
        Catch ex As Exception
            lRetVal = New CRet(False, ex.Message)
        End Try

        Return lRetVal
    End Function

    ''' <summary>
    ''' Switches the database of the already open connection; errors, including an unopened
    ''' connection, are returned in the CRet.
    ''' </summary>
    Friend Function ChangeActiveDatabase(ByVal LStrDatabaseName As String) As CRet
        Dim lRetVal As New CRet
        Try
            mvarCnn.ChangeDatabase(LStrDatabaseName)
        Catch ex As Exception
            lRetVal = New CRet(False, ex.Message)
        End Try

        Return lRetVal
    End Function

    Friend Function CloseSqlConnection() As CRet
        Dim lRetVal As New CRet
        Try
            If Not IsNothing(mvarCnn) Then
                If mvarCnn.State = ConnectionState.Open Then
                    ' The CRet of this command is not examined, so a failed USE still lets the
                    ' close go ahead.
                    ExecuteSqlCommand("USE master")
                    mvarCnn.Close()
                End If
            End If
        Catch ex As Exception
            lRetVal = New CRet(False, ex.Message)
        Finally
            If Not IsNothing(mvarCnn) Then
                mvarCnn.Dispose()
            End If
            mvarCnn = Nothing
        End Try
        Return lRetVal
    End Function

    ''' <summary>
    ''' Creates the common table layout: an identity Id, CrDateTime, UpDateTime and OwnerId. It then
    ''' adds a clustered primary key PK_&lt;table&gt; on Id, a unique index on Id and getdate()
    ''' defaults for both dates. Each step runs only if the previous one succeeded, and the result
    ''' is the first failure or the last success.
    ''' </summary>
    Friend Function CreatePVTable(ByVal lStrTableName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSqlCommand As String = "CREATE TABLE [" & lStrTableName & "] " & _
            "([Id] [int] NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION," & _
            "[CrDateTime] [datetime] NOT NULL ," & _
            "[UpDateTime] [datetime] NOT NULL ," & _
            "[OwnerId] [int] NOT NULL) "
        lRetVal = ExecuteSqlCommand(lStrSqlCommand)

        If lRetVal.BResult Then
            lRetVal = CreatePrimaryKey(lStrTableName, "Id")
        End If

        If lRetVal.BResult Then
            ' e.g. table tbKlienci gets index IX_tbKlienci_Id.
            lRetVal = CreateIndex(lStrTableName, "IX_" & lStrTableName & "_Id", "Id", True)
        End If

        If lRetVal.BResult Then
            lRetVal = CreateDefaultValue(lStrTableName, "CrDateTime", "getdate()")
        End If

        If lRetVal.BResult Then
            lRetVal = CreateDefaultValue(lStrTableName, "UpDateTime", "getdate()")
        End If

        Return lRetVal
    End Function

    ''' <summary>
    ''' Same as CreatePVTable but with only the identity Id column, its primary key and unique
    ''' index, and no date or owner columns or defaults.
    ''' </summary>
    Friend Function CreatePVTableIdField(ByVal lStrTableName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSqlCommand As String = "CREATE TABLE [" & lStrTableName & "] " & _
            "([Id] [int] NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION) "
        lRetVal = ExecuteSqlCommand(lStrSqlCommand)

        If lRetVal.BResult Then
            lRetVal = CreatePrimaryKey(lStrTableName, "Id")
        End If

        If lRetVal.BResult Then
            lRetVal = CreateIndex(lStrTableName, "IX_" & lStrTableName & "_Id", "Id", True)
        End If

        Return lRetVal
    End Function

    ''' <summary>
    ''' Builds the CreatePVTable layout plus a foreign key from OwnerId to tbUsers.Id (named
    ''' FK_&lt;table&gt;_tbUsers). It then adds Nazwa varchar(200), Opis varchar(255) and Sort int,
    ''' all NOT NULL with defaults. Each column is added only when missing and only while every
    ''' earlier step succeeded.
    ''' </summary>
    Friend Function CreatePVTableDbItemSort(ByVal lStrTableName As String) As CRet
        Dim lRetVal As New CRet
        lRetVal = CreatePVTable(lStrTableName)
        If lRetVal.BResult Then
            lRetVal = CreateRelation(lStrTableName, "OwnerId", "tbUsers", "Id")
            If lRetVal.BResult AndAlso Not ExistColumn(lStrTableName, "Nazwa") Then
                lRetVal = CreateColumn(lStrTableName, "Nazwa", eFieldType.varchar, 200, 0, False, "''")
            End If
            If lRetVal.BResult AndAlso Not ExistColumn(lStrTableName, "Opis") Then
                lRetVal = CreateColumn(lStrTableName, "Opis", eFieldType.varchar, 255, 0, False, "''")
            End If
            If lRetVal.BResult AndAlso Not ExistColumn(lStrTableName, "Sort") Then
                lRetVal = CreateColumn(lStrTableName, "Sort", eFieldType.int, 0, 0, False, "0")
            End If
        End If
        Return lRetVal
    End Function

    ''' <summary>
    ''' Like CreatePVTableDbItemSort but without the Sort column.
    ''' </summary>
    Friend Function CreatePVTableDbItem(ByVal lStrTableName As String) As CRet
        Dim lRetVal As New CRet
        lRetVal = CreatePVTable(lStrTableName)
        If lRetVal.BResult Then
            lRetVal = CreateRelation(lStrTableName, "OwnerId", "tbUsers", "Id")
            If lRetVal.BResult AndAlso Not ExistColumn(lStrTableName, "Nazwa") Then
                lRetVal = CreateColumn(lStrTableName, "Nazwa", eFieldType.varchar, 200, 0, False, "''")
            End If
            If lRetVal.BResult AndAlso Not ExistColumn(lStrTableName, "Opis") Then
                lRetVal = CreateColumn(lStrTableName, "Opis", eFieldType.varchar, 255, 0, False, "''")
            End If
        End If
        Return lRetVal
    End Function
    ''' <summary>
    ''' The CreatePVTable layout plus only the OwnerId foreign key to tbUsers.
    ''' </summary>
    Friend Function CreatePVTableDbObject(ByVal lStrTableName As String) As CRet
        Dim lRetVal As New CRet
        lRetVal = CreatePVTable(lStrTableName)
        If lRetVal.BResult Then lRetVal = CreateRelation(lStrTableName, "OwnerId", "tbUsers", "Id")
        Return lRetVal
    End Function

    ''' <summary>
    ''' A table needs at least one column, so a placeholder TmpField is created; DropTmpColumn
    ''' removes it once real columns exist, as SQL Server will not drop a table's only column.
    ''' </summary>
    Friend Function CreateTable(ByVal lStrTableName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSqlCommand As String = "CREATE TABLE [" & lStrTableName & "] " & _
            "([TmpField] [int] NOT NULL ) "
        lRetVal = ExecuteSqlCommand(lStrSqlCommand)
        Return lRetVal
    End Function

    Friend Function DropTmpColumn(ByVal lStrTableName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSqlCommand As String = ""
        ' The table name goes in without brackets here, so it must be a plain identifier.
        lStrSqlCommand = "ALTER TABLE " & lStrTableName & " DROP COLUMN TmpField"
        lRetVal = ExecuteSqlCommand(lStrSqlCommand)
        Return lRetVal
    End Function

    ''' <summary>
    ''' Adds an int identity column starting at 1 with step 1, named Id unless another name is
    ''' passed.
    ''' </summary>
    Friend Function CreateIdentityColumn(ByVal lStrTableName As String, Optional ByVal lStrFieldName As String = "Id") As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "ALTER TABLE [" & lStrTableName & "] ADD "
        lStrSQLCommand &= "[" & lStrFieldName & "] " & "[int] NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION"
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    ''' <summary>
    ''' An existing column counts as success and is left unchanged, whatever its type.
    ''' </summary>
    Friend Function CreateColumnIfNotExist(ByVal lStrTableName As String, ByVal lStrName As String, ByVal lType As eFieldType, ByVal lLength As Integer, ByVal lLength2 As Integer, ByVal lBAllowNull As Boolean, ByVal lStrDefaultValue As String) As CRet
        If ExistColumn(lStrTableName, lStrName) Then
            Return New CRet
        Else
            Return CreateColumn(lStrTableName, lStrName, lType, lLength, lLength2, lBAllowNull, lStrDefaultValue)
        End If
    End Function

    ''' <summary>
    ''' Builds one ALTER TABLE ADD statement; e.g. ("tbA", "Kwota", decimal, 18, 2, False, "0")
    ''' gives ALTER TABLE [tbA] ADD [Kwota] [decimal](18,2) NOT NULL  CONSTRAINT DF_tbA_Kwota
    ''' DEFAULT 0. lLength is used only by varchar and decimal, and lLength2 only by decimal.
    ''' </summary>
    Friend Function CreateColumn(ByVal lStrTableName As String, ByVal lStrName As String, ByVal lType As eFieldType, ByVal lLength As Integer, ByVal lLength2 As Integer, ByVal lBAllowNull As Boolean, ByVal lStrDefaultValue As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        Dim lStrType As String = ""
        Dim lStrAllowNull As String = ""
        Dim lStrDefault As String = ""
        If lBAllowNull Then
            lStrAllowNull = "NULL"
        Else
            lStrAllowNull = "NOT NULL"
        End If
        ' The default text is inserted as raw SQL, so string defaults must carry their own quotes,
        ' as in "''"; an empty string adds no constraint.
        If lStrDefaultValue <> "" Then
            'z domyśną wartością pola
            lStrDefault = " CONSTRAINT DF_" & lStrTableName & "_" & lStrName & " DEFAULT " & lStrDefaultValue
        End If
        Select Case lType
            Case eFieldType.binarymax
                lStrType = "varbinary(MAX)"
            Case eFieldType.datetime
                lStrType = "[datetime]"
            Case eFieldType.decimal
                lStrType = "[decimal](" & lLength & "," & lLength2 & ")"
            Case eFieldType.int
                lStrType = "[int]"
            Case eFieldType.money
                lStrType = "[money]"
            Case eFieldType.smallint
                lStrType = "[smallint]"
            Case eFieldType.text
                ' Character types get the Polish_CI_AS collation.
                lStrType = "[text] COLLATE Polish_CI_AS "
            Case eFieldType.varchar
                lStrType = "[varchar](" & lLength & ") COLLATE Polish_CI_AS "
            Case eFieldType.nvarchar_max
                lStrType = "nvarchar(MAX) COLLATE Polish_CI_AS "
            Case eFieldType.uniqueidentifier
                lStrType = "[uniqueidentifier]"
            Case eFieldType.boolean
                lStrType = "[bit]"
            Case eFieldType.DateTimeOffset
                lStrType = "[DATETIMEOFFSET]"
        End Select
        lStrSQLCommand = "ALTER TABLE [" & lStrTableName & "] ADD "
        lStrSQLCommand &= "[" & lStrName & "] " & lStrType & " " & lStrAllowNull & " " & lStrDefault
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    ''' <summary>
    ''' Creates the trigger only when no object of that name exists; an existing trigger is left as
    ''' is and the result is success. lStrForAction is inserted verbatim after FOR, e.g. "INSERT,
    ''' UPDATE".
    ''' </summary>
    Friend Function CreateTriggerIfNotExist(ByVal lStrName As String, ByVal lStrTableName As String, ByVal lStrForAction As String, ByVal lStrSqlCommand As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrCommand As String = ""
        If Not ExistObject(lStrName) Then
            lStrCommand = "CREATE TRIGGER [" & lStrName & "] ON [" & lStrTableName & "] FOR " & lStrForAction & " AS " & lStrSqlCommand & ""
            lRetVal = Me.ExecuteSqlCommand(lStrCommand)
        End If
        Return lRetVal
    End Function

    ''' <summary>
    ''' Creates the view from the command text only when no object of that name exists; an existing
    ''' view keeps its old definition, and AlterView is the way to replace it.
    ''' </summary>
    Friend Function CreateViewIfNotExist(ByVal lStrViewName As String, ByVal lObjSqlCommand As CSqlCommand) As CRet

        Dim lRetVal As New CRet
        Dim lStrCommand As String = ""
        Dim lStrViewDef As String = lObjSqlCommand.GetSqlCommandText

        If Not ExistObject(lStrViewName) Then
            lStrViewDef = "CREATE VIEW [" & lStrViewName & "] AS " & lStrViewDef & ""
            lRetVal = Me.ExecuteSqlCommand(lStrViewDef)
        End If
        Return lRetVal
    End Function

    ''' <summary>
    ''' Replaces the definition of an existing view; the view must already exist for ALTER VIEW to
    ''' succeed.
    ''' </summary>
    Friend Function AlterView(ByVal lStrViewName As String, ByVal lObjSqlCommand As CSqlCommand) As CRet

        Dim lRetVal As New CRet
        Dim lStrCommand As String = ""
        Dim lStrViewDef As String = lObjSqlCommand.GetSqlCommandText

        lStrViewDef = "ALTER VIEW [" & lStrViewName & "] AS " & lStrViewDef & ""
        lRetVal = Me.ExecuteSqlCommand(lStrViewDef)
        Return lRetVal
    End Function

    ''' <summary>
    ''' Adds a named default constraint DF_&lt;table&gt;_&lt;field&gt;, the same naming CreateColumn
    ''' uses, so a column cannot get both.
    ''' </summary>
    Friend Function CreateDefaultValue(ByVal lStrTableName As String, ByVal lStrFieldName As String, ByVal lStrDefaultValue As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "ALTER TABLE [" & lStrTableName & "] ADD "
        lStrSQLCommand &= "CONSTRAINT [DF_" & lStrTableName & "_" & lStrFieldName & "] "
        lStrSQLCommand &= "DEFAULT " & lStrDefaultValue & " FOR [" & lStrFieldName & "]"
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function
    ''' <summary>
    ''' lStrFieldsNames is placed verbatim inside the parentheses, so several comma-separated
    ''' columns, with ASC or DESC, may be given.
    ''' </summary>
    Friend Function CreateIndex(ByVal lStrTableName As String, ByVal lStrIndexName As String, ByVal lStrFieldsNames As String, ByVal lBUnique As Boolean) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        Dim lStrUniqueText As String = ""
        If lBUnique Then
            lStrUniqueText = "UNIQUE"
        End If
        lStrSQLCommand = "CREATE " & lStrUniqueText & " NONCLUSTERED INDEX [" & lStrIndexName & "] ON [" & lStrTableName & "] "
        lStrSQLCommand &= "(" & lStrFieldsNames & ")"
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    ''' <summary>
    ''' Adds a named constraint over the listed columns; with lBUnique set this gives ALTER TABLE
    ''' [t] ADD CONSTRAINT [name] UNIQUE NONCLUSTERED (cols).
    ''' </summary>
    Friend Function CreateConstraint(ByVal lStrTableName As String, ByVal lStrConstraintName As String, ByVal lStrFieldsNames As String, ByVal lBUnique As Boolean) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        Dim lStrUniqueText As String = ""
        If lBUnique Then
            lStrUniqueText = "UNIQUE"
        End If
        lStrSQLCommand = "ALTER TABLE [" & lStrTableName & "] ADD CONSTRAINT " & _
            "[" & lStrConstraintName & "] " & lStrUniqueText & " NONCLUSTERED " & _
            "(" & lStrFieldsNames & ")"
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    ''' <summary>
    ''' The key is always named PK_&lt;table&gt;, which is the name DropPrimaryKey rebuilds to find
    ''' it.
    ''' </summary>
    Friend Function CreatePrimaryKey(ByVal lStrTableName As String, ByVal lStrFieldsNames As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "ALTER TABLE [" & lStrTableName & "] ADD CONSTRAINT " & _
            "[PK_" & lStrTableName & "] PRIMARY KEY CLUSTERED " & _
            "(" & lStrFieldsNames & ")"
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    Friend Function DropPrimaryKey(ByVal lStrTableName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "ALTER TABLE [" & lStrTableName & "] DROP CONSTRAINT " & _
            "[PK_" & lStrTableName & "] "
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    Friend Function DropConstraint(ByVal lStrTableName As String, ByVal lStrConstraintName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "ALTER TABLE [" & lStrTableName & "] DROP CONSTRAINT " & _
            "[" & lStrConstraintName & "] "
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    ''' <summary>
    ''' Uses the table.index form of DROP INDEX, with both names unbracketed.
    ''' </summary>
    Friend Function DropIndex(ByVal lStrTableName As String, ByVal lStrIndexName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "DROP INDEX " & lStrTableName & "." & lStrIndexName & ""
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function


    Friend Function DropTrigger(ByVal lStrName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "DROP TRIGGER [" & lStrName & "]"
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    Friend Function DropColumn(ByVal lStrTableName As String, ByVal lStrColumnName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "ALTER TABLE " & lStrTableName & " DROP COLUMN " & lStrColumnName & ""
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    ''' <summary>
    ''' Names the key FK_&lt;table&gt;_&lt;reftable&gt;, plus _&lt;suffix&gt; when given; e.g.
    ''' ("tbA", "OwnerId", "tbUsers", "Id", "Owner") gives FK_tbA_tbUsers_Owner. The suffix keeps
    ''' names distinct when one table has two keys to the same table.
    ''' </summary>
    Friend Function CreateRelation(ByVal lStrTableName As String, ByVal lStrFieldsNames As String, ByVal lStrRefTableName As String, ByVal lStrRefFieldsNames As String, Optional ByVal lStrSuffixName As String = "") As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "ALTER TABLE [" & lStrTableName & "] ADD CONSTRAINT " & _
            "[FK_" & lStrTableName & "_" & lStrRefTableName & IIf(lStrSuffixName <> "", "_" & lStrSuffixName, "") & "] FOREIGN KEY " & _
            "(" & lStrFieldsNames & ") REFERENCES " & _
            "[" & lStrRefTableName & "] (" & lStrRefFieldsNames & ")"
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    Friend Function DropRelation(ByVal lStrTableName As String, ByVal lStrRelName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "ALTER TABLE [" & lStrTableName & "] DROP CONSTRAINT " & _
            "[" & lStrRelName & "] "
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    Friend Function DropTable(ByVal lStrTableName As String) As CRet
        Dim lRetVal As New CRet
        Dim lStrSQLCommand As String = ""
        lStrSQLCommand = "DROP TABLE [" & lStrTableName & "] "
        lRetVal = ExecuteSqlCommand(lStrSQLCommand)
        Return lRetVal
    End Function

    ''' <summary>
    ''' OBJECT_ID yields NULL for an unknown name, which ExecuteScalar turns into Nothing; a failed
    ''' query also gives Nothing, so it too reads as False. Quotes in the name are doubled to stay
    ''' inside the literal.
    ''' </summary>
    Friend Function ExistObject(ByVal lStrDbObjectName As String) As Boolean
        Dim lRetVal As Boolean = False
        Dim lObjRet As Object = ExecuteScalar("SELECT OBJECT_ID(N'" & Replace(lStrDbObjectName, "'", "''") & "') AS Id")
        lRetVal = Not IsNothing(lObjRet)
        Return lRetVal
    End Function

    ''' <summary>
    ''' GetDataTable swallows errors and returns a table with no columns, so a missing table gives
    ''' False. An existing but empty table still gets its column schema from Fill and gives True.
    ''' </summary>
    Friend Function ExistTable(ByVal lStrTableName As String) As Boolean
        Dim lRetVal As Boolean = False
        Dim lDtRet As DataTable = GetDataTable("SELECT TOP 1 * FROM " & lStrTableName)
        lRetVal = (lDtRet.Columns.Count > 0)
        Return lRetVal
    End Function

    ''' <summary>
    ''' Works like ExistTable: selecting an unknown column fails, leaving zero columns, while a
    ''' present column yields one column even with no rows.
    ''' </summary>
    Friend Function ExistColumn(ByVal lStrTableName As String, ByVal lStrColumnName As String) As Boolean
        Dim lRetVal As Boolean = False
        Dim lDtRet As DataTable = GetDataTable("SELECT TOP 1 " & lStrColumnName & " FROM " & lStrTableName)
        lRetVal = (lDtRet.Columns.Count > 0)
        Return lRetVal
    End Function

    ''' <summary>
    ''' sp_columns returns one row per matching column, and lStrPropertyName names one of its result
    ''' columns, such as TYPE_NAME. No match, more than one row or a NULL value all return Nothing.
    ''' </summary>
    Friend Function ColumnProperty(ByVal lStrTableName As String, ByVal lStrColumnName As String, ByVal lStrPropertyName As String) As Object
        Dim lDtRet As DataTable = GetDataTable("sp_columns  " & lStrTableName & " , NULL, NULL, " & lStrColumnName)
        If lDtRet.Rows.Count = 1 Then
            If Not IsDBNull(lDtRet.Rows(0).Item(lStrPropertyName)) Then
                Return lDtRet.Rows(0).Item(lStrPropertyName)
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Types CreateColumn can add; each value maps to one SQL type there.
    ''' </summary>
    Public Enum eFieldType As Integer
        [int] = 0
        smallint = 1
        datetime = 2
        [decimal] = 3
        money = 4
        varchar = 5
        text = 6
        binarymax = 7
        nvarchar_max = 8
        uniqueidentifier = 9
        [boolean] = 10
        DateTimeOffset = 11
    End Enum


    ''' <summary>
    ''' Runs plain command text with a 360-second timeout. On failure the message holds the SQL text
    ''' followed by the server message, which helps trace which schema step failed.
    ''' </summary>
    Friend Function ExecuteSqlCommand(ByVal lStrSqlCommandText As String) As CRet
        Dim lObjCmd As SqlCommand = Nothing
        Try
            lObjCmd = mvarCnn.CreateCommand
            lObjCmd.CommandText = lStrSqlCommandText
            lObjCmd.CommandTimeout = 360
            lObjCmd.ExecuteNonQuery()
            Return New CRet
        Catch ex As Exception
            Return New CRet(False, "SQL: " & lStrSqlCommandText & ". Komunikat: " & ex.Message)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try
    End Function

    ''' <summary>
    ''' The CSqlCommand prepares the text and parameters. The affected row count is written to
    ''' LRowsAffected only on success, and no timeout is set here.
    ''' </summary>
    Friend Function ExecuteNonQuerySqlCommand(ByVal lObjSqlCommand As CSqlCommand, ByRef LRowsAffected As Integer) As CRet
        Dim lObjCmd As SqlCommand = Nothing
        Dim lObjRet As New CRet
        Try
            lObjCmd = mvarCnn.CreateCommand
            lObjSqlCommand.PrepareSqlCommand(lObjCmd)
            LRowsAffected = lObjCmd.ExecuteNonQuery
        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try
        Return lObjRet
    End Function

    ''' <summary>
    ''' Like the string overload but built from a CSqlCommand; the row count is not reported, and
    ''' the error message uses lObjSqlCommand.Command as the SQL text.
    ''' </summary>
    Friend Function ExecuteSqlCommand(ByVal lObjSqlCommand As CSqlCommand) As CRet
        Dim lObjCmd As SqlCommand = Nothing
        Try
            lObjCmd = mvarCnn.CreateCommand
            lObjSqlCommand.PrepareSqlCommand(lObjCmd)
            lObjCmd.CommandTimeout = 360
            Dim lResult As Integer = -1
            lResult = lObjCmd.ExecuteNonQuery
            Return New CRet
        Catch ex As Exception
            Return New CRet(False, "SQL: " & lObjSqlCommand.Command & ". Komunikat: " & ex.Message)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row. No row, a DBNull value and any error all give
    ''' Nothing, so callers cannot tell them apart.
    ''' </summary>
    Friend Function ExecuteScalar(ByVal lStrSqlCommand As String) As Object
        Dim lObjCmd As SqlCommand = Nothing
        Dim lResult As Object
        Try
            lObjCmd = mvarCnn.CreateCommand
            lObjCmd.CommandText = lStrSqlCommand
            lObjCmd.CommandTimeout = 360
            lResult = lObjCmd.ExecuteScalar
            If IsDBNull(lResult) Then lResult = Nothing
        Catch ex As Exception
            lResult = Nothing
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' A trailing semicolon is added when missing. Errors are swallowed, and the table is returned
    ''' empty or as far as Fill got; ExistTable and ExistColumn rely on this.
    ''' </summary>
    Friend Function GetDataTable(ByVal lStrSqlCommandText As String) As DataTable
        Dim lObjRet As New DataTable
        Dim lObjAdapter As SqlDataAdapter = Nothing
        Dim lObjCommand As SqlCommand = Nothing
        Try
            lObjAdapter = New SqlDataAdapter
            lObjCommand = mvarCnn.CreateCommand
            lObjCommand.CommandTimeout = 360
            lObjCommand.CommandText = lStrSqlCommandText
            If Right(Trim(lObjCommand.CommandText), 1) <> ";" Then
                lObjCommand.CommandText = lObjCommand.CommandText & ";"
            End If
            lObjAdapter.SelectCommand = lObjCommand
            lObjAdapter.Fill(lObjRet)
        Catch ex As Exception
        Finally
            lObjAdapter.Dispose()
            lObjCommand.Dispose()
        End Try
        Return lObjRet
    End Function

    ''' <summary>
    ''' Same as GetDataTable except that any error returns Nothing, letting callers tell a failed
    ''' query from an empty result.
    ''' </summary>
    Friend Function GetDataTableOrNothing(ByVal lStrSqlCommandText As String) As DataTable
        Dim lObjRet As New DataTable
        Dim lObjAdapter As SqlDataAdapter = Nothing
        Dim lObjCommand As SqlCommand = Nothing
        Try
            lObjAdapter = New SqlDataAdapter
            lObjCommand = mvarCnn.CreateCommand
            lObjCommand.CommandTimeout = 360
            lObjCommand.CommandText = lStrSqlCommandText
            If Right(Trim(lObjCommand.CommandText), 1) <> ";" Then
                lObjCommand.CommandText = lObjCommand.CommandText & ";"
            End If
            lObjAdapter.SelectCommand = lObjCommand
            lObjAdapter.Fill(lObjRet)
        Catch ex As Exception
            lObjRet = Nothing
        Finally
            lObjAdapter.Dispose()
            lObjCommand.Dispose()
        End Try
        Return lObjRet
    End Function

    ''' <summary>
    ''' Reads at most one Id, so the table must have an Id column. lHasRows is set only when the
    ''' query succeeds; otherwise it keeps its old value and the CRet carries the error.
    ''' </summary>
    Friend Function HasRows(lStrTableName As String, ByRef lHasRows As Boolean) As CRet
        Dim lRetVal As New CRet
        Dim lObjRet As New DataTable
        Dim lObjAdapter As SqlDataAdapter = Nothing
        Dim lObjCommand As SqlCommand = Nothing
        Try
            lObjAdapter = New SqlDataAdapter
            lObjCommand = mvarCnn.CreateCommand
            lObjCommand.CommandTimeout = 360
            lObjCommand.CommandText = "SELECT TOP(1) Id FROM " & lStrTableName
            If Right(Trim(lObjCommand.CommandText), 1) <> ";" Then
                lObjCommand.CommandText = lObjCommand.CommandText & ";"
            End If
            lObjAdapter.SelectCommand = lObjCommand
            lObjAdapter.Fill(lObjRet)
            lHasRows = lObjRet.Rows.Count > 0
        Catch ex As Exception
            lRetVal = New CRet(False, ex.Message)
        Finally
            lObjAdapter.Dispose()
            lObjCommand.Dispose()
        End Try
        Return lRetVal
    End Function


End Class
