' Wraps one OLE DB connection to an Access/Jet file and runs SQL through it. A caller first opens
' or creates the file with Open, OpenDaoDatabase or CreateMdbDatabase, then uses CreateTable,
' CreateField, the query helpers and TableExist, and finally Close. Every query method sets its
' command's connection to the one held in mvarCnn. Failures are turned into a CRet built with
' False and the exception message, or into an empty result, instead of being thrown. CreateField
' translates its own field-type enum into SQL type names inside an ALTER TABLE statement.
Imports System.Data.OleDb

Public Class CDaoDatabase

    ''' <summary>
    ''' The single connection shared by all query methods; each Open or OpenDaoDatabase call builds
    ''' a new connection object and assigns it here.
    ''' </summary>
    Private mvarCnn As OleDb.OleDbConnection

    ''' <summary>
    ''' Only CreateField reads these values, mapping each to a SQL type name; the numbers themselves
    ''' are not sent to the database.
    ''' </summary>
    Public Enum eDaoFieldType
        dbBinary = 0
        dbByte = 1
        dbBoolean = 2
        dbChar = 3
        dbCurrency = 4
        dbDate = 5
        dbDecimal = 6
        dbDouble = 7
        dbFloat = 8
        dbGUID = 9
        dbInteger = 10
        dbLong = 11
        dbLong_AutoIncrField = 12
        dbLongBinary = 13
        dbMemo = 14
        dbNumeric = 15
        dbSingle = 16
        dbText = 17
        dbTime = 18
        dbTimeStamp = 19
        dbVarBinary = 20
    End Enum

    ''' <summary>
    ''' Opens the file with a fixed user, database password and engine type; if Open throws, the
    ''' returned CRet carries the file name and the exception message, while mvarCnn still holds the
    ''' unopened connection.
    ''' </summary>
    Friend Function Open(ByVal lStrMdbFileName As String) As CRet
        Dim lRet As New CRet

        mvarCnn = New OleDb.OleDbConnection
        mvarCnn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & lStrMdbFileName & ";Mode=Share Deny None;Jet OLEDB:Database Password=<DATABASE_PASSWORD>;Jet OLEDB:Engine Type=4"

        Try
            mvarCnn.Open()
        Catch ex As Exception
            lRet = New CRet(False, "Nie można otworzyć bazy danych (" & lStrMdbFileName & ")" & vbCrLf & ex.Message)
        End Try

        Return lRet

    End Function
    Friend Function OpenDaoDatabase(ByVal lStrMdbFileName As String, Optional ByVal lStrUserId As String = "", Optional ByVal lStrPwd As String = "") As CRet
        Dim lRet As New CRet

        Dim lStrTmpUserId As String = ""
        Dim lStrTmpPwd As String = ""

        If lStrUserId <> "" Then
            lStrTmpUserId = ";User ID=" & lStrUserId
        End If
        If lStrPwd <> "" Then
            lStrTmpPwd = ";Jet OLEDB:Database Password=" & lStrPwd
        End If

        mvarCnn = New OleDb.OleDbConnection
        mvarCnn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" & lStrTmpUserId & ";Data Source=" & lStrMdbFileName & ";Mode=Share Deny None" & lStrTmpPwd & ";Jet OLEDB:Engine Type=4"

        Try
            mvarCnn.Open()
        Catch ex As Exception
            lRet = New CRet(False, "Nie można otworzyć bazy danych (" & lStrMdbFileName & ")" & vbCrLf & ex.Message)
        End Try

        Return lRet

    End Function

    ''' <summary>
    ''' Creates a new empty file through the late-bound ADOX.Catalog COM object; it does not open
    ''' mvarCnn, so one of the Open methods is still needed afterward.
    ''' </summary>
    Friend Function CreateMdbDatabase(ByVal lStrFileName As String) As CRet
        Dim lRet As New CRet

        Dim cat As Object
        Dim db As Object

        Try
            cat = CreateObject("ADOX.Catalog")
            db = cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Engine Type=4;Locale Identifier=1045;Data Source=" & lStrFileName)
            ' Catalog.Create returns an open connection, and closing it here keeps the new file
            ' from staying open by this call.
            db.Close()
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        ' Clearing both late-bound references drops this method's hold on the COM objects, on
        ' success and on failure alike.
        db = Nothing
        cat = Nothing

        Return lRet

    End Function

    Friend Function CreateTable(ByVal lStrTableName As String) As CRet
        Dim lRet As New CRet

        ' The table gets one int column, V_TEMP_FIELD, so the CREATE TABLE statement declares a
        ' column; other fields can then be added through CreateField.
        lRet = ExecuteNonQuery("CREATE TABLE " & lStrTableName & " (V_TEMP_FIELD int)")

        Return lRet

    End Function

    ''' <summary>
    ''' Builds and runs "ALTER TABLE t ADD f type [NOT NULL] [IDENTITY(1,1)]"; lIntFieldSize is read
    ''' only for binary, char, text and varbinary types.
    ''' </summary>
    Friend Function CreateField(ByVal lStrTableName As String, ByVal lStrFieldName As String, ByVal lFieldType As eDaoFieldType, ByVal lIntFieldSize As Short, ByVal lBAllowNull As Boolean) As CRet


        Dim lRet As New CRet
        Dim lStrFieldType As String = ""
        Dim lStrIdentity As String = ""

        ' Several enum values share one SQL type: dbDouble and dbFloat give float, dbDecimal and
        ' dbNumeric give decimal(18,4), dbDate and dbTime give datetime; a value not listed leaves
        ' the type string empty.
        Select Case lFieldType
            Case eDaoFieldType.dbBinary
                lStrFieldType = "binary(" & lIntFieldSize & ")"
            Case eDaoFieldType.dbByte
                lStrFieldType = "tinyint"
            Case eDaoFieldType.dbBoolean
                lStrFieldType = "bit"
            Case eDaoFieldType.dbChar
                lStrFieldType = "char(" & lIntFieldSize & ")"
            Case eDaoFieldType.dbCurrency
                lStrFieldType = "money"
            Case eDaoFieldType.dbDate
                lStrFieldType = "datetime"
            Case eDaoFieldType.dbDecimal
                lStrFieldType = "decimal(18,4)"
            Case eDaoFieldType.dbDouble
                lStrFieldType = "float"
            Case eDaoFieldType.dbFloat
                lStrFieldType = "float"
            Case eDaoFieldType.dbGUID
                lStrFieldType = "uniqueidentifier"
            Case eDaoFieldType.dbInteger
                lStrFieldType = "smallint"
            ' The only case that sets lStrIdentity, making the new int column numbered from 1 in
            ' steps of 1.
            Case eDaoFieldType.dbLong_AutoIncrField
                lStrFieldType = "int"
                lStrIdentity = "IDENTITY(1,1)"
            Case eDaoFieldType.dbLong
                lStrFieldType = "int"
            Case eDaoFieldType.dbLongBinary
                lStrFieldType = "image"
            Case eDaoFieldType.dbMemo
                lStrFieldType = "text"
            Case eDaoFieldType.dbNumeric
                lStrFieldType = "decimal(18,4)"
            Case eDaoFieldType.dbSingle
                lStrFieldType = "real"
            Case eDaoFieldType.dbText
                lStrFieldType = "varchar(" & lIntFieldSize & ")"
            Case eDaoFieldType.dbTime
                lStrFieldType = "datetime"
            Case eDaoFieldType.dbTimeStamp
                lStrFieldType = "timestamp"
            Case eDaoFieldType.dbVarBinary
                lStrFieldType = "varbinary(" & lIntFieldSize & ")"
        End Select

        ' For dbText, size 50 and lBAllowNull False this yields "ALTER TABLE t ADD f varchar(50)
        ' NOT NULL  " plus the ";" that ExecuteNonQuery appends.
        lRet = ExecuteNonQuery("ALTER TABLE " & lStrTableName & " ADD " & lStrFieldName & " " & lStrFieldType & " " & IIf(lBAllowNull = True, "", " NOT NULL ") & " " & lStrIdentity)

        Return lRet

    End Function

    Friend Sub Close()

        ' The guard lets Close be called before either Open method has created a connection.
        If Not IsNothing(mvarCnn) Then
            mvarCnn.Close()
        End If

    End Sub

    ''' <summary>
    ''' Any failure leaves the empty DataTable created above as the result, so callers see no
    ''' columns instead of an exception.
    ''' </summary>
    Friend Function GetDataTableBySql(ByVal lStrSqlCommand As String) As DataTable

        Dim lDt As New DataTable

        Dim lCmd As New OleDbCommand
        lCmd.Connection = mvarCnn
        lCmd.CommandText = lStrSqlCommand

        Try
            lDt = GetDataTable(lCmd)
        Catch ex As Exception

        Finally
            lCmd.Dispose()
            lCmd = Nothing
        End Try

        Return lDt

    End Function

    ''' <summary>
    ''' The caller keeps ownership of lObjCmd: its connection is replaced with mvarCnn and its text
    ''' may get a ";" appended, but it is not disposed here.
    ''' </summary>
    Friend Function GetDataTable(ByVal lObjCmd As OleDbCommand) As DataTable

        Dim lDt As New DataTable
        Dim lDa As New OleDbDataAdapter
        Dim lBException As Boolean

        Try

            lObjCmd.Connection = mvarCnn
            ' Appends ";" only when the trimmed text does not already end with one: "SELECT 1"
            ' becomes "SELECT 1;", while "SELECT 1; " is left unchanged.
            If Strings.Right(Strings.Trim(lObjCmd.CommandText), 1) <> ";" Then
                lObjCmd.CommandText = lObjCmd.CommandText & ";"
            End If

            lDa.SelectCommand = lObjCmd
            lDa.Fill(lDt)

        Catch ex As Exception
            ' The exception is swallowed, so lDt is returned in whatever state Fill left it, often
            ' empty.
            lBException = True
        Finally
            lDa.Dispose()
        End Try

        Return lDt

    End Function

    ''' <summary>
    ''' Returns Nothing both when the query yields no rows and when it throws, so callers cannot
    ''' tell those two cases apart.
    ''' </summary>
    Friend Function ExecuteScalar(ByVal lStrSqlCommand As String) As Object
        'Zwraca tylko pierwszą kolumnę z wiersza, pozostałe kolumny są ignorowane

        Dim lCmd As OleDbCommand = New OleDbCommand
        Dim lObjResult As Object

        Try
            lCmd.Connection = mvarCnn
            lCmd.CommandText = lStrSqlCommand & ";"
            lObjResult = lCmd.ExecuteScalar
        Catch ex As Exception
            lObjResult = Nothing
        Finally
            lCmd.Dispose()
            lCmd = Nothing
        End Try

        Return lObjResult

    End Function

    Friend Function ExecuteNonQuery(ByVal lStrSqlCommand As String) As CRet

        Dim lRet As New CRet
        Dim lCmd As New OleDbCommand

        Try
            lCmd.Connection = mvarCnn
            ' The ";" is appended unconditionally, unlike GetDataTable, so callers pass text
            ' without a trailing semicolon.
            lCmd.CommandText = lStrSqlCommand & ";"
            lCmd.ExecuteNonQuery()
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        Finally
            lCmd.Dispose()
            lCmd = Nothing
        End Try

        Return lRet

    End Function

    ''' <summary>
    ''' Runs the caller's command as given, with no semicolon handling, and leaves disposing of it
    ''' to the caller.
    ''' </summary>
    Friend Function ExecuteNonQueryCmd(ByVal lObjCmd As OleDbCommand) As CRet

        Dim lRet As New CRet

        Try
            lObjCmd.Connection = mvarCnn
            lObjCmd.ExecuteNonQuery()
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        Finally
        End Try

        Return lRet

    End Function

    ''' <summary>
    ''' A missing table makes the probe query fail, and GetDataTableBySql then returns a table with
    ''' no columns, read here as absent; any other failure, such as a closed connection, is reported
    ''' as absent too.
    ''' </summary>
    Friend Function TableExist(ByVal lStrTableName As String) As CRet

        Dim lRet As New CRet
        Dim lDt As DataTable

        lDt = GetDataTableBySql("SELECT TOP 1 * FROM " & lStrTableName)

        If lDt.Columns.Count = 0 Then
            lRet = New CRet(False)
        End If

        Return lRet

    End Function

End Class
