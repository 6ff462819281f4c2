' Creates, scripts, backs up and restores SQL Server databases over connections built from a
' CLogOnInfo admin connection string, and returns each outcome as a CRet. Statements that return
' no rows go through ExecuteSqlCommand, which turns an exception into a failed CRet carrying the
' SQL text and by default shows it in a message box. Names and text pass through SqlIdentifier and
' SqlLiteral before they are joined into statements. The public methods chain steps on one open
' connection and run each next step only while the previous CRet reports success, switching to
' master before they create, drop or restore a database. Schemas come from an XML script whose
' commands are retried until all succeed. Restores read a backup's header and file list into
' CBackupFileInfo before choosing whether to move its files.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.Sql

''' <summary>
''' Holds no state between calls: each public method opens its own connection and disposes it before
''' returning, so the methods can be called in any order.
''' </summary>
Friend Class CDatabaseTools
    ''' <summary>
    ''' Runs USE master, CREATE DATABASE with Polish_CI_AS collation, USE of the new database and
    ''' then the script, in that order on one connection. A failed script drops the new database
    ''' again, so the caller is not left with a half-built database unless that DROP also fails.
    ''' </summary>
    Friend Function CreateNewSqlDatabase(ByVal lObjAdminLogonInfo As CLogOnInfo, ByVal lStrDatabaseName As String, ByVal lStrScriptFile As String) As CRet
        'tworzenie nowej bazy danych
        Dim lObjConnection As SqlConnection = New SqlConnection
        Dim lObjRet As New CRet

        lObjConnection.ConnectionString = lObjAdminLogonInfo.GetAdminConnectionString

        Try
            lObjConnection.Open()
            If lObjRet.BResult Then
                lObjRet = ExecuteSqlCommand(lObjConnection, "USE master")
            End If

            If lObjRet.BResult Then
                'create database command
                lObjRet = ExecuteSqlCommand(lObjConnection, "CREATE DATABASE " & SqlIdentifier(lStrDatabaseName) & " COLLATE Polish_CI_AS")
                If lObjRet.BResult = False Then
                    ' lObjRet(0) supplies the text of the failed result, which ExecuteSqlCommand
                    ' built from the SQL and the server error; throwing sends it to the catch
                    ' below, which replaces lObjRet with a failure holding the combined text.
                    Throw New Exception("Nie można utworzyć bazy danych. " & lObjRet(0))
                End If
            End If

            If lObjRet.BResult Then
                lObjRet = ExecuteSqlCommand(lObjConnection, "USE " & SqlIdentifier(lStrDatabaseName))
            End If

            If lObjRet.BResult Then
                'create database scheme
                lObjRet = CreateObjectsFromScriptFile(lObjConnection, lStrScriptFile)
                ' A database cannot be dropped while this connection is using it, so the switch to
                ' master comes first; its own result is not assigned, so lObjRet still holds the
                ' script's outcome.
                ExecuteSqlCommand(lObjConnection, "USE master")
                If lObjRet.BResult = False Then
                    'skasowanie bazy
                    ExecuteSqlCommand(lObjConnection, "DROP DATABASE " & SqlIdentifier(lStrDatabaseName))
                End If
            End If

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try

        lObjConnection.Close()
        lObjConnection.Dispose()

        CreateNewSqlDatabase = lObjRet
    End Function

    ''' <summary>
    ''' Same sequence as CreateNewSqlDatabase, but with the server's default collation and no
    ''' script: the new database is entered once to prove it is usable, and it is dropped again if
    ''' that USE fails.
    ''' </summary>
    Friend Function CreateAnySqlDatabase(ByVal lObjAdminLogonInfo As CLogOnInfo, ByVal lStrDatabaseName As String) As CRet
        'tworzenie nowej bazy danych
        Dim lObjConnection As SqlConnection = New SqlConnection
        Dim lObjRet As New CRet

        lObjConnection.ConnectionString = lObjAdminLogonInfo.GetAdminConnectionString

        Try
            lObjConnection.Open()
            If lObjRet.BResult Then
                lObjRet = ExecuteSqlCommand(lObjConnection, "USE master")
            End If

            If lObjRet.BResult Then
                'create database command
                lObjRet = ExecuteSqlCommand(lObjConnection, "CREATE DATABASE " & SqlIdentifier(lStrDatabaseName))
            End If

            If lObjRet.BResult Then
                lObjRet = ExecuteSqlCommand(lObjConnection, "USE " & SqlIdentifier(lStrDatabaseName))
                If lObjRet.BResult = False Then
                    ' Switching to master comes before DROP for the same reason. The result of
                    ' the failed USE is kept.
                    ExecuteSqlCommand(lObjConnection, "USE master")
                    'skasowanie bazy
                    ExecuteSqlCommand(lObjConnection, "DROP DATABASE " & SqlIdentifier(lStrDatabaseName))
                End If
            End If

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try

        lObjConnection.Close()
        lObjConnection.Dispose()

        CreateAnySqlDatabase = lObjRet
    End Function

    ''' <summary>
    ''' Builds the configuration database named in the user logon info from a script, all through
    ''' the admin connection. It then creates that user's login with its password and default
    ''' database and puts the login in the sysadmin server role. Unlike CreateNewSqlDatabase, a
    ''' failed script does not drop the database.
    ''' </summary>
    Friend Function CreateConfigDatabase(ByVal lObjAdminLogonInfo As CLogOnInfo, ByVal lObjUserLogonInfo As CLogOnInfo, ByVal lStrScriptFile As String) As CRet
        'Tworzenie bazy konfiguracji CDN 
        Dim lObjConnection As SqlConnection = New SqlConnection
        Dim lObjRet As New CRet

        lObjConnection.ConnectionString = lObjAdminLogonInfo.GetAdminConnectionString

        Try
            lObjConnection.Open()
            If lObjRet.BResult Then
                lObjRet = ExecuteSqlCommand(lObjConnection, "USE master")
            End If

            If lObjRet.BResult Then
                'create database 
                lObjRet = ExecuteSqlCommand(lObjConnection, "CREATE DATABASE " & SqlIdentifier(lObjUserLogonInfo.DatabaseName))
            End If

            If lObjRet.BResult Then
                lObjRet = ExecuteSqlCommand(lObjConnection, "USE " & SqlIdentifier(lObjUserLogonInfo.DatabaseName))
            End If

            ' The script runs on this same connection, so its commands land in the database
            ' entered just above.
            If lObjRet.BResult Then
                'create database schema
                lObjRet = CreateObjectsFromScriptFile(lObjConnection, lStrScriptFile)
            End If

            If lObjRet.BResult Then
                'add login
                ' A login left by an earlier install fails here and is reused; a missing login
                ' makes the role step below fail.
                ExecuteSqlCommand(lObjConnection, "sp_addlogin '" & SqlLiteral(lObjUserLogonInfo.UserName) & "', '" & SqlLiteral(lObjUserLogonInfo.Password) & "', '" & SqlLiteral(lObjUserLogonInfo.DatabaseName) & "',  'Polish'")

            End If

            If lObjRet.BResult Then
                'add user to system administrators role
                lObjRet = ExecuteSqlCommand(lObjConnection, "sp_addsrvrolemember '" & SqlLiteral(lObjUserLogonInfo.UserName) & "', 'sysadmin'")
            End If

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try

        lObjConnection.Close()
        lObjConnection.Dispose()

        CreateConfigDatabase = lObjRet
    End Function

    ''' <summary>
    ''' Opens its own connection from the logon info's admin connection string, fills a DataSet with
    ''' the query and hands back the first table through lObjDT; lObjDT is left untouched on
    ''' failure. Any error, including a query that yields no result set, is shown in a message box
    ''' and returned.
    ''' </summary>
    Private Function GetDataTable(ByRef lObjDT As System.Data.DataTable, ByVal LObjLogOnInfo As CLogOnInfo, ByVal LStrSqlCommandText As String) As CRet

        GetDataTable = New CRet
        Dim lObjCmd As SqlCommand
        Dim lObjDS As New DataSet
        Dim lObjDA As New SqlDataAdapter
        Dim lObjCnn As New SqlConnection

        lObjCnn.ConnectionString = LObjLogOnInfo.GetAdminConnectionString

        Try
            lObjCnn.Open()
            lObjCmd = lObjCnn.CreateCommand
            lObjCmd.CommandText = LStrSqlCommandText
            lObjDA.SelectCommand = lObjCmd
            lObjDA.Fill(lObjDS)
            lObjDT = lObjDS.Tables(0)

        Catch ex As Exception
            lObjCnn.Close()
            lObjCnn.Dispose()
            GetDataTable = New CRet(False, ex.Message)
            GetDataTable.MessageBox("", MsgBoxStyle.Information)
        Finally
            lObjCnn.Close()
            lObjCnn.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Works like GetDataTable but hands back only the first row of the first table; an empty
    ''' result makes Rows(0) throw, so zero rows count as a failure with a message box rather than
    ''' as a Nothing row.
    ''' </summary>
    Private Function GetDataRow(ByRef lObjDataRow As DataRow, ByVal LObjLogOnInfo As CLogOnInfo, ByVal LStrSqlCommandText As String) As CRet

        GetDataRow = New CRet

        Dim lObjCmd As SqlCommand
        Dim lObjDS As New DataSet
        Dim lObjDA As New SqlDataAdapter
        Dim lObjCnn As New SqlConnection

        lObjCnn.ConnectionString = LObjLogOnInfo.GetAdminConnectionString

        Try
            lObjCnn.Open()
            lObjCmd = lObjCnn.CreateCommand
            lObjCmd.CommandText = LStrSqlCommandText
            lObjDA.SelectCommand = lObjCmd
            lObjDA.Fill(lObjDS)
            lObjDataRow = lObjDS.Tables(0).Rows(0)
        Catch ex As Exception
            lObjCnn.Close()
            lObjCnn.Dispose()
            GetDataRow = New CRet(False, ex.Message)
            GetDataRow.MessageBox("", MsgBoxStyle.Information)
        Finally
            lObjCnn.Close()
            lObjCnn.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Runs one statement on the caller's already open connection and does not throw for a failing
    ''' statement: the exception becomes a failed CRet whose message starts with the SQL text. The
    ''' message box appears unless lBShowErrorDescription is False, which callers pass when a
    ''' failure is itself the answer, such as a USE that tests whether a database exists.
    ''' </summary>
    Private Function ExecuteSqlCommand(ByVal lObjCnn As SqlConnection, ByVal lStrSqlCommandText As String, Optional ByVal lBShowErrorDescription As Boolean = True) As CRet
        Dim lObjCmd As SqlCommand
        Dim lObjRet As CRet

        lObjCmd = lObjCnn.CreateCommand
        lObjCmd.CommandText = lStrSqlCommandText
        ' 240 seconds gives room to statements such as CREATE DATABASE, BACKUP and RESTORE; the
        ' script runner sets its own 120-second timeout.
        lObjCmd.CommandTimeout = 240

        Try
            lObjCmd.ExecuteNonQuery()
            lObjRet = New CRet
        Catch ex As Exception
            lObjRet = New CRet(False, "SQL: " & lStrSqlCommandText & ". Komunikat: " & ex.Message)
            If lBShowErrorDescription Then
                lObjRet.MessageBox("", MsgBoxStyle.Information)
            End If
        Finally
            lObjCmd.Dispose()
        End Try

        ExecuteSqlCommand = lObjRet

    End Function

    ''' <summary>
    ''' Wraps the name in brackets and doubles any closing bracket so it cannot end the name early:
    ''' a]b becomes [a]]b].
    ''' </summary>
    Private Function SqlIdentifier(ByVal lStrName As String) As String
        'nazwa obiektu SQL w nawiasach kwadratowych
        Return "[" & Replace(lStrName, "]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Only doubles apostrophes; the caller adds the surrounding quotes. Example: it's becomes
    ''' it''s, which the server reads back as it's.
    ''' </summary>
    Private Function SqlLiteral(ByVal lStrText As String) As String
        'tekst do umieszczenia pomiedzy apostrofami w poleceniu SQL
        Return Replace(lStrText, "'", "''")
    End Function

    ''' <summary>
    ''' Runs every command from the XML script on the caller's connection, which is already switched
    ''' to the target database, and retries the ones that fail, so a command that depends on an
    ''' object created later in the script still succeeds once that object exists.
    ''' </summary>
    Private Function CreateObjectsFromScriptFile(ByVal lObjCnn As SqlConnection, ByVal lStrScriptFile As String) As CRet
        'wykonywanie polecen z pliku skryptu
        Dim lObjDT As System.Data.DataTable
        Dim lObjDR As System.Data.DataRow
        Dim lObjCmd As SqlCommand
        Dim lObjRet As New CRet
        Dim lObjCol As New Collection
        Dim lIdx As Integer
        Dim lIMainLoop As Integer = 0
        Dim lStrMessages As String = ""

        Try
            ' A missing or unreadable file throws here and ends in the outer catch as a failure.
            lObjDT = LoadScriptFromXmlFile(lStrScriptFile)
            lObjCmd = lObjCnn.CreateCommand
            lObjCmd.CommandTimeout = 120

            If Not lObjDT Is Nothing Then
                'wykonywanie komend
                For Each lObjDR In lObjDT.Rows
                    ' Each row needs a Command column holding one batch, sent as is, so a row
                    ' cannot contain GO separators.
                    lObjCmd.CommandText = lObjDR("Command")
                    Try
                        lObjCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' The command text is both the value and the key; a second failing row
                        ' with identical text raises a duplicate-key error here, which escapes to
                        ' the outer catch and fails the whole run. Only the latest error message
                        ' is kept.
                        lObjCol.Add(lObjCmd.CommandText, lObjCmd.CommandText)
                        lStrMessages = ex.Message
                    End Try
                Next
                'powtarzaj az do wykonania wszystkich komend albo osiagniecia ilosci powtorzen
                While lObjCol.Count > 0 And lIMainLoop <= 100
                    ' Each pass scans the pending commands from the first one; a success removes
                    ' that command and restarts the scan, because removal shifts the indexes.
                    ' lIMainLoop counts failed attempts, not passes, and the loop stops after the
                    ' pass in which it passes 100. Example: A fails until B has run, so the pass
                    ' tries A (count 1), runs B and restarts, then runs A.
                    For lIdx = 1 To lObjCol.Count
                        lObjCmd.CommandText = lObjCol.Item(lIdx)
                        Try
                            lObjCmd.ExecuteNonQuery()
                            lObjCol.Remove(lIdx)
                            Exit For
                        Catch ex As Exception
                            lIMainLoop += 1
                            lStrMessages = ex.Message
                        End Try
                    Next
                End While
                ' Any command still pending fails the whole script with only the latest error
                ' text; commands that did succeed are not rolled back.
                If lObjCol.Count > 0 Then
                    lObjRet = New CRet(False, lStrMessages)
                Else
                    lObjRet = New CRet
                End If
            End If

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try

        CreateObjectsFromScriptFile = lObjRet

    End Function

    ''' <summary>
    ''' Reads the file together with its inline schema and returns the first table; Tables(0) throws
    ''' when the file yields no table.
    ''' </summary>
    Private Function LoadScriptFromXmlFile(ByVal lStrFile As String) As System.Data.DataTable
        Dim lObjDS As New System.Data.DataSet

        lObjDS.ReadXml(lStrFile, System.Data.XmlReadMode.ReadSchema)
        LoadScriptFromXmlFile = lObjDS.Tables(0)

    End Function
    ''' <summary>
    ''' Turns on xp_cmdshell only when ServerVersion starts with 09; on any other version it just
    ''' opens and closes the connection. xp_cmdshell is an advanced option, so show advanced options
    ''' must be set and applied with RECONFIGURE before xp_cmdshell itself is set and applied.
    ''' Nothing is returned: a failing step stops the chain and is shown only through
    ''' ExecuteSqlCommand's message box, and an exception is absorbed.
    ''' </summary>
    Friend Sub ConfigureXp_cmdshell(ByVal lObjAdminLogonInfo As CLogOnInfo)
        'wlaczenie opcji za pomoca ktorej mozna wykonwac komendy w SO pod SQR Server 2005+
        Dim lObjCnn As New SqlConnection
        Dim lObjRet As New CRet

        lObjCnn.ConnectionString = lObjAdminLogonInfo.GetAdminConnectionString

        Try
            lObjCnn.Open()
            If Microsoft.VisualBasic.Left(lObjCnn.ServerVersion, 2) = "09" Then
                'SQL Server 2005
                If lObjRet.BResult Then
                    lObjRet = ExecuteSqlCommand(lObjCnn, "sp_configure 'show advanced options', 1")
                End If

                If lObjRet.BResult Then
                    lObjRet = ExecuteSqlCommand(lObjCnn, "RECONFIGURE")
                End If

                If lObjRet.BResult Then
                    lObjRet = ExecuteSqlCommand(lObjCnn, "sp_configure 'xp_cmdshell', 1")
                End If

                If lObjRet.BResult Then
                    lObjRet = ExecuteSqlCommand(lObjCnn, "RECONFIGURE")
                End If

            End If

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        Finally
            lObjCnn.Close()
            lObjCnn.Dispose()
        End Try

    End Sub
    
    ''' <summary>
    ''' Backs up the database named by the admin logon info to one disk file. NOINIT appends the new
    ''' backup set after any sets already in the file, and SKIP bypasses expiration and name checks,
    ''' so repeated backups to one file accumulate; GetBackupFileInfo later reads only the first row
    ''' of the file's header.
    ''' </summary>
    Friend Function BackupDatabase(ByVal lObjAdminLogonInfo As CLogOnInfo, ByVal lStrFileName As String) As CRet
        'Backup database. Do odtwarzania bazy uzyc funkcji RestoreDatabase
        Dim lObjConnection As SqlConnection = New SqlConnection
        Dim lObjRet As New CRet

        lObjConnection.ConnectionString = lObjAdminLogonInfo.GetAdminConnectionString

        Try
            lObjConnection.Open()
            If lObjRet.BResult Then
                lObjRet = ExecuteSqlCommand(lObjConnection, "USE master")

            End If

            If lObjRet.BResult Then
                'backup database 
                lObjRet = ExecuteSqlCommand(lObjConnection, "BACKUP DATABASE " & SqlIdentifier(lObjAdminLogonInfo.DatabaseName) & " " & _
                    "TO DISK ='" & SqlLiteral(lStrFileName) & "' WITH NOFORMAT, NOINIT, SKIP, DESCRIPTION = 'Kopia zapasowa programu " & Application.ProductName & "' , " & _
                    "NAME = '" & Application.ProductName & " - kopia danych' ")
            End If

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        Finally
            lObjConnection.Close()
            lObjConnection.Dispose()
        End Try

        BackupDatabase = lObjRet
    End Function

    ''' <summary>
    ''' Restores the backup file into the database named in lObjBackupFile. StrNewPath is joined
    ''' directly to the name, so it must end with a separator: D:\Data\ and Sales give
    ''' D:\Data\Sales.mdf and D:\Data\Sales_Log.ldf. The MOVE clauses expect logical file names
    ''' equal to the database name and that name plus _Log; with other logical names a restore with
    ''' BMove fails.
    ''' </summary>
    Public Function RestoreDatabase(ByVal lObjBackupFile As CBackupFileInfo, ByVal LObjLogOnInfo As CLogOnInfo, ByVal BMove As Boolean, Optional ByVal StrNewPath As String = "") As CRet
        'odtworzenie bazy bez nadawania nowej sciezki oznacza odtworzenie w domyslnej; trzeba uwazac jesli program ma powstac jako baza danych i nieprzeniesiona
        If BMove And StrNewPath = "" Then
            Return New CRet(False, "Nieprawidłowy folder docelowy!")
        End If

        Dim lObjConnection As SqlConnection = New SqlConnection
        Dim lObjRet As New CRet

        lObjConnection.ConnectionString = LObjLogOnInfo.GetAdminConnectionString

        Try
            lObjConnection.Open()


            'sprawdzenie czy baza danych juz istnieje
            lObjRet = ExecuteSqlCommand(lObjConnection, "USE " & SqlIdentifier(lObjBackupFile.DatabaseName), False)

            ' A successful silent USE means the database exists and leaves the connection inside
            ' it; declining the prompt fails the restore before anything changes. A missing
            ' database is created first with server defaults and then overwritten by the RESTORE.
            If lObjRet.BResult Then
                'juz istnieje
                If MsgBox("Baza danych (" & lObjBackupFile.DatabaseName & ") już istnieje. Czy zastąpić ją  bazą z kopii ?" _
                        , MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Odtwarzanie danych z kopii") = vbNo Then
                    lObjRet = New CRet(False, "Baza danych (" & lObjBackupFile.DatabaseName & ") już istnieje.")
                End If
            Else
                'nie istniala wczesniej - utworz ja
                lObjRet = ExecuteSqlCommand(lObjConnection, "CREATE DATABASE " & SqlIdentifier(lObjBackupFile.DatabaseName))
            End If

            If lObjRet.BResult Then
                ' RESTORE with REPLACE needs the target free of connections, including this one,
                ' which the existence check left inside it.
                lObjRet = ExecuteSqlCommand(lObjConnection, "USE master")
            End If

            'Jesli jest podana nowa sciezka to przeniesienie
            If lObjRet.BResult Then
                ' Both restore forms pass False, so a failing restore shows no message box here
                ' and its text reaches the caller in the result.
                If BMove Then
                    lObjRet = ExecuteSqlCommand(lObjConnection, "RESTORE DATABASE " & SqlIdentifier(lObjBackupFile.DatabaseName) & _
                                          " FROM DISK ='" & SqlLiteral(lObjBackupFile.FileName) & _
                                          "' WITH REPLACE, MOVE '" & SqlLiteral(lObjBackupFile.DatabaseName) & "' TO '" & SqlLiteral(StrNewPath & lObjBackupFile.DatabaseName & ".mdf") & "'" & _
                                          ", MOVE '" & SqlLiteral(lObjBackupFile.DatabaseName & "_Log") & "' TO '" & SqlLiteral(StrNewPath & lObjBackupFile.DatabaseName & "_Log.ldf") & "'", False)
                Else
                    'bez przeniesienia
                    lObjRet = ExecuteSqlCommand(lObjConnection, "RESTORE DATABASE " & SqlIdentifier(lObjBackupFile.DatabaseName) & _
                                            " FROM DISK ='" & SqlLiteral(lObjBackupFile.FileName) & _
                                            "' WITH REPLACE ", False)
                End If
            End If

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try

        lObjConnection.Close()
        lObjConnection.Dispose()

        RestoreDatabase = lObjRet
    End Function
    ''' <summary>
    ''' Restores each PVKsiegi_EWIDENCJA*.bak file found directly in lStrDirectory into a database
    ''' named after the file, using the main configuration's server and credentials with master as
    ''' the database. Files are handled one at a time on one connection, each in its own Try, so one
    ''' failure does not stop the rest. The result gets an Info or Blad item per file and turns to
    ''' failure if any file fails.
    ''' </summary>
    Public Function RestoreDatabases(ByVal lStrDirectory As String) As CRet
        'Odzyskiwanie kopii zapasowych
        Dim lObjConnection As SqlConnection = New SqlConnection
        Dim lObjRet As New CRet
        Dim lObjRetRestore As New CRet

        Dim lObjSourceFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim lStrFolder As String = ""
        Dim lStrVariables() As String
        Dim iIndex As Integer
        Dim lStrDatabaseName As String

        ' A new CLogOnInfo is filled field by field, so the main configuration's own logon info
        ' keeps its database name.
        Dim lObjLogOnInfo As New CLogOnInfo("")
        Dim lStrCurrentSqlDataFolder As String = ""

        lObjLogOnInfo.ComputerName = MdlMain.ObjApp.MainConfig.LogOnInfo.ComputerName
        lObjLogOnInfo.ServerName = MdlMain.ObjApp.MainConfig.LogOnInfo.ServerName
        lObjLogOnInfo.DatabaseName = "master"
        lObjLogOnInfo.UserName = MdlMain.ObjApp.MainConfig.LogOnInfo.UserName
        lObjLogOnInfo.Password = MdlMain.ObjApp.MainConfig.LogOnInfo.Password

        ' Appends a backslash only when it is missing, so C:\Backup and C:\Backup\ both give
        ' C:\Backup\. The pattern string is split on semicolons, and only the top folder is
        ' searched; GetFiles runs outside the Try, so a missing folder raises to the caller.
        lStrFolder = lStrDirectory & IIf(Microsoft.VisualBasic.Right(lStrDirectory, 1) = "\", "", "\")

        'okreslenie zmiennych sciezki do odpowiednikow
        lStrVariables = Split("PVKsiegi_EWIDENCJA*.bak", ";")

        'odczytanie wszystkich plikow zapasowych z tego folderu
        lObjSourceFiles = My.Computer.FileSystem.GetFiles(lStrFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, lStrVariables)

        'Pobieramy lokalizacje plikow bazy z biezacej bazy (sciezka docelowa)
        GetCurrentSqlDataFolder(lStrCurrentSqlDataFolder, lObjLogOnInfo)

        'odzyskiwanie kopii po kolei
        Try
            ' GetCurrentSqlDataFolder ran above on its own connection and its result is not
            ' checked; when the server reports no default data path, lStrCurrentSqlDataFolder
            ' stays empty and every file is restored in place.
            lObjConnection.ConnectionString = lObjLogOnInfo.GetAdminConnectionString
            lObjConnection.Open()
            If lObjSourceFiles.Count > 0 Then
                For iIndex = 0 To lObjSourceFiles.Count - 1
                    Try
                        lStrDatabaseName = My.Computer.FileSystem.GetName(lObjSourceFiles.Item(iIndex))

                        ' The database name is the first 26 characters of the file name, the
                        ' length of the pattern text: PVKsiegi_EWIDENCJA123_4567.bak gives
                        ' PVKsiegi_EWIDENCJA123_4567, while a shorter file name keeps its .bak.
                        ' The silent USE tests for existence, and a missing database is then
                        ' created with its error shown.
                        lObjRetRestore = ExecuteSqlCommand(lObjConnection, "USE " & SqlIdentifier(Left(lStrDatabaseName, Len("PVKsiegi_EWIDENCJAXXX_YYYY"))), False) 'sprawdzenie czy istnieje taka baza
                        If lObjRetRestore.BResult = False Then

                            lObjRetRestore = ExecuteSqlCommand(lObjConnection, _
                                                                "CREATE DATABASE " & SqlIdentifier(Left(lStrDatabaseName, Len("PVKsiegi_EWIDENCJAXXX_YYYY"))), True) 'jesli nie to utworzenie brakujacej
                        End If

                        If lObjRetRestore.BResult Then
                            lObjRetRestore = ExecuteSqlCommand(lObjConnection, "USE master") 'ustawienie na master
                        End If

                        'Pobranie informacji nt. odzyskiwanego pliku kopii i odzyskanie kopi
                        If lObjRetRestore.BResult Then
                            ' lObjBackupFile stays Nothing when the header read fails; both the
                            ' AndAlso and the ElseIf test BResult first, so it is not touched
                            ' then. Files are moved to the instance's default data folder only
                            ' when that folder is known and differs, as plain strings, from the
                            ' folder recorded in the backup.
                            Dim lObjBackupFile As CBackupFileInfo = Nothing
                            'Pobranie informacji
                            lObjRetRestore = GetBackupFileInfo(lObjBackupFile, lObjLogOnInfo, lObjSourceFiles.Item(iIndex))

                            'Odzyskanie kopii
                            'Jesli biezaca lokalizacja danych bazy jest inna niz lokalizacja z kopii to odzyskajmy tam
                            If lObjRetRestore.BResult AndAlso (lObjBackupFile.BackupSqlDataFolder <> lStrCurrentSqlDataFolder And lStrCurrentSqlDataFolder <> "") Then

                                'Odzyskanie bazy do nowej sciezki
                                lObjRetRestore = ExecuteSqlCommand(lObjConnection, "RESTORE DATABASE " & SqlIdentifier(Left(lStrDatabaseName, Len("PVKsiegi_EWIDENCJAXXX_YYYY"))) & _
                                                                    " FROM DISK ='" & SqlLiteral(lObjSourceFiles.Item(iIndex)) & "' WITH REPLACE" & _
                                                                    ", MOVE '" & SqlLiteral(Left(lStrDatabaseName, Len("PVKsiegi_EWIDENCJAXXX_YYYY"))) & _
                                                                    "' TO '" & SqlLiteral(lStrCurrentSqlDataFolder & Left(lStrDatabaseName, Len("PVKsiegi_EWIDENCJAXXX_YYYY")) & ".mdf") & "'" & _
                                                                    ", MOVE '" & SqlLiteral(Left(lStrDatabaseName, Len("PVKsiegi_EWIDENCJAXXX_YYYY")) & "_Log") & "' TO '" & SqlLiteral(lStrCurrentSqlDataFolder & Left(lStrDatabaseName, Len("PVKsiegi_EWIDENCJAXXX_YYYY")) & "_Log.ldf") & "'", False)
                            ElseIf lObjRetRestore.BResult Then
                                'Przywrocenie bez przenoszenia - w tej samej lokalizacji
                                lObjRetRestore = ExecuteSqlCommand(lObjConnection, "RESTORE DATABASE " & SqlIdentifier(Left(lStrDatabaseName, Len("PVKsiegi_EWIDENCJAXXX_YYYY"))) & _
                                                                    " FROM DISK ='" & SqlLiteral(lObjSourceFiles.Item(iIndex)) & _
                                                                    "' WITH REPLACE ", True)
                            End If
                        End If

                        If lObjRetRestore.BResult = False Then
                            lObjRet.BResult = False
                            lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, lObjRetRestore(0)))
                        Else
                            lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Baza danych " & Left(lStrDatabaseName, Len("PVKsiegi_EWIDENCJAXXX_YYYY")) & " odtworzona z pliku: " & lObjSourceFiles.Item(iIndex)))
                        End If

                    Catch ex As Exception
                        lObjRet.BResult = False
                        ' The error is added to the accumulated result, so the items added for
                        ' earlier files are kept.
                        lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, ex.Message))
                    End Try
                Next
            End If

        Catch ex As Exception
            lObjRet.BResult = False
            ' An exception outside the per-file Try, such as a failed Open, replaces the
            ' accumulated result with one holding only this message.
            lObjRet = New CRet(False, ex.Message)
        End Try

        lObjConnection.Close()
        lObjConnection.Dispose()

        RestoreDatabases = lObjRet
    End Function

    ''' <summary>
    ''' Reads the instance's default data folder from SERVERPROPERTY; on failure or a NULL value
    ''' LDataFolder keeps whatever the caller passed in, and the result only tells whether the query
    ''' ran.
    ''' </summary>
    Public Function GetCurrentSqlDataFolder(ByRef LDataFolder As String, ByVal LObjLogOnInfo As CLogOnInfo) As CRet
        Dim lObjRet As New CRet
        Dim lObjDR As DataRow = Nothing

        lObjRet = GetDataRow(lObjDR, LObjLogOnInfo, "SELECT SERVERPROPERTY('instancedefaultdatapath') AS [Path]")

        If lObjRet.BResult AndAlso lObjDR.Table.Columns.Contains("Path") Then
            If Not IsDBNull(lObjDR("Path")) Then
                LDataFolder = lObjDR("Path")
            End If
        End If

        GetCurrentSqlDataFolder = lObjRet
    End Function

    ''' <summary>
    ''' Takes the folder of the first file listed by RESTORE FILELISTONLY and adds a backslash: a
    ''' PhysicalName of D:\Data\Sales.mdf gives D:\Data\. The server reads the file, so the path
    ''' must be valid on the server.
    ''' </summary>
    Public Function GetBackupSqlDataFolder(ByRef LDataFolder As String, ByVal LObjLogOnInfo As CLogOnInfo, ByVal LStrBackupPathAndFileName As String) As CRet
        Dim lObjRet As New CRet
        Dim lObjDR As DataRow = Nothing

        lObjRet = GetDataRow(lObjDR, LObjLogOnInfo, "RESTORE FILELISTONLY FROM DISK = N'" & SqlLiteral(LStrBackupPathAndFileName) & "';")

        If lObjRet.BResult Then
            LDataFolder = Path.GetDirectoryName(lObjDR("PhysicalName")) & "\"
        End If

        GetBackupSqlDataFolder = lObjRet
    End Function

    ''' <summary>
    ''' Builds a CBackupFileInfo from the first row of RESTORE HEADERONLY, then fills
    ''' BackupSqlDataFolder through GetBackupSqlDataFolder, whose result becomes this method's.
    ''' LObjBackupFileInfo is replaced only after the header query succeeds. NULL columns become
    ''' empty text, zero or the current time, matching CBackupFileInfo's own defaults.
    ''' </summary>
    Public Function GetBackupFileInfo(ByRef LObjBackupFileInfo As CBackupFileInfo, ByVal LObjLogOnInfo As CLogOnInfo, ByVal LStrBackupPathAndFileName As String) As CRet
        'odtworzenie bazy z kopii z tylko jednym plikiem kopii
        '15.6.3.8 Wyszukanie istnieniejących kopii
        Dim lObjRet As New CRet
        Dim lObjDR As DataRow = Nothing

        lObjRet = GetDataRow(lObjDR, LObjLogOnInfo, "RESTORE HEADERONLY FROM DISK = N'" & SqlLiteral(LStrBackupPathAndFileName) & "';")

        If lObjRet.BResult Then
            LObjBackupFileInfo = New CBackupFileInfo
            LObjBackupFileInfo.LogOnInfo = LObjLogOnInfo
            LObjBackupFileInfo.FileName = LStrBackupPathAndFileName

            ' A column missing from the header row, or a value that does not convert to its
            ' field's type, throws here and fails the method, though LObjBackupFileInfo has
            ' already been replaced.
            Try
                LObjBackupFileInfo.BackupName = IIf(IsDBNull(lObjDR("BackupName")), "", lObjDR("BackupName"))
                LObjBackupFileInfo.BackupDescription = IIf(IsDBNull(lObjDR("BackupDescription")), "", lObjDR("BackupDescription"))
                LObjBackupFileInfo.UserName = IIf(IsDBNull(lObjDR("UserName")), "", lObjDR("UserName"))
                LObjBackupFileInfo.ServerName = IIf(IsDBNull(lObjDR("ServerName")), "", lObjDR("ServerName"))
                LObjBackupFileInfo.DatabaseName = IIf(IsDBNull(lObjDR("DatabaseName")), "", lObjDR("DatabaseName"))
                LObjBackupFileInfo.DatabaseVersion = IIf(IsDBNull(lObjDR("DatabaseVersion")), 0, lObjDR("DatabaseVersion"))
                LObjBackupFileInfo.BackupStartDate = IIf(IsDBNull(lObjDR("BackupStartDate")), Now, lObjDR("BackupStartDate"))
                LObjBackupFileInfo.CodePage = IIf(IsDBNull(lObjDR("CodePage")), 0, lObjDR("CodePage"))
                LObjBackupFileInfo.Collation = IIf(IsDBNull(lObjDR("Collation")), "", lObjDR("Collation"))

                lObjRet = GetBackupSqlDataFolder(LObjBackupFileInfo.BackupSqlDataFolder, LObjLogOnInfo, LStrBackupPathAndFileName)

            Catch ex As Exception
                lObjRet = New CRet(False, ex.Message)
            End Try
        End If

        GetBackupFileInfo = lObjRet

    End Function

End Class
''' <summary>
''' Holds one backup file's header values, filled by GetBackupFileInfo; every field is public and
''' has a default, so an unfilled instance still reads as empty text, zeros and a creation-time
''' date.
''' </summary>
Public Class CBackupFileInfo
    Public LogOnInfo As CLogOnInfo = Nothing
    Public FileName As String = ""
    Public BackupName As String = ""
    Public BackupDescription As String = ""
    Public UserName As String = ""
    Public ServerName As String = ""
    Public DatabaseName As String = ""
    Public DatabaseVersion As Integer = 0
    ''' <summary>
    ''' Now is taken when the instance is created, so an unfilled date is the creation time.
    ''' </summary>
    Public BackupStartDate As Date = Now
    Public CodePage As Short = 0
    Public Collation As String = ""
    ''' <summary>
    ''' Ends with a backslash when filled by GetBackupSqlDataFolder; RestoreDatabases compares it as
    ''' a string with the instance data folder to decide whether to move the files.
    ''' </summary>
    Public BackupSqlDataFolder As String = ""
End Class
