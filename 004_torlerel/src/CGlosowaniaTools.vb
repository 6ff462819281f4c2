' Fetches Glos rows from a remote service and writes them into tbGlosy in the ewidencja database
' for each row's year. GetGlosyAllLastDateTime derives a starting time from the newest import
' event in the config database. GetGlosyAllCollFromElvonix sends a time to the service through
' GlosyAllGetFromElvonixDt, which builds the parameter set, calls GetItem and checks the reply's
' columns. It then turns each reply row into a CGlosElvonix linked to its ewidencja by Kod.
' UpdateGlosyAllEw takes that list and updates matching rows over one admin connection, counting
' the changed rows and returning the newest time seen.
Imports System.Data.SqlClient

Public Class CGlosowaniaTools

    ''' <summary>
    ''' Used only inside GlosyAllGetFromElvonixDt, which creates a new client for each call and
    ''' disposes it before returning.
    ''' </summary>
    Private WithEvents PVElvonixClient As pvinetksiegi

    ''' <summary>
    ''' One converted reply row. Ewidencja is resolved locally from Kod, and UpdateGlosyAllEw
    ''' reports the Kod as unknown when it is Nothing.
    ''' </summary>
    Public Class CGlosElvonix
        Public Kod As String = ""
        Public Rok As Integer = 0
        Public OrgId As Integer = 0
        Public Glos As CGlos.eGlos = CGlos.eGlos.Brak
        Public IdGlosowania As Integer = 0
        Public IdPozycjiSlownika As Integer = 0
        Public DataGodzina As DateTime
        Public INet As CApp.YesNo = CApp.YesNo.No
        Public INetIp As String = ""
        Public INetKlient As String = ""
        Public INetTyp As CGlos.EINetTyp = CGlos.EINetTyp.Brak
        'dodatkowe
        Public Ewidencja As CEwidencja
    End Class


    Public Function GetGlosyAllLastDateTime(lObjConfigDb As CDb) As DateTime
        ' This fallback is returned when there is no event row, when Description is NULL or not a
        ' date, or when reading it throws.
        Dim lRetDataTime As DateTime = CDate("1900-01-01")
        ' Only the newest event of the ImportGlobalGlosy type is read, and the time comes from its
        ' Description text.
        Dim lPartialSql = "SELECT TOP(1) GE.Description"
        lPartialSql &= " FROM tbGlobalEvents GE"
        lPartialSql &= " WHERE GE.Type = " & CGlobalEvent.eType.ImportGlobalGlosy
        lPartialSql &= " ORDER BY GE.CrDateTime DESC"
        Dim lDRow As DataRow = lObjConfigDb.GetDataTableRow(lPartialSql, False)
        If IsNothing(lDRow) = False Then
            Try
                If IsDBNull(lDRow.Item("Description")) = False Then
                    If IsDate(lDRow.Item("Description")) = True Then
                        lRetDataTime = CType(lDRow.Item("Description"), DateTime)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        Return lRetDataTime
    End Function

    ''' <summary>
    ''' LLastDateTime is only read here, and is passed on to the service as LastChkDateTime.
    ''' LObjCollGlosy is Nothing when the service step fails. If a row fails to convert, it holds
    ''' the rows converted before that one.
    ''' </summary>
    Public Function GetGlosyAllCollFromElvonix(LStrUrl As String, LStrKodLO As String, LStrPwd As String, LObjEwidencje As CEwidencje, ByRef LLastDateTime As DateTime, ByRef LObjCollGlosy As List(Of CGlosElvonix)) As CRet
        Dim lRet As New CRet
        Dim lDTGlosy As DataTable = Nothing
        '
        LObjCollGlosy = Nothing
        'parametry
        'odebranie zawartosci
        lRet = GlosyAllGetFromElvonixDt(LStrUrl, LStrKodLO, LStrPwd, LLastDateTime, lDTGlosy)
        '
        If lRet.BResult = True Then
            ' The list is created only after the reply has passed every column check.
            LObjCollGlosy = New List(Of CGlosElvonix)
            '
            Dim LDRow As DataRow = Nothing
            '
            For Each LDRow In lDTGlosy.Rows
                ' Each field is cast to its target type. A NULL or wrong-typed value throws, and
                ' the loop ends with a failed result.
                Try
                    Dim LObjGlosElvonix As New CGlosElvonix
                    LObjGlosElvonix.Kod = CType(LDRow.Item("Kod"), String)
                    LObjGlosElvonix.Rok = CType(LDRow.Item("Rok"), Integer)
                    LObjGlosElvonix.OrgId = CType(LDRow.Item("OrgId"), Integer)
                    ' Glos, INet and INetTyp arrive as integers and are stored in their enum types
                    ' with no range check, so an unlisted number is kept as it is.
                    LObjGlosElvonix.Glos = CType(LDRow.Item("Glos"), Integer)
                    LObjGlosElvonix.IdGlosowania = CType(LDRow.Item("IdGlosowania"), Integer)
                    LObjGlosElvonix.IdPozycjiSlownika = CType(LDRow.Item("IdPozycjiSlownika"), Integer)
                    LObjGlosElvonix.DataGodzina = CType(LDRow.Item("DataGodzina"), DateTime)
                    '
                    LObjGlosElvonix.INet = CType(LDRow.Item("INet"), Integer)
                    LObjGlosElvonix.INetIp = CType(LDRow.Item("INetIp"), String)
                    LObjGlosElvonix.INetKlient = CType(LDRow.Item("INetKlient"), String)
                    LObjGlosElvonix.INetTyp = CType(LDRow.Item("INetTyp"), Integer)
                    '
                    LObjGlosElvonix.Ewidencja = LObjEwidencje.ItemByKodElvonix(LObjGlosElvonix.Kod)
                    'dodanie do kolekcji
                    LObjCollGlosy.Add(LObjGlosElvonix)
                    '
                Catch ex As Exception
                    lRet = New CRet(False, "Niepoprawna wartość pola!" & Chr(13) & Chr(10) & ex.Message)
                    Exit For
                End Try
            Next
        End If
        '
        Return lRet
    End Function

    Private Function GlosyAllGetFromElvonixDt(LStrUrl As String, LStrKodLO As String, LStrPwd As String, LLastChkDateTime As DateTime, ByRef LRetDataTable As DataTable) As CRet
        If UCase(Left(LStrUrl, 8)) <> "HTTPS://" Then
            Return New CRet(False, "Nieprawidłowy adres usługi ELVONIX!")
        End If
        '
        LRetDataTable = Nothing
        Dim lRet As New CRet
        Dim lDSParams As New DataSet
        '
        lRet = ImportAllGlosyCreateParamsDataSet(lDSParams, LLastChkDateTime)
        '
        If lRet.BResult = True Then
            ' The client is disposed after the reply is handled on every path that created it,
            ' including when GetItem threw.
            Dim LDSRet As DataSet = Nothing
            'tworzymy klienta
            PVElvonixClient = New pvinetksiegi(LStrUrl)
            'wywolanie metody
            Try
                ' If GetItem throws, its message becomes the failed result and LDSRet stays
                ' Nothing. The error branch below then keeps that message rather than replacing
                ' it.
                LDSRet = PVElvonixClient.GetItem(LStrKodLO, LStrPwd, "GlosyAll", lDSParams)
            Catch exClient As Exception
                lRet = New CRet(False, exClient.Message)
            End Try
            '
            If lRet.BResult = True And IsNothing(LDSRet) = False AndAlso LDSRet.Tables.Contains("tbGlosyAll") = True Then
                '
                Dim lDTCheck As DataTable
                ' The reply counts as data only when it holds a tbGlosyAll table. Otherwise the
                ' Else branch decides which error to report.
                lDTCheck = LDSRet.Tables("tbGlosyAll")
                '
                If lRet.BResult = True Then
                    ' Every column GetGlosyAllCollFromElvonix reads is checked here. The code in
                    ' the message identifies the first missing column.
                    If lDTCheck.Columns.Contains("Kod") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 001)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("Rok") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 002)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("OrgId") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 003)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("Glos") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 004)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("IdGlosowania") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 005)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("IdPozycjiSlownika") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 006)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("DataGodzina") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 008)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("INet") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 009)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("INetIp") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 010)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("INetKlient") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 011)")
                    End If
                End If
                If lRet.BResult = True Then
                    If lDTCheck.Columns.Contains("INetTyp") = False Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 012)")
                    End If
                End If
                If lRet.BResult = True Then
                    ' The table is handed back only after all checks pass. When any column is
                    ' missing, LRetDataTable stays Nothing.
                    LRetDataTable = lDTCheck
                End If
            Else
                'sprawdzenie ew bledow
                If IsNothing(LDSRet) = True Then
                    ' A Nothing reply with no earlier exception gets code 502. After an exception,
                    ' the exception message is kept.
                    If lRet.BResult = True Then
                        lRet = New CRet(False, "Błędne dane (GAGFI 502)")
                    End If
                ElseIf LDSRet.Tables.Contains("CRet") = True Then
                    ' The service reports its own result in the CRet table. If BResult is False,
                    ' its Description becomes the message, or an empty message if that column is
                    ' absent. If BResult is True but tbGlosyAll is missing, the code is 503. A
                    ' table with no rows or no BResult column gives 500.
                    Dim lDTCRet As DataTable = LDSRet.Tables("CRet")
                    If lDTCRet.Columns.Contains("BResult") = True Then
                        If lDTCRet.Rows.Count > 0 Then
                            If CType(lDTCRet.Rows(0).Item("BResult"), Boolean) = False Then
                                lRet = New CRet(False, If(lDTCRet.Columns.Contains("Description"), Convert.ToString(lDTCRet.Rows(0).Item("Description")), ""))
                            Else
                                lRet = New CRet(False, "Błędne dane (GAGFI 503)")
                            End If
                        Else
                            lRet = New CRet(False, "Błędne dane (GAGFI 500)")
                        End If
                    Else
                        lRet = New CRet(False, "Błędne dane (GAGFI 500)")
                    End If
                Else
                    ' A reply that holds neither tbGlosyAll nor CRet gives 501.
                    lRet = New CRet(False, "Błędne dane (GAGFI 501)")
                End If
            End If
            '
            PVElvonixClient.Dispose()
        Else
            ' A failure while building the parameter set is reported as code 502, which replaces
            ' the underlying exception message.
            lRet = New CRet(False, "Błędne dane (GAGFI 502)")
        End If
        '
        Return lRet
    End Function

    Private Function ImportAllGlosyCreateParamsDataSet(ByRef lObjDS As DataSet, LLastChkDateTime As DateTime) As CRet
        Dim lRet As New CRet
        Dim lDTParams As DataTable = Nothing
        Dim lDRParams As DataRow = Nothing
        ' Adding tbParams to lObjDS also happens inside this Try. If lObjDS already holds a table
        ' named tbParams, Add throws and the failure is returned.
        Try
            ' Builds a one-row tbParams table: ItemName "GlosyAll", an empty Kod, zero for Rok and
            ' Id, and the LastChkDateTime that was passed in.
            lDTParams = New DataTable("tbParams")
            lDTParams.Columns.Add("ItemName", GetType(String))
            lDTParams.Columns.Add("Kod", GetType(String))
            lDTParams.Columns.Add("Rok", GetType(Integer))
            lDTParams.Columns.Add("Id", GetType(Integer))
            lDTParams.Columns.Add("LastChkDateTime", GetType(DateTime))
            '
            lDRParams = lDTParams.NewRow
            lDRParams("ItemName") = "GlosyAll"
            lDRParams("Kod") = ""
            lDRParams("Rok") = 0
            lDRParams("Id") = 0
            lDRParams("LastChkDateTime") = LLastChkDateTime
            lDTParams.Rows.Add(lDRParams)
            ' AcceptChanges marks the row as unchanged before the table is added to the set.
            lDTParams.AcceptChanges()
            '
            lObjDS.Tables.Add(lDTParams)
            '
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try
        '
        Return lRet
    End Function

    ''' <summary>
    ''' LIlosc starts at zero. LRetLastDateTime is only ever raised, so the caller's value acts as a
    ''' floor. Example: with a start of 09:00, items at 10:00 matching one row and at 11:00 matching
    ''' none give LIlosc 1 and a time of 11:00.
    ''' </summary>
    Public Function UpdateGlosyAllEw(LObjCollGlosyElvonix As List(Of CGlosElvonix), LObjAdminLogOnInfo As CLogOnInfo, ByRef LRetLastDateTime As DateTime, ByRef LIlosc As Integer) As CRet
        Dim lRet As New CRet
        ' LRetZap tracks the per-item database steps. Once one of them fails, the check at the top
        ' of the loop skips every remaining item. lRet only gathers error entries along the way.
        Dim LRetZap As New CRet
        'zerowanie licznika
        LIlosc = 0
        'otwarcie polaczenia
        Dim lObjNativeDb As New CSqlDatabaseTools
        ' One connection opened with the admin logon serves every item. If it cannot open, no item
        ' is processed and that result is returned. The connection is closed only when it was
        ' opened.
        lRet = lObjNativeDb.OpenSqlConnection(LObjAdminLogOnInfo)
        '
        If lRet.BResult = True Then
            For Each lObjGlosElvonix As CGlosElvonix In LObjCollGlosyElvonix
                If LRetZap.BResult = True Then
                    ' An unknown Kod, or a year with no matching period, is logged as an error and
                    ' the loop moves on, because LRetZap is left unchanged.
                    If IsNothing(lObjGlosElvonix.Ewidencja) = False Then
                        Dim lOkrWyszukanyDlaElvonix As COkresEwidencji = Nothing
                        lOkrWyszukanyDlaElvonix = lObjGlosElvonix.Ewidencja.Okresy.ItemByRok(lObjGlosElvonix.Rok)
                        ' The single open connection is switched to the target that Ewidencja(Rok)
                        ' gives for this item, so consecutive items may switch it again.
                        If IsNothing(lOkrWyszukanyDlaElvonix) = False Then
                            'zmiana bazy
                            LRetZap = lObjNativeDb.ChangeActiveDatabase(lObjGlosElvonix.Ewidencja(lOkrWyszukanyDlaElvonix.Rok))
                            If LRetZap.BResult = True Then
                                Dim lObjCmd As New CSqlCommand
                                ' Item values are bound as parameters. The Elvonix and Glos filter
                                ' values are concatenated into the WHERE clause as numbers.
                                lObjCmd.Command = "UPDATE tbGlosy SET tbGlosy.Glos = @Glos, tbGlosy.DataGodzina = @DataGodzina, tbGlosy.INetIp = @INetIp, tbGlosy.INet = @INet, tbGlosy.INetKlient = @INetKlient, tbGlosy.INetTyp = @INetTyp "
                                lObjCmd.From = "FROM tbGlosy G INNER JOIN tbGlosowania GA ON GA.Id = G.IdGlosowania"
                                ' Only votings marked Elvonix = 1 are touched, and only rows whose
                                ' Glos is still 0. Re-importing a vote that is already filled
                                ' therefore changes nothing.
                                lObjCmd.WhereItems.Add("GA.Elvonix = " & CApp.YesNo.Yes)
                                lObjCmd.WhereItems.Add("G.Id = @OrgId")
                                lObjCmd.WhereItems.Add("G.IdGlosowania = @IdGlosowania")
                                lObjCmd.WhereItems.Add("G.IdPozycjiSlownika = @IdPozycjiSlownika")
                                lObjCmd.WhereItems.Add("G.Glos = " & CGlos.eGlos.Brak)
                                '
                                lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Glos", lObjGlosElvonix.Glos))
                                lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataGodzina", lObjGlosElvonix.DataGodzina))
                                lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@INet", lObjGlosElvonix.INet))
                                lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@INetIp", lObjGlosElvonix.INetIp))
                                ' INetKlient is cut to its first 500 characters before it is
                                ' bound.
                                lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@INetKlient", Left(lObjGlosElvonix.INetKlient, 500)))
                                lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@INetTyp", lObjGlosElvonix.INetTyp))
                                ' @OrgId is matched against G.Id, the id of the tbGlosy row
                                ' itself.
                                lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@OrgId", lObjGlosElvonix.OrgId))
                                lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdGlosowania", lObjGlosElvonix.IdGlosowania))
                                lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdPozycjiSlownika", lObjGlosElvonix.IdPozycjiSlownika))
                                Dim lIntRowsAffected As Integer = 0
                                LRetZap = lObjNativeDb.ExecuteNonQuerySqlCommand(lObjCmd, lIntRowsAffected)
                                If LRetZap.BResult = True Then
                                    'pobranie licznika
                                    If lIntRowsAffected = 1 Then
                                        ' An update that matches no row adds nothing here, but its
                                        ' time still counts below.
                                        LIlosc = LIlosc + lIntRowsAffected
                                    End If
                                    'datatime
                                    If lObjGlosElvonix.DataGodzina > LRetLastDateTime Then
                                        LRetLastDateTime = lObjGlosElvonix.DataGodzina
                                    End If
                                Else
                                    lRet.AddInfoItemBlad("Błąd wykonania SQL: " & lObjGlosElvonix.Ewidencja(lOkrWyszukanyDlaElvonix.Rok))
                                End If
                            Else
                                lRet.AddInfoItemBlad("Brak bazy danych: " & lObjGlosElvonix.Ewidencja(lOkrWyszukanyDlaElvonix.Rok))
                            End If
                        Else
                            lRet.AddInfoItemBlad("W ewidencji " & lObjGlosElvonix.Ewidencja.Nazwa & " brak okresu " & lObjGlosElvonix.Rok)
                        End If
                    Else
                        'blad = nieznana ewidencja
                        lRet.AddInfoItemBlad("Brak ewidencji " & lObjGlosElvonix.Kod)
                    End If
                End If
            Next
            '
            lObjNativeDb.CloseSqlConnection()
        End If
        '
        Return lRet
    End Function

End Class
