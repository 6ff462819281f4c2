''' <summary>
''' Brings an existing database schema up to date by adding missing tables, columns and one index
''' through the shared CSqlDatabaseTools object. Each numbered Chk method is independent and first
''' asks whether its object already exists, so it only creates what is absent and can run again on
''' an up-to-date schema without changing it. Inside a method, each step runs only while the running
''' CRet still reports BResult true, so the first failed create skips every later step and that
''' failed CRet is returned. Most new columns are NOT NULL with a literal default such as "0" or
''' "''"; the one date column is the exception.
''' </summary>
Public Class CCfgDatabaseVersion

    ''' <summary>
    ''' Set once by the constructor and used by every check for both the existence tests and the
    ''' creates, so all checks act on whatever database that tools object is attached to.
    ''' </summary>
    Private mvarSqlDbTools As CSqlDatabaseTools

    Friend Sub New(lObjSqlDbTools As CSqlDatabaseTools)
        mvarSqlDbTools = lObjSqlDbTools
    End Sub

    Friend Function Chk008_GlosyAllElvonix() As CRet

        ' A freshly built CRet is what lets the first guard below pass; from then on each create
        ' replaces lRet, and the later guards read its BResult.
        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        lStrTableName = "tbLicenseOwner"
        If lRet.BResult Then
            ' The column is created only when the check reports it missing, so a second call
            ' returns the untouched initial CRet.
            If mvarSqlDbTools.ExistColumn(lStrTableName, "GlosyAllElvonixLastDate") = False Then
                ' Passes True and an empty default, where every other column in this class passes
                ' False with a literal default of "0" or "''".
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "GlosyAllElvonixLastDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
            End If
        End If

        Return lRet

    End Function

    Friend Function Chk007_SFKrs() As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        lStrTableName = "tbLicenseOwner"
        If lRet.BResult Then
            ' Same single-column pattern on tbLicenseOwner, as an int with default "0".
            If mvarSqlDbTools.ExistColumn(lStrTableName, "SFKrs") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "SFKrs", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            End If
        End If

        Return lRet

    End Function

    Friend Function Chk006_TerminalUsers() As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        ' The table is made first because the column checks that follow need it to exist.
        lStrTableName = "tbTerminalUsers"
        If lRet.BResult Then
            If mvarSqlDbTools.ExistTable(lStrTableName) = False Then
                ' When this create fails, lRet turns false and both column blocks below are
                ' skipped, so no column is attempted on a missing table.
                lRet = mvarSqlDbTools.CreatePVTableDbItem(lStrTableName)
            End If
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "IdLicenseOwner") = False Then
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "IdLicenseOwner", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                End If
            End If
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "Sygnatura") = False Then
                    ' Sygnatura here is varchar(255), while the tbGlobalEvents column of the same
                    ' name in Chk005 is varchar(100).
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "Sygnatura", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
                End If
            End If

        End If

        Return lRet

    End Function
    Friend Function Chk005_GlobalEvents() As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        ' tbGlobalEvents is created through CreatePVTable, whereas tbTerminalUsers in Chk006 uses
        ' CreatePVTableDbItem.
        lStrTableName = "tbGlobalEvents"
        If lRet.BResult Then
            If mvarSqlDbTools.ExistTable(lStrTableName) = False Then
                lRet = mvarSqlDbTools.CreatePVTable(lStrTableName)
            End If
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "UserDate") = False Then
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "UserDate", CSqlDatabaseTools.eFieldType.varchar, 8, 0, False, "''")
                    ' The index is added only in the same call that adds UserDate; for
                    ' tbGlobalEvents its name is "IX_tbGlobalEvents_UserDate". If the column
                    ' already exists, no index is attempted, even when the index itself is absent.
                    If lRet.BResult Then lRet = mvarSqlDbTools.CreateIndex(lStrTableName, "IX_" & lStrTableName & "_UserDate", "UserDate", False)
                End If
            End If
            ' Every following block repeats the BResult guard, so a failure on one column leaves
            ' all later columns of this table unattempted.
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "UserName") = False Then
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "UserName", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                End If
            End If
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "UserType") = False Then
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "UserType", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                End If
            End If
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "ComputerName") = False Then
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "ComputerName", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                End If
            End If
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "Type") = False Then
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "Type", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                End If
            End If
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "Priority") = False Then
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "Priority", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                End If
            End If
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "Description") = False Then
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "Description", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
                End If
            End If
            If lRet.BResult Then
                If mvarSqlDbTools.ExistColumn(lStrTableName, "Sygnatura") = False Then
                    lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "Sygnatura", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
                End If
            End If

        End If

        Return lRet

    End Function

    Friend Function Chk004_SmtpClient() As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        lStrTableName = "tbLicenseOwner"
        If lRet.BResult Then
            If mvarSqlDbTools.ExistColumn(lStrTableName, "SmtpClient") = False Then
                ' Stored as int with default "0", the same shape as SFKrs in Chk007.
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "SmtpClient", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            End If
        End If

        Return lRet

    End Function

    Friend Function Chk003_IloscStanowisk() As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        lStrTableName = "tbLicenseOwner"
        If lRet.BResult Then
            If mvarSqlDbTools.ExistColumn(lStrTableName, "IloscStanowisk") = False Then
                ' Each of these two columns is checked separately; Wersja is attempted after
                ' IloscStanowisk was either found or created successfully.
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "IloscStanowisk", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            End If
        End If
        If lRet.BResult Then
            If mvarSqlDbTools.ExistColumn(lStrTableName, "Wersja") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "Wersja", CSqlDatabaseTools.eFieldType.varchar, 20, 0, False, "''")
            End If
        End If

        Return lRet

    End Function

    Friend Function Chk002_DokZewn() As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        lStrTableName = "tbLicenseOwner"
        If lRet.BResult Then
            If mvarSqlDbTools.ExistColumn(lStrTableName, "DokZewn") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "DokZewn", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            End If
            ' AndAlso short-circuits, so once a create has failed the remaining ExistColumn
            ' queries are not sent to the database at all.
            If lRet.BResult AndAlso mvarSqlDbTools.ExistColumn(lStrTableName, "DokZewnComputerName") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "DokZewnComputerName", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lRet.BResult AndAlso mvarSqlDbTools.ExistColumn(lStrTableName, "DokZewnInstanceName") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "DokZewnInstanceName", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lRet.BResult AndAlso mvarSqlDbTools.ExistColumn(lStrTableName, "DokZewnDatabaseName") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "DokZewnDatabaseName", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lRet.BResult AndAlso mvarSqlDbTools.ExistColumn(lStrTableName, "DokZewnUserName") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "DokZewnUserName", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lRet.BResult AndAlso mvarSqlDbTools.ExistColumn(lStrTableName, "DokZewnUserPwd") = False Then
                ' DokZewnUserPwd gets 200 characters, while the other DokZewn text columns get 50.
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "DokZewnUserPwd", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            End If
        End If

        Return lRet

    End Function


    Friend Function Chk001_INet() As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""


        ' This method works on two tables in turn through the same variable; it is reassigned
        ' below before the tbEwidencje columns.
        lStrTableName = "tbLicenseOwner"
        If lRet.BResult Then
            If mvarSqlDbTools.ExistColumn(lStrTableName, "INetKod") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "INetKod", CSqlDatabaseTools.eFieldType.varchar, 3, 0, False, "''")
            End If
        End If
        If lRet.BResult Then
            If mvarSqlDbTools.ExistColumn(lStrTableName, "INetServiceName") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "INetServiceName", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            End If
        End If
        If lRet.BResult Then
            If mvarSqlDbTools.ExistColumn(lStrTableName, "INetTimeout") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "INetTimeout", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        ' lRet is not reset when the table changes, so a failure on tbLicenseOwner also skips both
        ' tbEwidencje columns.
        lStrTableName = "tbEwidencje"
        If lRet.BResult Then
            If mvarSqlDbTools.ExistColumn(lStrTableName, "INetKod") = False Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "INetKod", CSqlDatabaseTools.eFieldType.varchar, 3, 0, False, "''")
            End If
        End If
        If lRet.BResult Then
            If mvarSqlDbTools.ExistColumn(lStrTableName, "INet") = False Then
                ' INet on tbEwidencje is smallint with default "0"; INetKod has the same
                ' varchar(3) definition in both tables.
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "INet", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        Return lRet

    End Function


End Class
