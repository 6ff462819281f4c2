' Applies one change or one query to many ewidencje, each with its own database per year named by
' DatabaseNameSql(Rok). Many methods first remember the ewidencja and active okres currently open.
' They then switch the shared ObjApp.Db to each target with OtworzEwidencje(..., False), work
' there, close it with ZamknijEwidencje, and finally reopen the remembered one with the last
' argument True. While such a call runs, ObjApp.Db points at the target, not at the user's own
' ewidencja. Some methods use a private CDb or CSqlDatabaseTools connection instead. Imports are
' validated by GlobalImpExpChk before GlobalImpExpKsiegujDokumenty books them.
#Region "Imports"
Imports System.Data.SqlClient
#End Region

''' <summary>
''' Result contract: the bulk methods for users, texts, templates, interest kinds, dictionary
''' entries, bank accounts and the merged query never assign bResult themselves. They put each
''' target's outcome into InfoItems as a CInfoListItem: Info for success, Uwaga or Blad for
''' problems, with the ewidencja's Nazwa and Ulica in the text. Callers read InfoItems, not bResult,
''' to see which ewidencje failed. GlobalWbAutoKsiegujDokument, GlobalImpExpKsiegujDokumenty,
''' GlobalImpExpChk, GlobalFillDataTable, WbAutoSprawdzPozycje and GetAnyObject can return bResult
''' False.
''' </summary>
Public Class CGlobalChanges
#Region "Events"
    Public Event Progress(lPercentDone As Integer, lStrStatus As String)
#End Region

    ''' <summary>
    ''' Shared by GlobalUpdateUserPwd, GlobalCreateUser and GlobalUpdateUser, which pass the
    ''' password string to its EnCrypt method and get a Byte array back. GlobalUpdateUserPwd writes
    ''' those bytes straight into tbUsers.Haslo.
    ''' </summary>
    Dim lObjSimpleCr As New CSimpleCr

#Region "Global User Functons"
    ''' <summary>
    ''' Opens lObjDb on the database of one ewidencja for the year of lObjOkresEwidencji. Computer,
    ''' server, SQL user name and password come from ObjApp.MainConfig.LogOnInfo; only the database
    ''' name comes from the ewidencja. The CRet of OpenSqlConnection is returned as is. After a
    ''' failed open, a connection left half open is closed, so callers only need to close when
    ''' bResult is True. Any exception becomes CRet(False, message) instead of propagating.
    ''' </summary>
    Private Function OpenAnyDb(lObjDb As CDb, lObjEwidencja As CEwidencja, lObjOkresEwidencji As COkresEwidencji) As CRet
        OpenAnyDb = New CRet
        Dim lObjLogInfo As New CLogOnInfo("")
        Try
            lObjLogInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
            lObjLogInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
            lObjLogInfo.DatabaseName = lObjEwidencja.DatabaseNameSql(lObjOkresEwidencji.Rok)
            lObjLogInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
            lObjLogInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

            OpenAnyDb = lObjDb.OpenSqlConnection(lObjLogInfo)
            If Not OpenAnyDb.bResult Then
                If lObjDb.Connected Then lObjDb.CloseSqlConnection()
            End If
        Catch ex As Exception
            OpenAnyDb = New CRet(False, ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Closes lObjDb when it is still connected and returns a fresh CRet. Assigning Nothing to the
    ''' ByVal parameter only clears this method's copy of the reference. Callers that want to drop
    ''' the object set their own variable to Nothing, as GlobalUpdateUserPwd does.
    ''' </summary>
    Private Function CloseAnyDb(lObjDb As CDb) As CRet
        CloseAnyDb = New CRet
        If lObjDb.Connected Then lObjDb.CloseSqlConnection()
        lObjDb = Nothing
    End Function
    ''' <summary>
    ''' Loads one document with its child collections from the given ewidencja and year, on a
    ''' connection of its own. The caller picks the kind by passing an object of the wanted type in
    ''' lObjRetItem; only its type name is used, and the variable is replaced by a new instance
    ''' bound to that connection. TypeName of Nothing is "Nothing", so a null argument ends in the
    ''' unsupported-type branch. Every child collection is filled while the connection is still
    ''' open, before CloseAnyDb runs.
    ''' </summary>
    Function GetAnyObject(lId As Integer, lObjEwidencja As CEwidencja, lObjOkresEwidencji As COkresEwidencji, ByRef lObjRetItem As CBaseDbObject) As CRet
        GetAnyObject = New CRet
        Dim lObjDb As New CDb
        GetAnyObject = OpenAnyDb(lObjDb, lObjEwidencja, lObjOkresEwidencji)
        If GetAnyObject.bResult Then
            Select Case TypeName(lObjRetItem)
                Case "CDokumentSprzedazy"
                    lObjRetItem = New CDokumentSprzedazy(lObjDb)
                    GetAnyObject = lObjRetItem.Fill(lId)
                    ' FillCollection results are not assigned back. All five child loads in this
                    ' branch therefore depend only on whether Fill(lId) succeeded; a failed Fill
                    ' skips them and its CRet is returned.
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentSprzedazy).RefItems.FillCollection(True)
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentSprzedazy).Pozycje.FillCollection(True)
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentSprzedazy).PozycjeKorekty.FillCollection(True)
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentSprzedazy).PozycjeMaByc.FillCollection(True)
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentSprzedazy).PozycjeSrc.FillCollection(True)
                Case "CDokumentCzynszowy"
                    lObjRetItem = New CDokumentCzynszowy(lObjDb)
                    GetAnyObject = lObjRetItem.Fill(lId)
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentCzynszowy).RefItems.FillCollection(True)
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentCzynszowy).Pozycje.FillCollection(True)
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentCzynszowy).PozycjeKorekty.FillCollection(True)
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentCzynszowy).PozycjeMaByc.FillCollection(True)
                    If GetAnyObject.bResult Then CType(lObjRetItem, CDokumentCzynszowy).PozycjeSrc.FillCollection(True)
                Case Else
                    GetAnyObject = New CRet(False, "Typ " & TypeName(lObjRetItem) & " nie jest obsługiwany!")
            End Select
            ' Reached for supported and unsupported types alike. When OpenAnyDb failed, this block
            ' is skipped, and no close is needed because OpenAnyDb already closed any partial
            ' connection.
            CloseAnyDb(lObjDb)
        End If
    End Function
    ''' <summary>
    ''' Sets a new password for one user name in every given ewidencja that has an okres for lRok.
    ''' Each target uses a private CDb opened with the MainConfig credentials, so ObjApp.Db and the
    ''' user's open ewidencja stay untouched and no restore step is needed. InfoItems gets OK, a
    ''' save error with the first message of the failed CRet, or a missing-user warning per
    ''' ewidencja. When the connection cannot be opened, that ewidencja gets no entry.
    ''' </summary>
    Friend Function GlobalUpdateUserPwd(lObjEwidencje As Collection, lRok As Int16, lStrUserName As String, lStrNewPwd As String) As CRet
        GlobalUpdateUserPwd = New CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjDb As CDb
        Dim lObjSqlComm As System.Data.SqlClient.SqlCommand
        Dim lDs As DataTable
        Dim lBytePwd() As Byte = New Byte() {}
        ' Encrypted once before the loops; the same byte array is written to every target
        ' database.
        lBytePwd = lObjSimpleCr.EnCrypt(lStrNewPwd)
        For Each lObjEwidencja In lObjEwidencje
            For Each lObjOkres In lObjEwidencja.Okresy
                If lObjOkres.Rok = lRok Then
                    lObjDb = New CDb
                    lObjRet = OpenAnyDb(lObjDb, lObjEwidencja, lObjOkres)
                    If lObjRet.bResult Then
                        lObjSqlComm = lObjDb.CreateCommand
                        lObjSqlComm.CommandText = "SELECT Id FROM tbUsers WHERE Nazwa = @Nazwa"
                        lObjSqlComm.Parameters.Add(New SqlParameter("@Nazwa", lStrUserName))
                        lDs = lObjDb.GetDataTable(lObjSqlComm)
                        ' The SELECT only confirms that the name exists. The UPDATE then changes
                        ' every row with that Nazwa, so duplicate user names all receive the new
                        ' password.
                        If lDs.Rows.Count > 0 Then
                            lObjSqlComm = lObjDb.CreateCommand
                            lObjSqlComm.CommandText = "UPDATE tbUsers SET Haslo = @Haslo WHERE Nazwa = @Nazwa"
                            lObjSqlComm.Parameters.Add(New SqlParameter("@Haslo", lBytePwd))
                            lObjSqlComm.Parameters.Add(New SqlParameter("@Nazwa", lStrUserName))
                            lObjRet = lObjDb.ExecuteNonQuerySqlCommand(lObjSqlComm)
                            If lObjRet.bResult Then
                                GlobalUpdateUserPwd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "OK. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica))
                            Else
                                GlobalUpdateUserPwd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                            End If
                        Else
                            GlobalUpdateUserPwd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak użytkownika: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                        CloseAnyDb(lObjDb)
                    End If
                    lObjDb = Nothing
                End If
            Next
        Next
    End Function
    ''' <summary>
    ''' Copies a user definition, with its security roles, into every given ewidencja for year lRok
    ''' where no user of that Nazwa exists yet. Each target is opened on the shared ObjApp.Db. The
    ''' user's own ewidencja and active okres are therefore recorded first and reopened with the
    ''' last argument True after the loops, even when every target failed. Existing names are
    ''' reported and left unchanged. Open failures are reported with the message from
    ''' OtworzEwidencje.
    ''' </summary>
    Friend Function GlobalCreateUser(lObjEwidencje As Collection, lRok As Int16, lObjSrcUser As CUser) As CRet
        GlobalCreateUser = New CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lBytePwd() As Byte = New Byte() {}
        Dim lObjSqlComm As SqlCommand
        Dim lDs As DataTable
        Dim lObjNewUser As CUser

        Dim lObjCurEwidencja As CEwidencja
        Dim lObjCurOkres As COkresEwidencji
        Dim lStrCurUser As String = ""
        Dim lStrCurPwd As String = ""

        '##### Record CurrentUser and CurrentEwidencja ###############################################
        lObjCurEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        ' Targets are opened with the fixed name "admin" together with the password of the user
        ' currently logged in. The same pair is used for every target and for the final reopen of
        ' the recorded ewidencja.
        lObjCurOkres = ObjApp.Ewidencja.AktOkres
        lStrCurUser = "admin"
        lStrCurPwd = ObjApp.CurrentUser.Haslo
        '##### Record CurrentUser and CurrentEwidencja ###############################################

        lBytePwd = lObjSimpleCr.EnCrypt(lObjSrcUser.Haslo)
        ' The source user's roles are loaded once, before ObjApp.Db is switched to the first
        ' target, and are reused for every target.
        lObjSrcUser.SecurityRoles.FillCollection(True)
        For Each lObjEwidencja In lObjEwidencje
            For Each lObjOkres In lObjEwidencja.Okresy
                If lObjOkres.Rok = lRok Then
                    lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUser, lStrCurPwd, False)
                    If lObjRet.bResult Then
                        lObjSqlComm = ObjApp.Db.CreateCommand
                        lObjSqlComm.CommandText = "SELECT Id FROM tbUsers WHERE Nazwa = @Nazwa"
                        lObjSqlComm.Parameters.Add(New SqlParameter("@Nazwa", lObjSrcUser.Nazwa))
                        lDs = ObjApp.Db.GetDataTable(lObjSqlComm)
                        ' Only an absent name leads to an insert. One or more existing rows are
                        ' reported as an existing user, and nothing is written.
                        If lDs.Rows.Count = 0 Then
                            lObjNewUser = New CUser
                            ' A fresh CUser is filled field by field from the source; the source
                            ' object itself is never saved.
                            lObjNewUser.Haslo = lObjSrcUser.Haslo
                            lObjNewUser.Nazwa = lObjSrcUser.Nazwa
                            lObjNewUser.Nazwisko = lObjSrcUser.Nazwisko
                            lObjNewUser.Imie = lObjSrcUser.Imie
                            lObjNewUser.Opis = lObjSrcUser.Opis
                            lObjNewUser.Stanowisko = lObjSrcUser.Stanowisko
                            lObjNewUser.SmtpAuthentication = lObjSrcUser.SmtpAuthentication
                            lObjNewUser.SmtpAutoStopka = lObjSrcUser.SmtpAutoStopka
                            lObjNewUser.SmtpBCCEmail = lObjSrcUser.SmtpBCCEmail
                            lObjNewUser.SmtpHost = lObjSrcUser.SmtpHost
                            lObjNewUser.SmtpPassword = lObjSrcUser.SmtpPassword
                            lObjNewUser.SmtpPort = lObjSrcUser.SmtpPort
                            lObjNewUser.SmtpUserEmail = lObjSrcUser.SmtpUserEmail
                            lObjNewUser.SmtpUserName = lObjSrcUser.SmtpUserName

                            Dim lObjSrcSr As CUserSecurityRole
                            Dim lObjNewSr As CUserSecurityRole
                            For Each lObjSrcSr In lObjSrcUser.SecurityRoles
                                lObjNewSr = New CUserSecurityRole(lObjNewUser)
                                ' The role is looked up again by its RoleValue through
                                ' ObjApp.SecurityRoles instead of reusing the source's role
                                ' object. Only the Allow flags and AllUsers are copied from the
                                ' source.
                                lObjNewSr.SecurityRole = ObjApp.SecurityRoles.GetSecurityRole(lObjSrcSr.SecurityRole.RoleValue)
                                lObjNewSr.AllowAdd = lObjSrcSr.AllowAdd
                                lObjNewSr.AllowDelete = lObjSrcSr.AllowDelete
                                lObjNewSr.AllowUpdate = lObjSrcSr.AllowUpdate
                                lObjNewSr.AllowView = lObjSrcSr.AllowView
                                lObjNewSr.AllUsers = lObjSrcSr.AllUsers
                                lObjNewUser.SecurityRoles.Add(lObjNewSr)
                            Next

                            ' One Save call is made after all roles are attached. Unlike the text
                            ' and dictionary methods, no BeginTrans/CommitTrans surrounds it.
                            lObjRet = lObjNewUser.Save()
                            If lObjRet.bResult Then
                                GlobalCreateUser.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "OK. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica))
                            Else
                                GlobalCreateUser.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                            End If
                        Else
                            GlobalCreateUser.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Użytkownik istnieje: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                        ' Closed whatever the outcome for this target; the CRet of closing is kept
                        ' in lObjRet but not examined.
                        lObjRet = ObjApp.Db.ZamknijEwidencje()
                    Else
                        GlobalCreateUser.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                    End If
                End If
            Next
        Next

        '##### Record CurrentUser and CurrentEwidencja ###############################################
        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, lStrCurUser, lStrCurPwd, True)
        '##### Record CurrentUser and CurrentEwidencja ###############################################
    End Function
    ''' <summary>
    ''' Overwrites the descriptive and SMTP settings and the whole role set of an existing user,
    ''' found by Nazwa, in every given ewidencja for year lRok. Targets are opened on ObjApp.Db with
    ''' "admin" and the current user's password. The recorded ewidencja and okres are reopened with
    ''' True at the end. Nazwa and Haslo of the target user are not changed. An open failure gives
    ''' no InfoItems entry for that ewidencja.
    ''' </summary>
    Friend Function GlobalUpdateUser(lObjEwidencje As Collection, lRok As Int16, lObjSrcUser As CUser) As CRet
        GlobalUpdateUser = New CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lBytePwd() As Byte = New Byte() {}
        Dim lObjSqlComm As SqlCommand
        Dim lDs As DataTable
        Dim lObjUpdUser As CUser

        Dim lObjCurEwidencja As CEwidencja
        Dim lObjCurOkres As COkresEwidencji
        Dim lStrCurUser As String = ""
        Dim lStrCurPwd As String = ""

        '##### Record CurrentUser and CurrentEwidencja ###############################################
        lObjCurEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        lObjCurOkres = ObjApp.Ewidencja.AktOkres
        lStrCurUser = "admin"
        lStrCurPwd = ObjApp.CurrentUser.Haslo
        '##### Record CurrentUser and CurrentEwidencja ###############################################

        lBytePwd = lObjSimpleCr.EnCrypt(lObjSrcUser.Haslo)
        lObjSrcUser.SecurityRoles.FillCollection(True)
        For Each lObjEwidencja In lObjEwidencje
            For Each lObjOkres In lObjEwidencja.Okresy
                If lObjOkres.Rok = lRok Then
                    lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUser, lStrCurPwd, False)
                    If lObjRet.bResult Then
                        lObjSqlComm = ObjApp.Db.CreateCommand
                        lObjSqlComm.CommandText = "SELECT Id FROM tbUsers WHERE Nazwa = @Nazwa"
                        lObjSqlComm.Parameters.Add(New SqlParameter("@Nazwa", lObjSrcUser.Nazwa))
                        lDs = ObjApp.Db.GetDataTable(lObjSqlComm)
                        ' Only exactly one match is updated. Zero rows and duplicate names both
                        ' take the branch that reports the user as missing.
                        If lDs.Rows.Count = 1 Then
                            ' Loads the target row by its Id. The Id > 0 test guards against a
                            ' load that found nothing; in that case no entry is reported for this
                            ' ewidencja.
                            lObjUpdUser = New CUser(CInt(lDs.Rows(0)(0)))
                            If lObjUpdUser.Id > 0 Then
                                ' Two saves are made. This first one persists the emptied role
                                ' collection, removing the old roles. Only when it succeeds are
                                ' the fields copied and the source roles added for the second save
                                ' at the end of this block. If the first save fails, its CRet
                                ' drives the error message below.
                                lObjUpdUser.SecurityRoles.Clear()
                                lObjRet = lObjUpdUser.Save()
                                If lObjRet.bResult Then
                                    lObjUpdUser.Nazwisko = lObjSrcUser.Nazwisko
                                    lObjUpdUser.Imie = lObjSrcUser.Imie
                                    lObjUpdUser.Opis = lObjSrcUser.Opis
                                    lObjUpdUser.Stanowisko = lObjSrcUser.Stanowisko
                                    lObjUpdUser.SmtpAuthentication = lObjSrcUser.SmtpAuthentication
                                    lObjUpdUser.SmtpAutoStopka = lObjSrcUser.SmtpAutoStopka
                                    lObjUpdUser.SmtpBCCEmail = lObjSrcUser.SmtpBCCEmail
                                    lObjUpdUser.SmtpHost = lObjSrcUser.SmtpHost
                                    lObjUpdUser.SmtpPassword = lObjSrcUser.SmtpPassword
                                    lObjUpdUser.SmtpPort = lObjSrcUser.SmtpPort
                                    lObjUpdUser.SmtpUserEmail = lObjSrcUser.SmtpUserEmail
                                    lObjUpdUser.SmtpUserName = lObjSrcUser.SmtpUserName
                                    lObjUpdUser.SmtpStopka = lObjSrcUser.SmtpStopka

                                    Dim lObjSrcSr As CUserSecurityRole
                                    Dim lObjNewSr As CUserSecurityRole
                                    For Each lObjSrcSr In lObjSrcUser.SecurityRoles
                                        lObjNewSr = New CUserSecurityRole(lObjUpdUser)
                                        lObjNewSr.SecurityRole = ObjApp.SecurityRoles.GetSecurityRole(lObjSrcSr.SecurityRole.RoleValue)
                                        lObjNewSr.AllowAdd = lObjSrcSr.AllowAdd
                                        lObjNewSr.AllowDelete = lObjSrcSr.AllowDelete
                                        lObjNewSr.AllowUpdate = lObjSrcSr.AllowUpdate
                                        lObjNewSr.AllowView = lObjSrcSr.AllowView
                                        lObjNewSr.AllUsers = lObjSrcSr.AllUsers
                                        lObjUpdUser.SecurityRoles.Add(lObjNewSr)
                                    Next

                                    lObjRet = lObjUpdUser.Save()
                                End If
                                ' Reports whichever save ran last: the first one if it failed,
                                ' otherwise the second.
                                If lObjRet.bResult Then
                                    GlobalUpdateUser.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "OK. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica))
                                Else
                                    GlobalUpdateUser.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                                End If
                            End If
                        Else
                            GlobalUpdateUser.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Użytkownik nie istnieje: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                        lObjRet = ObjApp.Db.ZamknijEwidencje()
                    End If
                End If
            Next
        Next

        '##### Record CurrentUser and CurrentEwidencja ###############################################
        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, lStrCurUser, lStrCurPwd, True)
        '##### Record CurrentUser and CurrentEwidencja ###############################################
    End Function
#End Region

#Region "Tekst"
    ''' <summary>
    ''' Adds one text (CTekst) to every given ewidencja that has an okres for lRok, opening each
    ''' target on ObjApp.Db with the caller's user name and password. A target is skipped with a
    ''' warning when the year is missing, the open fails, the user lacks the Teksty add right there,
    ''' or a text of that name already exists. Afterwards the ewidencja and okres recorded before
    ''' the loop are reopened with the same credentials and True.
    ''' </summary>
    Friend Function GlobalTekstAdd(lObjEwidencje As Collection, lRok As Int16, lObjTekst As CTekst, lStrCurUserNazwa As String, lStrCurUserPwd As String) As CRet
        GlobalTekstAdd = New CRet
        Dim lObjRet As New CRet

        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjSqlComm As SqlCommand
        Dim lDs As DataTable

        ' Captured before any target is opened; the final OtworzEwidencje uses these values to
        ' return the user to where they were.
        Dim lObjCurEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        Dim lObjCurOkres As COkresEwidencji = ObjApp.Ewidencja.AktOkres

        Dim lObjNewTekst As CTekst

        For Each lObjEwidencja In lObjEwidencje
            lObjOkres = Nothing
            ' ItemByRok picks the okres for the year directly. Nothing means this ewidencja has no
            ' such year, which is reported as a warning rather than skipped silently.
            lObjOkres = lObjEwidencja.Okresy.ItemByRok(lRok)
            If Not IsNothing(lObjOkres) Then
                lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUserNazwa, lStrCurUserPwd, False)
                If lObjRet.bResult Then
                    ' The right is checked on ObjApp.CurrentUser only after OtworzEwidencje on
                    ' this target has succeeded.
                    If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Teksty, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                        lObjSqlComm = ObjApp.Db.CreateCommand
                        ' Nazwa <> '' stops an empty name from counting as a duplicate. With Nazwa
                        ' = '' the WHERE becomes Nazwa = '' AND Nazwa <> '', which matches no row,
                        ' so texts with an empty name are always added.
                        lObjSqlComm.CommandText = "SELECT Id FROM tbTeksty WHERE Nazwa = @Nazwa AND Nazwa <> ''"
                        lObjSqlComm.Parameters.Add(New SqlParameter("@Nazwa", lObjTekst.Nazwa))
                        lDs = ObjApp.Db.GetDataTable(lObjSqlComm)
                        If lDs.Rows.Count = 0 Then
                            lObjNewTekst = Nothing
                            lObjNewTekst = New CTekst
                            lObjNewTekst.Nazwa = lObjTekst.Nazwa
                            lObjNewTekst.Typ = lObjTekst.Typ
                            lObjNewTekst.Data = lObjTekst.Data
                            lObjNewTekst.Tresc = lObjTekst.Tresc
                            ' Each target's Save runs in its own transaction, committed on success
                            ' and rolled back on failure. The rollback path also records the save
                            ' message.
                            lObjNewTekst.BeginTrans()
                            lObjRet = lObjNewTekst.Save
                            If lObjRet.bResult Then
                                lObjNewTekst.CommitTrans()
                                GlobalTekstAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "OK. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica))
                            Else
                                lObjNewTekst.RollbackTrans()
                                GlobalTekstAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                            End If
                        Else
                            GlobalTekstAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Tekst już istnieje. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                    Else
                        GlobalTekstAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak uprawnień w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                    End If
                    lObjRet = ObjApp.Db.ZamknijEwidencje()
                Else
                    GlobalTekstAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                End If
            Else
                GlobalTekstAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak okresu (" & lRok & ") w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
            End If
        Next

        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, lStrCurUserNazwa, lStrCurUserPwd, True)
    End Function
#End Region

    'Wzorce dokumentów KSEF
    Public Shared Function GlobalWzorzecDokKsefAdd(lApp As CApp, lObjEwidencje As Collection, lRok As Int16, lSrcWzorzec As CWzorzecDokKsef) As CRet
        ' Copies a document template (CWzorzecDokKsef) with all its positions, entries and amounts
        ' into every given ewidencja that has an okres for lRok and no template of that Nazwa.
        ' Being Shared, it takes the application object as lApp. It uses one private CDb, opened
        ' and closed per target, so ObjApp.Db and the user's open ewidencja are not switched and
        ' nothing has to be restored. Targets need the DokumentyKsiegowe add right.
        GlobalWzorzecDokKsefAdd = New CRet
        Dim lObjRet As New CRet

        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjSqlComm As SqlCommand
        Dim lDs As DataTable

        Dim lObjNewWzorzec As CWzorzecDokKsef = Nothing

        Dim lObjNewWzorzecPozycja As CPozycjaWzorcaDokKsef
        Dim lObjNewWzorzecZapis As CZapisWzorcaDokKsef
        Dim lObjNewWzorzecZapisKwota As CKwotaZapisuWzorcaDokKsef
        Dim lObjDb As New CDb
        Dim lObjSrcWzorzecPozycja As CPozycjaWzorcaDokKsef
        Dim lObjSrcWzorzecZapis As CZapisWzorcaDokKsef
        Dim lObjSrcWzorzecZapisKwota As CKwotaZapisuWzorcaDokKsef

        For Each lObjEwidencja In lObjEwidencje
            lObjOkres = Nothing
            lObjOkres = lObjEwidencja.Okresy.ItemByRok(lRok)
            If Not IsNothing(lObjOkres) Then
                ' Opened with the name and password of lApp.CurrentUser. The right is then checked
                ' on lObjDb.CurrentUser, the user of this private connection.
                lObjRet = lObjDb.OtworzEwidencje(lObjEwidencja, lObjOkres, lApp.CurrentUser.Nazwa, lApp.CurrentUser.Haslo, False)
                If lObjRet.bResult Then
                    If lObjDb.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                        lObjSqlComm = lObjDb.CreateCommand
                        lObjSqlComm.CommandText = "SELECT Id FROM tbWzorceDokKsef WHERE Nazwa = @Nazwa AND Nazwa <> ''"
                        lObjSqlComm.Parameters.Add(New SqlParameter("@Nazwa", lSrcWzorzec.Nazwa))
                        lDs = lObjDb.GetDataTable(lObjSqlComm)
                        If lDs.Rows.Count = 0 Then
                            lObjNewWzorzec = Nothing
                            ' The copy is built top down. Each new child is constructed with its
                            ' new parent (template, position, entry) and added to that parent's
                            ' collection, so the whole tree hangs off lObjNewWzorzec before the
                            ' single Save below. Example: a source with 2 positions of 3 entries
                            ' each, every entry with 1 amount, yields 2 + 6 + 6 new child objects.
                            lObjNewWzorzec = New CWzorzecDokKsef(lObjDb)
                            lObjNewWzorzec.Nazwa = lSrcWzorzec.Nazwa
                            lObjNewWzorzec.Sort = lSrcWzorzec.Sort
                            lObjNewWzorzec.Nip = lSrcWzorzec.Nip
                            lObjNewWzorzec.NrKonta2XX = lSrcWzorzec.NrKonta2XX
                            lObjNewWzorzec.NrKonta4XX = lSrcWzorzec.NrKonta4XX
                            For Each lObjSrcWzorzecPozycja In lSrcWzorzec.Pozycje
                                lObjNewWzorzecPozycja = Nothing
                                lObjNewWzorzecPozycja = New CPozycjaWzorcaDokKsef(lObjNewWzorzec)
                                lObjNewWzorzecPozycja.Sort = lObjSrcWzorzecPozycja.Sort
                                lObjNewWzorzecPozycja.Nazwa = lObjSrcWzorzecPozycja.Nazwa
                                For Each lObjSrcWzorzecZapis In lObjSrcWzorzecPozycja.Zapisy
                                    lObjNewWzorzecZapis = Nothing
                                    lObjNewWzorzecZapis = New CZapisWzorcaDokKsef(lObjNewWzorzecPozycja)
                                    lObjNewWzorzecZapis.Sort = lObjSrcWzorzecZapis.Sort
                                    lObjNewWzorzecZapis.NrKonta = lObjSrcWzorzecZapis.NrKonta
                                    lObjNewWzorzecZapis.Filtr = lObjSrcWzorzecZapis.Filtr
                                    lObjNewWzorzecZapis.Strona = lObjSrcWzorzecZapis.Strona
                                    lObjNewWzorzecZapis.TypFiltra = lObjSrcWzorzecZapis.TypFiltra
                                    For Each lObjSrcWzorzecZapisKwota In lObjSrcWzorzecZapis.Kwoty
                                        lObjNewWzorzecZapisKwota = Nothing
                                        lObjNewWzorzecZapisKwota = New CKwotaZapisuWzorcaDokKsef(lObjNewWzorzecZapis)
                                        lObjNewWzorzecZapisKwota.TypKwoty = lObjSrcWzorzecZapisKwota.TypKwoty
                                        lObjNewWzorzecZapisKwota.Mnoznik1 = lObjSrcWzorzecZapisKwota.Mnoznik1
                                        lObjNewWzorzecZapisKwota.Mnoznik2 = lObjSrcWzorzecZapisKwota.Mnoznik2
                                        lObjNewWzorzecZapis.Kwoty.Add(lObjNewWzorzecZapisKwota)
                                    Next
                                    lObjNewWzorzecPozycja.Zapisy.Add(lObjNewWzorzecZapis)
                                Next
                                lObjNewWzorzec.Pozycje.Add(lObjNewWzorzecPozycja)
                            Next
                            ' A single Save call covers the whole tree. No BeginTrans/CommitTrans
                            ' is used here, unlike in GlobalTekstAdd.
                            lObjRet = lObjNewWzorzec.Save
                            If lObjRet.bResult Then
                                GlobalWzorzecDokKsefAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "OK. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica))
                            Else
                                GlobalWzorzecDokKsefAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                            End If
                        Else
                            GlobalWzorzecDokKsefAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wzorzec już istnieje. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                    Else
                        GlobalWzorzecDokKsefAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak uprawnień do dokumentów księgowych w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                    End If
                    ' Closes the private connection so the same CDb can be opened on the next
                    ' ewidencja.
                    lObjRet = lObjDb.ZamknijEwidencje()
                Else
                    GlobalWzorzecDokKsefAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                End If
            Else
                GlobalWzorzecDokKsefAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak okresu (" & lRok & ") w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
            End If
        Next
    End Function

    ''' <summary>
    ''' Replaces the list of interest rates (StopyOdsetek) of an interest kind, matched by Nazwa, in
    ''' every given ewidencja that has an okres for lRok. Targets are opened on ObjApp.Db with the
    ''' caller's credentials and need the RodzajeOdsetek update right. Only the rate list is
    ''' replaced; other fields of the target kind stay as they are. The recorded ewidencja and okres
    ''' are reopened at the end.
    ''' </summary>
    Friend Function GlobalRodzajeOdsetekUpdate(lObjEwidencje As Collection, lRok As Int16, lObjRodzajOdsetek As CRodzajOdsetek, lStrCurUserNazwa As String, lStrCurUserPwd As String) As CRet
        GlobalRodzajeOdsetekUpdate = New CRet
        Dim lObjRet As New CRet

        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjSqlComm As SqlCommand
        Dim lDs As DataTable

        Dim lObjCurEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        Dim lObjCurOkres As COkresEwidencji = ObjApp.Ewidencja.AktOkres

        Dim lObjRodz As CRodzajOdsetek

        For Each lObjEwidencja In lObjEwidencje
            lObjOkres = Nothing
            lObjOkres = lObjEwidencja.Okresy.ItemByRok(lRok)
            If Not IsNothing(lObjOkres) Then
                lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUserNazwa, lStrCurUserPwd, False)
                If lObjRet.bResult Then
                    If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RodzajeOdsetek, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any) Then
                        lObjSqlComm = ObjApp.Db.CreateCommand
                        lObjSqlComm.CommandText = "SELECT Id FROM tbRodzajeOdsetek WHERE Nazwa = @Nazwa AND Nazwa <> ''"
                        lObjSqlComm.Parameters.Add(New SqlParameter("@Nazwa", lObjRodzajOdsetek.Nazwa))
                        lDs = ObjApp.Db.GetDataTable(lObjSqlComm)
                        ' Exactly one match is required. Zero matches and several matches get
                        ' separate warnings further down, and nothing is changed in either case.
                        If lDs.Rows.Count = 1 Then
                            lObjRodz = Nothing
                            lObjRodz = New CRodzajOdsetek
                            ' The SELECT only counted matches; FillByField then loads the full
                            ' object by the same Nazwa.
                            lObjRet = lObjRodz.FillByField("Nazwa", lObjRodzajOdsetek.Nazwa)
                            If lObjRet.bResult Then
                                ' Two transactions are used. The emptied rate list is saved and
                                ' committed first; then the source rates are added to the same
                                ' object and saved in a second transaction. If that second save
                                ' fails, only the second transaction is rolled back, because the
                                ' first has already been committed.
                                lObjRodz.StopyOdsetek.Clear()
                                lObjRodz.BeginTrans()
                                lObjRet = lObjRodz.Save
                                If lObjRet.bResult Then
                                    lObjRodz.CommitTrans()
                                    Dim lObjStopaOdsetekSrc As CStopaOdsetek
                                    Dim lObjStopaOdsetekNew As CStopaOdsetek
                                    For Each lObjStopaOdsetekSrc In lObjRodzajOdsetek.StopyOdsetek
                                        lObjStopaOdsetekNew = Nothing
                                        ' Each rate is a new CStopaOdsetek owned by lObjRodz,
                                        ' copying DataOd, DataDo and Stopa; the source rate
                                        ' objects themselves are not attached.
                                        lObjStopaOdsetekNew = New CStopaOdsetek(lObjRodz)
                                        lObjStopaOdsetekNew.DataOd = lObjStopaOdsetekSrc.DataOd
                                        lObjStopaOdsetekNew.DataDo = lObjStopaOdsetekSrc.DataDo
                                        lObjStopaOdsetekNew.Stopa = lObjStopaOdsetekSrc.Stopa
                                        lObjRodz.StopyOdsetek.Add(lObjStopaOdsetekNew)
                                    Next
                                    lObjRodz.BeginTrans()
                                    lObjRet = lObjRodz.Save
                                    If lObjRet.bResult Then
                                        lObjRodz.CommitTrans()
                                        GlobalRodzajeOdsetekUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "OK. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica))
                                    Else
                                        lObjRodz.RollbackTrans()
                                        GlobalRodzajeOdsetekUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                                    End If
                                Else
                                    lObjRodz.RollbackTrans()
                                    ' The bracketed tags in this message and the next one
                                    ' distinguish a failed first save from a failed FillByField.
                                    GlobalRodzajeOdsetekUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd (UIS): " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                                End If
                            Else
                                GlobalRodzajeOdsetekUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd (FBF): " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                            End If
                        Else
                            If lDs.Rows.Count = 0 Then
                                GlobalRodzajeOdsetekUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak rodzaju odsetek. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                            ElseIf lDs.Rows.Count > 1 Then
                                GlobalRodzajeOdsetekUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Występuje wiele rodzajów odsetek o tej samej nazwie. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                            End If
                        End If
                    Else
                        GlobalRodzajeOdsetekUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak uprawnień w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                    End If
                    lObjRet = ObjApp.Db.ZamknijEwidencje()
                Else
                    GlobalRodzajeOdsetekUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                End If
            Else
                GlobalRodzajeOdsetekUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak okresu (" & lRok & ") w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
            End If
        Next

        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, lStrCurUserNazwa, lStrCurUserPwd, True)
    End Function

#Region "CRUD CPozycjaSlownika"
    ''' <summary>
    ''' Updates the contact, VAT, bank and notification fields of dictionary entries named like
    ''' lObjPozycjaSlownika. It covers every ewidencja of the license owner that has an okres for
    ''' lRok, not just a chosen list. Targets are opened on ObjApp.Db with the caller's credentials
    ''' and need the Slowniki update right. Nazwa, Slownik and Kraj of the targets are left as they
    ''' are. The recorded ewidencja and okres are reopened at the end.
    ''' </summary>
    Friend Function GlobalPozycjaSlownikaUpdate(lObjPozycjaSlownika As CPozycjaSlownika, lRok As Int16, lStrCurUserNazwa As String, lStrCurUserPwd As String) As CRet
        GlobalPozycjaSlownikaUpdate = New CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencje As Collection
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjSqlComm As SqlCommand
        Dim lDs As DataTable
        Dim lDr As DataRow

        Dim lObjCurEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        Dim lObjCurOkres As COkresEwidencji = ObjApp.Ewidencja.AktOkres

        ' Iterates a copy of LicenseOwner.Ewidencje held in a plain Collection rather than the
        ' live collection.
        lObjEwidencje = New Collection
        For Each lObjEwidencja In ObjApp.LicenseOwner.Ewidencje
            lObjEwidencje.Add(lObjEwidencja)
        Next

        Dim lObjPoz As CPozycjaSlownika
        For Each lObjEwidencja In lObjEwidencje
            For Each lObjOkres In lObjEwidencja.Okresy
                If lObjOkres.Rok = lRok Then
                    lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUserNazwa, lStrCurUserPwd, False)
                    If lObjRet.bResult Then
                        If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any) Then
                            lObjSqlComm = ObjApp.Db.CreateCommand
                            lObjSqlComm.CommandText = "SELECT Id FROM tbPozycjeSlownikow WHERE Nazwa = @Nazwa AND Nazwa <> ''"
                            lObjSqlComm.Parameters.Add(New SqlParameter("@Nazwa", lObjPozycjaSlownika.Nazwa))
                            lDs = ObjApp.Db.GetDataTable(lObjSqlComm)
                            If lDs.Rows.Count > 0 Then
                                ' Every row with that name is updated, whichever dictionary it
                                ' belongs to, and each row gets its own OK or error entry. For
                                ' example, two matching rows in one ewidencja add two entries for
                                ' it.
                                For Each lDr In lDs.Rows
                                    lObjPoz = Nothing
                                    lObjPoz = New CPozycjaSlownika(CInt(lDr("Id")))
                                    ' A row that cannot be loaded (Id not above 0) is skipped
                                    ' without an entry.
                                    If lObjPoz.Id > 0 Then
                                        lObjPoz.Miejscowosc = lObjPozycjaSlownika.Miejscowosc
                                        lObjPoz.Ulica = lObjPozycjaSlownika.Ulica
                                        lObjPoz.Poczta = lObjPozycjaSlownika.Poczta
                                        lObjPoz.Vat = lObjPozycjaSlownika.Vat
                                        lObjPoz.Nip = lObjPozycjaSlownika.Nip
                                        lObjPoz.Telefon = lObjPozycjaSlownika.Telefon
                                        lObjPoz.Fax = lObjPozycjaSlownika.Fax
                                        lObjPoz.Email = lObjPozycjaSlownika.Email
                                        lObjPoz.NrKontaBankowego = lObjPozycjaSlownika.NrKontaBankowego
                                        lObjPoz.Akt = lObjPozycjaSlownika.Akt
                                        lObjPoz.BankNazwa = lObjPozycjaSlownika.BankNazwa
                                        lObjPoz.BankUlica = lObjPozycjaSlownika.BankUlica
                                        lObjPoz.BankPoczta = lObjPozycjaSlownika.BankPoczta
                                        lObjPoz.BankSendInfo = lObjPozycjaSlownika.BankSendInfo
                                        lObjPoz.EmailSendOplaty = lObjPozycjaSlownika.EmailSendOplaty
                                        lObjPoz.TelefonKomorkowySms = lObjPozycjaSlownika.TelefonKomorkowySms
                                        ' Each entry is saved in its own transaction, so a failed
                                        ' row does not undo rows already committed in the same
                                        ' ewidencja.
                                        lObjPoz.BeginTrans()
                                        lObjRet = lObjPoz.Save
                                        If lObjRet.bResult Then
                                            lObjPoz.CommitTrans()
                                            GlobalPozycjaSlownikaUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "OK. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica))
                                        Else
                                            lObjPoz.RollbackTrans()
                                            GlobalPozycjaSlownikaUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                                        End If
                                    End If
                                Next
                            Else
                                GlobalPozycjaSlownikaUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak kontrahenta w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                            End If
                        Else
                            GlobalPozycjaSlownikaUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak uprawnień w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                        lObjRet = ObjApp.Db.ZamknijEwidencje()
                    Else
                        GlobalPozycjaSlownikaUpdate.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                    End If
                End If
            Next
        Next
        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, lStrCurUserNazwa, lStrCurUserPwd, True)
    End Function

    ''' <summary>
    ''' Adds a dictionary entry to every ewidencja of the license owner that has an okres for lRok,
    ''' opening each on ObjApp.Db with the caller's credentials. Before the name check, the target
    ''' must contain three things: the dictionary named like the source's Slownik, a bank account
    ''' with a non-empty name, and the country named like the source's Kraj. Each missing piece
    ''' stops that target with its own warning. The new entry is linked to these target objects, not
    ''' to the source's. The recorded ewidencja and okres are reopened at the end.
    ''' </summary>
    Friend Function GlobalPozycjaSlownikaAdd(lObjPozycjaSlownika As CPozycjaSlownika, lRok As Int16, lStrCurUserNazwa As String, lStrCurUserPwd As String) As CRet
        GlobalPozycjaSlownikaAdd = New CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencje As Collection
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjSqlComm As SqlCommand
        Dim lDs As DataTable

        Dim lObjCurEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        Dim lObjCurOkres As COkresEwidencji = ObjApp.Ewidencja.AktOkres

        lObjEwidencje = New Collection
        For Each lObjEwidencja In ObjApp.LicenseOwner.Ewidencje
            lObjEwidencje.Add(lObjEwidencja)
        Next

        Dim lObjPoz As CPozycjaSlownika
        Dim lObjNewSlownik As CSlownik
        Dim lObjRachunekBankowy As CRachunekBankowy
        Dim lObjKraj As CKraj
        For Each lObjEwidencja In lObjEwidencje
            For Each lObjOkres In lObjEwidencja.Okresy
                If lObjOkres.Rok = lRok Then
                    lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUserNazwa, lStrCurUserPwd, False)
                    If lObjRet.bResult Then
                        If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                            lObjNewSlownik = Nothing
                            lObjNewSlownik = New CSlownik
                            ' FillByField's CRet is ignored; whether the dictionary exists is
                            ' judged from Id > 0 alone. The same holds for the bank account and
                            ' country lookups below.
                            lObjNewSlownik.FillByField("Nazwa", lObjPozycjaSlownika.Slownik.Nazwa)
                            If lObjNewSlownik.Id > 0 Then

                                lObjRachunekBankowy = Nothing
                                lObjRachunekBankowy = New CRachunekBankowy
                                ' Any bank account whose Nazwa is not empty is accepted, and it
                                ' becomes the new entry's RachunekBankowyZ.
                                lObjRachunekBankowy.FillByAny("Nazwa <> ''")
                                If lObjRachunekBankowy.Id > 0 Then

                                    lObjKraj = Nothing
                                    lObjKraj = New CKraj
                                    lObjKraj.FillByField("Nazwa", lObjPozycjaSlownika.Kraj.Nazwa)
                                    If lObjKraj.Id > 0 Then
                                        lObjSqlComm = ObjApp.Db.CreateCommand
                                        ' The duplicate check spans all of tbPozycjeSlownikow, not
                                        ' just the target dictionary, so a name already used in
                                        ' another dictionary also blocks the add.
                                        lObjSqlComm.CommandText = "SELECT Id FROM tbPozycjeSlownikow WHERE Nazwa = @Nazwa AND Nazwa <> ''"
                                        lObjSqlComm.Parameters.Add(New SqlParameter("@Nazwa", lObjPozycjaSlownika.Nazwa))
                                        lDs = ObjApp.Db.GetDataTable(lObjSqlComm)
                                        If lDs.Rows.Count = 0 Then
                                            lObjPoz = Nothing
                                            ' Constructed against ObjApp.Db, which at this point
                                            ' is the target ewidencja, and against the target's
                                            ' own dictionary.
                                            lObjPoz = New CPozycjaSlownika(ObjApp.Db, lObjNewSlownik)
                                            lObjPoz.Kraj = lObjKraj
                                            lObjPoz.RachunekBankowyZ = lObjRachunekBankowy
                                            lObjPoz.Nazwa = lObjPozycjaSlownika.Nazwa
                                            lObjPoz.Miejscowosc = lObjPozycjaSlownika.Miejscowosc
                                            lObjPoz.Ulica = lObjPozycjaSlownika.Ulica
                                            lObjPoz.Poczta = lObjPozycjaSlownika.Poczta
                                            lObjPoz.Vat = lObjPozycjaSlownika.Vat
                                            lObjPoz.Nip = lObjPozycjaSlownika.Nip
                                            lObjPoz.Akt = lObjPozycjaSlownika.Akt
                                            lObjPoz.Telefon = lObjPozycjaSlownika.Telefon
                                            lObjPoz.Fax = lObjPozycjaSlownika.Fax
                                            lObjPoz.Email = lObjPozycjaSlownika.Email
                                            lObjPoz.NrKontaBankowego = lObjPozycjaSlownika.NrKontaBankowego
                                            lObjPoz.NazwaBanku = lObjPozycjaSlownika.NazwaBanku
                                            lObjPoz.BankNazwa = lObjPozycjaSlownika.BankNazwa
                                            lObjPoz.BankUlica = lObjPozycjaSlownika.BankUlica
                                            lObjPoz.BankPoczta = lObjPozycjaSlownika.BankPoczta
                                            lObjPoz.BankSendInfo = lObjPozycjaSlownika.BankSendInfo
                                            lObjPoz.EmailSendOplaty = lObjPozycjaSlownika.EmailSendOplaty
                                            lObjPoz.TelefonKomorkowySms = lObjPozycjaSlownika.TelefonKomorkowySms
                                            lObjPoz.BeginTrans()
                                            lObjRet = lObjPoz.Save
                                            If lObjRet.bResult Then
                                                lObjPoz.CommitTrans()
                                                GlobalPozycjaSlownikaAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "OK. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica))
                                            Else
                                                lObjPoz.RollbackTrans()
                                                GlobalPozycjaSlownikaAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                                            End If
                                        Else
                                            GlobalPozycjaSlownikaAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Kontrahent już istnieje. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                                        End If
                                    Else
                                        GlobalPozycjaSlownikaAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak definicji kraju. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                                    End If
                                Else
                                    GlobalPozycjaSlownikaAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak rachunku bankowego. " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                                End If
                            Else
                                GlobalPozycjaSlownikaAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak słownika " & lObjPozycjaSlownika.Slownik.Nazwa & " w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                            End If
                        Else
                            GlobalPozycjaSlownikaAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak uprawnień w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                        lObjRet = ObjApp.Db.ZamknijEwidencje()
                    Else
                        GlobalPozycjaSlownikaAdd.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))

                    End If
                End If
            Next
        Next
        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, lStrCurUserNazwa, lStrCurUserPwd, True)
    End Function
#End Region

#Region "Semi Auto Wyciągi Bankowe"
    ''' <summary>
    ''' Turns one semi-automatic bank statement line into an unsaved accounting document. Dates,
    ''' number and text come from the line; the okres is found by RokMiesiac and the register by the
    ''' line's Rejestr.Id. One position holds two entries for the same amount, debit on KontoWn and
    ''' credit on KontoMa. Each lookup that finds nothing throws, and the Catch turns the first such
    ''' exception into CRet(False, message), so the document may be partly filled when bResult is
    ''' False. GlobalWbAutoKsiegujDokument calls it only after opening the target.
    ''' </summary>
    Private Function GlobalWbAutoCreateDokumentKsiegowy(ByRef lObjDokumentKsiegowy As CDokumentKsiegowy, lObjWbAutoPozycjaWyciagu As CWbAutoPozycjaWyciagu) As CRet
        GlobalWbAutoCreateDokumentKsiegowy = New CRet
        Try
            lObjDokumentKsiegowy.DataDokumentu = lObjWbAutoPozycjaWyciagu.DataDokumentu
            ' DataWprowadzenia repeats DataDokumentu, and DataZdarzenia repeats TerminPlatnosci.
            lObjDokumentKsiegowy.DataWprowadzenia = lObjWbAutoPozycjaWyciagu.DataDokumentu
            lObjDokumentKsiegowy.DataZdarzenia = lObjWbAutoPozycjaWyciagu.TerminPlatnosci
            lObjDokumentKsiegowy.TerminPlatnosci = lObjWbAutoPozycjaWyciagu.TerminPlatnosci

            lObjDokumentKsiegowy.NrDokumentu = lObjWbAutoPozycjaWyciagu.NrDokumentu

            Dim lObjOkres As New COkres
            lObjOkres.FillByField("RokMiesiac", lObjWbAutoPozycjaWyciagu.RokMiesiac)
            If lObjOkres.Id > 0 Then
                lObjDokumentKsiegowy.Okres = lObjOkres
            Else
                Throw New Exception("Nie można ustalić okresu księgowego: " & lObjWbAutoPozycjaWyciagu.RokMiesiac)
            End If

            ' The register is looked up by Id. An Id of 0 or below after loading means it was not
            ' found.
            lObjDokumentKsiegowy.RejestrDokumentow = New CRejestrDokumentow(lObjWbAutoPozycjaWyciagu.Rejestr.Id)
            If lObjDokumentKsiegowy.RejestrDokumentow.Id <= 0 Then
                Throw New Exception("Nie można ustalić rejestru dokumentów: " & lObjWbAutoPozycjaWyciagu.Rejestr.Nazwa)
            End If

            lObjDokumentKsiegowy.Tresc = lObjWbAutoPozycjaWyciagu.Tresc
            Dim lObjPozycja As New CPozycjaDokumentu(lObjDokumentKsiegowy)
            lObjPozycja.Opis = lObjWbAutoPozycjaWyciagu.Opis
            Dim lObjZapis As CZapisKsiegowy = Nothing

            lObjZapis = New CZapisKsiegowy(lObjPozycja)
            lObjZapis.Konto = New CKonto(lObjWbAutoPozycjaWyciagu.KontoWn.NrKonta, "")
            If IsNothing(lObjZapis.Konto) OrElse lObjZapis.Konto.Id = 0 Then
                Throw New Exception("Nie można ustalić konta WN: " & lObjWbAutoPozycjaWyciagu.Ewidencja.Nazwa & ", " & lObjWbAutoPozycjaWyciagu.NrDokumentu & " " & lObjWbAutoPozycjaWyciagu.Tresc)
            End If
            ' Both entries carry the same Kwota, so the document balances. A line of 150.00 gives
            ' Wn 150.00 on KontoWn and Ma 150.00 on KontoMa within one position.
            lObjZapis.KwotaWn = lObjWbAutoPozycjaWyciagu.Kwota
            lObjPozycja.Zapisy.Add(lObjZapis)
            lObjZapis = Nothing

            lObjZapis = New CZapisKsiegowy(lObjPozycja)
            lObjZapis.Konto = New CKonto(lObjWbAutoPozycjaWyciagu.KontoMa.NrKonta, "")
            If IsNothing(lObjZapis.Konto) OrElse lObjZapis.Konto.Id = 0 Then
                Throw New Exception("Nie można ustalić konta MA: " & lObjWbAutoPozycjaWyciagu.Ewidencja.Nazwa & ", " & lObjWbAutoPozycjaWyciagu.NrDokumentu & " " & lObjWbAutoPozycjaWyciagu.Tresc)
            End If
            lObjZapis.KwotaMa = lObjWbAutoPozycjaWyciagu.Kwota
            lObjPozycja.Zapisy.Add(lObjZapis)

            lObjDokumentKsiegowy.Pozycje.Add(lObjPozycja)
        Catch ex As Exception
            GlobalWbAutoCreateDokumentKsiegowy = New CRet(False, ex.Message)
        End Try
    End Function

    'Wszystko pozostaje tak jak było z GlobalImpExp
    'Dokumenty nie są w kolekcji, ale każdy wyciąg tworzy dokument.
    Friend Function GlobalWbAutoKsiegujDokument(lObjWbAutoPozycjaWyciagu As CWbAutoPozycjaWyciagu, lRok As Int16, lStrCurUserNazwa As String, lStrCurUserPwd As String) As CRet
        ' Books one bank statement line into the ewidencja named by its SymbolEwidencji for year
        ' lRok, opening it on ObjApp.Db with the caller's credentials. Every failure path sets
        ' bResult to False and adds a Blad entry with the statement file row number
        ' (FileRow.NrWiersza). The recorded ewidencja and okres are reopened at the end whatever
        ' happened, including when the target could not be found.
        GlobalWbAutoKsiegujDokument = New CRet
        Dim lObjRet As New CRet
        Dim lObjCurrentEwidencja As CEwidencja
        Dim lObjCurrentOkres As COkresEwidencji

        lObjCurrentEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        lObjCurrentOkres = ObjApp.Ewidencja.AktOkres

        ' Uses the default indexer of LicenseOwner.Ewidencje by symbol; Nothing means there is no
        ' ewidencja with that symbol.
        Dim lObjEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje(lObjWbAutoPozycjaWyciagu.Ewidencja.SymbolEwidencji)
        If Not IsNothing(lObjEwidencja) Then
            Dim lObjOkres As COkresEwidencji = lObjEwidencja.Okresy.ItemByRok(lRok)
            If Not IsNothing(lObjOkres) Then
                lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUserNazwa, lStrCurUserPwd, False)
                If lObjRet.bResult Then
                    Dim lObjDokumentKsiegowy As CDokumentKsiegowy = Nothing
                    lObjDokumentKsiegowy = New CDokumentKsiegowy
                    lObjRet = GlobalWbAutoCreateDokumentKsiegowy(lObjDokumentKsiegowy, lObjWbAutoPozycjaWyciagu)
                    If lObjRet.bResult Then
                        ' The save runs in its own transaction, which is rolled back when Save
                        ' fails.
                        lObjDokumentKsiegowy.BeginTrans()
                        lObjRet = lObjDokumentKsiegowy.Save
                        If lObjRet.bResult Then
                            lObjDokumentKsiegowy.CommitTrans()
                        Else
                            lObjDokumentKsiegowy.RollbackTrans()
                            GlobalWbAutoKsiegujDokument.bResult = False
                            GlobalWbAutoKsiegujDokument.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Księgowanie: Nie można zapisać dokumentu księgowego " & lObjWbAutoPozycjaWyciagu.Ewidencja.SymbolEwidencji & "! Wiersz: " & lObjWbAutoPozycjaWyciagu.FileRow.NrWiersza & vbNewLine & lObjRet(0)))
                        End If
                    Else
                        GlobalWbAutoKsiegujDokument.bResult = False
                        ' Only on a build failure is the build message also copied into the first
                        ' message of the returned CRet, so a caller can show it without walking
                        ' InfoItems.
                        CType(GlobalWbAutoKsiegujDokument, CRet)(0) = lObjRet(0)
                        GlobalWbAutoKsiegujDokument.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Księgowanie: Nie można utworzyć dokumentu księgowego " & lObjWbAutoPozycjaWyciagu.Ewidencja.SymbolEwidencji & "! Wiersz: " & lObjWbAutoPozycjaWyciagu.FileRow.NrWiersza & vbNewLine & lObjRet(0)))
                    End If
                    lObjRet = ObjApp.Db.ZamknijEwidencje
                Else
                    GlobalWbAutoKsiegujDokument.bResult = False
                    GlobalWbAutoKsiegujDokument.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Księgowanie: Nie można otworzyć ewidencji " & lObjWbAutoPozycjaWyciagu.Ewidencja.SymbolEwidencji & "! Wiersz: " & lObjWbAutoPozycjaWyciagu.FileRow.NrWiersza & vbNewLine & lObjRet(0)))
                End If
            Else
                GlobalWbAutoKsiegujDokument.bResult = False
                GlobalWbAutoKsiegujDokument.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Księgowanie: W ewidencji " & lObjWbAutoPozycjaWyciagu.Ewidencja.SymbolEwidencji & " nie ma roku księgowego: " & lRok & "! Wiersz: " & lObjWbAutoPozycjaWyciagu.FileRow.NrWiersza))
            End If
        Else
            GlobalWbAutoKsiegujDokument.bResult = False
            GlobalWbAutoKsiegujDokument.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Księgowanie: Nie można ustalić ewidencji! Wiersz: " & lObjWbAutoPozycjaWyciagu.FileRow.NrWiersza))
        End If

        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurrentEwidencja, lObjCurrentOkres, lStrCurUserNazwa, lStrCurUserPwd, True)
    End Function

    ''' <summary>
    ''' Completes each CWbAutoRachunekBankowy in the collection from tbRachunkiBankowe, matching on
    ''' its main account number (NrRachunkuGl). It searches every ewidencja of the license owner
    ''' that has an okres for lRok and in which the user has any ImportWyciagowBankowych right. A
    ''' match stamps the item with that ewidencja's symbol, name and street and fills its name,
    ''' account number, exchange file format, ledger accounts, virtual flag and register. Items
    ''' matching nowhere are left untouched. The recorded ewidencja and okres are reopened at the
    ''' end.
    ''' </summary>
    Friend Function GlobalWbAutoFillRachunkiBankoweAndChkOkres(lCollWbAutoRachunkiBankowe As CWbAutoRachunkiBankowe, lRok As Int16, lStrCurUserNazwa As String, lStrCurUserPwd As String) As CRet
        GlobalWbAutoFillRachunkiBankoweAndChkOkres = New CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencje As Collection
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjSqlComm As SqlCommand
        Dim lDs As DataTable
        Dim lDr As DataRow

        Dim lObjCurEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        Dim lObjCurOkres As COkresEwidencji = ObjApp.Ewidencja.AktOkres

        lObjEwidencje = New Collection
        For Each lObjEwidencja In ObjApp.LicenseOwner.Ewidencje
            lObjEwidencje.Add(lObjEwidencja)
        Next

        Dim lObjWyciXml As CWbAutoRachunekBankowy
        Dim lObjRejestr As CWbAutoRejestrDokumentow
        Dim lObjRejestrDokumentow As CRejestrDokumentow
        Dim lObjConto As CKonto

        For Each lObjEwidencja In lObjEwidencje
            For Each lObjOkres In lObjEwidencja.Okresy
                If lObjOkres.Rok = lRok Then
                    lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUserNazwa, lStrCurUserPwd, False)
                    If lObjRet.bResult Then
                        If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.ImportWyciagowBankowych, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then

                            For Each lObjWyciXml In lCollWbAutoRachunkiBankowe

                                lObjSqlComm = ObjApp.Db.CreateCommand
                                lObjSqlComm.CommandText = "SELECT * FROM tbRachunkiBankowe WHERE NrRachunkuGl = @NrRachunkuGl"
                                lObjSqlComm.Parameters.Add(New SqlParameter("@NrRachunkuGl", lObjWyciXml.NrRachunkuGlownego))
                                lDs = ObjApp.Db.GetDataTable(lObjSqlComm)

                                Try
                                    ' Only the first matching row is used. Because every ewidencja
                                    ' is visited, an account number present in two ewidencje ends
                                    ' up stamped and filled from the one visited last.
                                    If lDs.Rows.Count > 0 Then
                                        lDr = lDs.Rows(0)
                                        lObjWyciXml.Ewidencja = New CWbAutoEwidencja
                                        lObjWyciXml.Ewidencja.SymbolEwidencji = lObjEwidencja.Symbol
                                        lObjWyciXml.Ewidencja.Nazwa = lObjEwidencja.Nazwa
                                        lObjWyciXml.Ewidencja.Ulica = lObjEwidencja.Ulica

                                        lObjWyciXml.Nazwa = lDr("Nazwa")
                                        lObjWyciXml.NrRachunku = lDr("NrRachunku")
                                        lObjWyciXml.FormatPlikuWymiany = lDr("FormatPlikuWb")

                                        ' Each optional ledger account is copied only when its
                                        ' number is not empty and a CKonto with that number exists
                                        ' in this ewidencja. Otherwise the item keeps its previous
                                        ' KontoBank, KontoNieIdent, KontoKoszty or KontoPrzychody
                                        ' values.
                                        If lDr("NrKontaBank") <> "" Then
                                            lObjConto = Nothing
                                            lObjConto = New CKonto(lDr("NrKontaBank"), "")
                                            If lObjConto.Id > 0 Then
                                                lObjWyciXml.KontoBank.NrKonta = lObjConto.NrKonta
                                                lObjWyciXml.KontoBank.Nazwa = lObjConto.Nazwa
                                            End If
                                        End If

                                        If lDr("NrKontaNieIdent") <> "" Then
                                            lObjConto = Nothing
                                            lObjConto = New CKonto(lDr("NrKontaNieIdent"), "")
                                            If lObjConto.Id > 0 Then
                                                lObjWyciXml.KontoNieIdent.NrKonta = lObjConto.NrKonta
                                                lObjWyciXml.KontoNieIdent.Nazwa = lObjConto.Nazwa
                                            End If
                                        End If

                                        If lDr("NrKontaKoszty") <> "" Then
                                            lObjConto = Nothing
                                            lObjConto = New CKonto(lDr("NrKontaKoszty"), "")
                                            If lObjConto.Id > 0 Then
                                                lObjWyciXml.KontoKoszty.NrKonta = lObjConto.NrKonta
                                                lObjWyciXml.KontoKoszty.Nazwa = lObjConto.Nazwa
                                            End If
                                        End If

                                        If lDr("NrKontaPrzychody") <> "" Then
                                            lObjConto = Nothing
                                            lObjConto = New CKonto(lDr("NrKontaPrzychody"), "")
                                            If lObjConto.Id > 0 Then
                                                lObjWyciXml.KontoPrzychody.NrKonta = lObjConto.NrKonta
                                                lObjWyciXml.KontoPrzychody.Nazwa = lObjConto.Nazwa
                                            End If
                                        End If

                                        ' The settlement account number is taken from the row as
                                        ' is, without the existence lookup used for the four
                                        ' accounts above.
                                        lObjWyciXml.KontoRozrach.NrKonta = lDr("NrKontaRozr")
                                        lObjWyciXml.NrRachunkuGlownego = lDr("NrRachunkuGl")

                                        lObjWyciXml.RachVirt = lDr("RachunkiWirt")

                                        lObjRejestr = Nothing
                                        lObjRejestr = New CWbAutoRejestrDokumentow
                                        lObjRejestr.Ewidencja = lObjWyciXml.Ewidencja
                                        ' A null register id only adds a warning. The item still
                                        ' receives a CWbAutoRejestrDokumentow carrying just the
                                        ' ewidencja, with no Id or Nazwa assigned.
                                        If Not IsDBNull(lDr("IdRejestruDokumentow")) Then

                                            lObjRejestrDokumentow = New CRejestrDokumentow(CInt(lDr("IdRejestruDokumentow")))
                                            lObjRejestr.Id = lObjRejestrDokumentow.Id
                                            lObjRejestr.Nazwa = lObjRejestrDokumentow.Nazwa
                                        Else
                                            GlobalWbAutoFillRachunkiBankoweAndChkOkres.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Nie można ustalić rejestru dokumentów księgowych dla rachunku <" & lObjWyciXml.Nazwa & "> w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                                        End If
                                        lObjWyciXml.RejestrDokumentow = lObjRejestr
                                    End If
                                Catch ex As Exception
                                    ' Any exception while reading this row is reported as an
                                    ' outdated database format for the ewidencja, and the loop
                                    ' continues with the next account.
                                    GlobalWbAutoFillRachunkiBankoweAndChkOkres.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Nieaktualny format bazy danych w ewidencji: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". Aby zaktualizować bazę danych wystarczy otworzyć ewidencję."))
                                End Try
                            Next
                        Else
                            GlobalWbAutoFillRachunkiBankoweAndChkOkres.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak uprawnień w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                        lObjRet = ObjApp.Db.ZamknijEwidencje()
                    Else
                        GlobalWbAutoFillRachunkiBankoweAndChkOkres.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                    End If
                End If
            Next
        Next
        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, lStrCurUserNazwa, lStrCurUserPwd, True)
    End Function

    ''' <summary>
    ''' Appends every virtual account in tbRachunkiBankowe to the collection, copying only
    ''' NrRachunku and NrRachunkuGl. It covers each ewidencja of the license owner that has an okres
    ''' for lRok and grants the import right. The collection is not cleared first and the items
    ''' carry no ewidencja, so the same number found in two ewidencje appears twice. The recorded
    ''' ewidencja and okres are reopened at the end.
    ''' </summary>
    Friend Function GlobalWbAutoFillCollRachunkiWirt(ByRef lCollWbAutoRachunkiWirtualne As CWbAutoRachunkiWirtualne, lRok As Int16, lStrCurUserNazwa As String, lStrCurUserPwd As String) As CRet
        GlobalWbAutoFillCollRachunkiWirt = New CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencje As Collection
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjSqlComm As SqlCommand
        Dim lDs As DataTable
        Dim lDr As DataRow

        Dim lObjCurEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        Dim lObjCurOkres As COkresEwidencji = ObjApp.Ewidencja.AktOkres

        lObjEwidencje = New Collection
        For Each lObjEwidencja In ObjApp.LicenseOwner.Ewidencje
            lObjEwidencje.Add(lObjEwidencja)
        Next

        Dim lObjWbAutoRachunekWirtualny As CWbAutoRachunekWirtualny
        For Each lObjEwidencja In lObjEwidencje
            For Each lObjOkres In lObjEwidencja.Okresy
                If lObjOkres.Rok = lRok Then
                    lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUserNazwa, lStrCurUserPwd, False)
                    If lObjRet.bResult Then
                        If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.ImportWyciagowBankowych, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then

                            lObjSqlComm = ObjApp.Db.CreateCommand
                            ' The enum value CApp.YesNo.Yes is concatenated into the SQL text as
                            ' its underlying number.
                            lObjSqlComm.CommandText = "SELECT * FROM tbRachunkiBankowe WHERE RachunkiWirt = " & CApp.YesNo.Yes
                            lDs = ObjApp.Db.GetDataTable(lObjSqlComm)

                            Try
                                ' A failure partway through the rows keeps the items already added
                                ' and records a Blad entry with the ewidencja symbol.
                                For Each lDr In lDs.Rows
                                    lObjWbAutoRachunekWirtualny = New CWbAutoRachunekWirtualny
                                    lObjWbAutoRachunekWirtualny.NrRachunku = lDr("NrRachunku")
                                    lObjWbAutoRachunekWirtualny.NrRachunkuGlownego = lDr("NrRachunkuGl")
                                    lCollWbAutoRachunkiWirtualne.Add(lObjWbAutoRachunekWirtualny)
                                Next
                            Catch ex As Exception
                                GlobalWbAutoFillCollRachunkiWirt.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błąd GlobalWbAutoFillCollRachunkiWirt " & lObjEwidencja.Symbol))
                            End Try
                        Else
                            GlobalWbAutoFillCollRachunkiWirt.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak uprawnień w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                        lObjRet = ObjApp.Db.ZamknijEwidencje()
                    Else
                        GlobalWbAutoFillCollRachunkiWirt.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                    End If
                End If
            Next
        Next
        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, lStrCurUserNazwa, lStrCurUserPwd, True)
    End Function
#End Region

#Region "GlobalFillDataTable"
    ''' <summary>
    ''' Runs one command on a single ewidencja, chosen by symbol, for year lRok. It uses a private
    ''' CDb opened with OtworzEwidencjeForGlobalChanges, which takes no user credentials. The table
    ''' is returned through lObjDataTable; zero rows give bResult False while the table is still
    ''' assigned. Each other failure returns a CRet whose message names the missing ewidencja,
    ''' missing year or failed open.
    ''' </summary>
    Friend Function GlobalFillDataTable(lStrSymbolEwidencji As String, lObjSqlCommand As CSqlCommand, ByRef lObjDataTable As DataTable, lRok As Int16) As CRet
        GlobalFillDataTable = New CRet
        Dim lObjRet As New CRet
        Dim lObjCurrentOkres As COkresEwidencji = Nothing
        Dim lObjCurrentEwidencja As CEwidencja = Nothing

        ' The current ewidencja is recorded only when one is open, so this method also works when
        ' ObjApp.Ewidencja is Nothing; the reopen below is then skipped.
        If Not IsNothing(ObjApp.Ewidencja) Then
            lObjCurrentEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
            lObjCurrentOkres = ObjApp.Ewidencja.AktOkres
        End If

        Dim lObjEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje(lStrSymbolEwidencji)
        If Not IsNothing(lObjEwidencja) Then
            Dim lObjOkres As COkresEwidencji = lObjEwidencja.Okresy.ItemByRok(lRok)
            If Not IsNothing(lObjOkres) Then
                Dim lObjDb As New CDb
                lObjRet = lObjDb.OtworzEwidencjeForGlobalChanges(lObjEwidencja, lObjOkres)
                If lObjRet.bResult Then
                    lObjDataTable = lObjDb.GetDataTable(lObjSqlCommand)
                    If lObjDataTable.Rows.Count = 0 Then
                        GlobalFillDataTable = New CRet(False, "Brak rekordów.")
                    End If
                Else
                    GlobalFillDataTable = New CRet(False, "Nie można otworzyć ewidencji o symbolu: " & lStrSymbolEwidencji)
                End If
                ' Called whether or not the open succeeded.
                lObjDb.ZamknijEwidencjeForGlobalChanges()
                If Not IsNothing(lObjCurrentEwidencja) Then
                    ' ObjApp.Db is reopened on the recorded ewidencja with the stored current
                    ' user's name and password, even though the query itself ran on the private
                    ' lObjDb.
                    lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurrentEwidencja, lObjCurrentOkres, ObjApp.CurrentUserName, ObjApp.CurrentUserPwd, True)
                End If
                lObjDb = Nothing
            Else
                GlobalFillDataTable = New CRet(False, "W ewidencji o symbolu: " & lStrSymbolEwidencji & " brak okresu księgowego: " & lRok)
            End If
        Else
            GlobalFillDataTable = New CRet(False, "Brak ewidencji o symbolu: " & lStrSymbolEwidencji)
        End If
    End Function
#End Region

#Region "Wyciagi bankowe"
    ''' <summary>
    ''' Validates one bank statement line against its target database before booking. It uses a
    ''' direct connection built from the MainConfig credentials and the ewidencja's database for the
    ''' year. Four checks run in turn and all are collected rather than stopping at the first: the
    ''' debit and credit accounts must exist and be analytic, the register Id must exist, and the
    ''' okres for RokMiesiac must be open. Each failure sets bResult to False and adds a Blad entry
    ''' naming the ewidencja. A missing ewidencja or year returns at once with a single message.
    ''' </summary>
    Friend Function WbAutoSprawdzPozycje(lObjPozycjaWyciagu As CWbAutoPozycjaWyciagu, lIntRok As Integer) As CRet
        WbAutoSprawdzPozycje = New CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje(lObjPozycjaWyciagu.Ewidencja.SymbolEwidencji)
        Dim lObjDb As CSqlDatabaseTools
        Dim lObjLogOnInfo As CLogOnInfo
        Dim lObjValue As Object
        If Not IsNothing(lObjEwidencja) Then
            Dim lObjOkres As COkresEwidencji = lObjEwidencja.Okresy.ItemByRok(CShort(lIntRok))
            If Not IsNothing(lObjOkres) Then
                lObjLogOnInfo = New CLogOnInfo("")
                lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                lObjLogOnInfo.DatabaseName = lObjEwidencja.DatabaseNameSql(lObjOkres.Rok)
                lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password
                lObjDb = New CSqlDatabaseTools
                lObjRet = lObjDb.OpenSqlConnection(lObjLogOnInfo)
                If lObjRet.bResult Then
                    ' Existence is checked in V_KONTA_ALL, and a Nothing result from ExecuteScalar
                    ' means no such account. Single quotes in the number are doubled for the SQL
                    ' literal, so 12'3 is sent as '12''3'.
                    lObjValue = lObjDb.ExecuteScalar("SELECT Id FROM V_KONTA_ALL WHERE NrKonta = '" & Replace(lObjPozycjaWyciagu.KontoWn.NrKonta, "'", "''") & "'")
                    If Not IsNothing(lObjValue) Then
                        ' An account is analytic when no tbKonta row has it as parent. If KontoWn
                        ' resolves to Id 42 and some row has IdParent = 42, the account has
                        ' sub-accounts and is rejected.
                        lObjValue = lObjDb.ExecuteScalar("SELECT Id FROM tbKonta WHERE IdParent = " & lObjValue & "")
                        If Not IsNothing(lObjValue) Then
                            'Sprawdza czy nie jest syntetyczne
                            WbAutoSprawdzPozycje.bResult = False
                            WbAutoSprawdzPozycje.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W ewidencji: <" & lObjPozycjaWyciagu.Ewidencja.Nazwa & "," & lObjPozycjaWyciagu.Ewidencja.Ulica & "> konto: <" & lObjPozycjaWyciagu.KontoWn.NrKonta & "> nie jest kontem analitycznym!"))
                        End If
                    Else
                        WbAutoSprawdzPozycje.bResult = False
                        WbAutoSprawdzPozycje.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W ewidencji: <" & lObjPozycjaWyciagu.Ewidencja.Nazwa & "," & lObjPozycjaWyciagu.Ewidencja.Ulica & "> brak konta: <" & lObjPozycjaWyciagu.KontoWn.NrKonta & ">!"))
                    End If

                    ' The same two-step test, existence then no children, is applied to the credit
                    ' account.
                    lObjValue = lObjDb.ExecuteScalar("SELECT Id FROM V_KONTA_ALL WHERE NrKonta = '" & Replace(lObjPozycjaWyciagu.KontoMa.NrKonta, "'", "''") & "'")
                    If Not IsNothing(lObjValue) Then
                        lObjValue = lObjDb.ExecuteScalar("SELECT Id FROM tbKonta WHERE IdParent = " & lObjValue & "")
                        If Not IsNothing(lObjValue) Then
                            'Sprawdza czy nie jest syntetyczne
                            WbAutoSprawdzPozycje.bResult = False
                            WbAutoSprawdzPozycje.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W ewidencji: <" & lObjPozycjaWyciagu.Ewidencja.Nazwa & "," & lObjPozycjaWyciagu.Ewidencja.Ulica & "> konto: <" & lObjPozycjaWyciagu.KontoMa.NrKonta & "> nie jest kontem analitycznym!"))
                        End If
                    Else
                        WbAutoSprawdzPozycje.bResult = False
                        WbAutoSprawdzPozycje.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W ewidencji: <" & lObjPozycjaWyciagu.Ewidencja.Nazwa & "," & lObjPozycjaWyciagu.Ewidencja.Ulica & "> brak konta: <" & lObjPozycjaWyciagu.KontoMa.NrKonta & ">!"))
                    End If

                    ' The register Id from the statement line must exist in tbRejestryDokumentow
                    ' of this database.
                    lObjValue = lObjDb.ExecuteScalar("SELECT Id FROM tbRejestryDokumentow WHERE Id = " & lObjPozycjaWyciagu.Rejestr.Id & "")
                    If IsNothing(lObjValue) Then
                        WbAutoSprawdzPozycje.bResult = False
                        WbAutoSprawdzPozycje.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W ewidencji: <" & lObjPozycjaWyciagu.Ewidencja.Nazwa & "," & lObjPozycjaWyciagu.Ewidencja.Ulica & "> brak rejestru: <" & lObjPozycjaWyciagu.Rejestr.Nazwa & ">!"))
                    End If

                    ' Only an okres with this RokMiesiac and status Otwarty passes; a closed okres
                    ' and an absent okres give the same error.
                    lObjValue = lObjDb.ExecuteScalar("SELECT Id FROM tbOkresy WHERE RokMiesiac = " & lObjPozycjaWyciagu.RokMiesiac & " AND Status = " & COkres.StatusOkresu.Otwarty)
                    If IsNothing(lObjValue) Then
                        WbAutoSprawdzPozycje.bResult = False
                        WbAutoSprawdzPozycje.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W ewidencji: <" & lObjPozycjaWyciagu.Ewidencja.Nazwa & "," & lObjPozycjaWyciagu.Ewidencja.Ulica & "> okres: <" & lObjPozycjaWyciagu.RokMiesiac & "> nie jest otwarty!"))
                    End If
                End If
                ' Called even when OpenSqlConnection failed; in that case none of the checks ran
                ' and no error entry was added.
                lObjDb.CloseSqlConnection()
            Else
                Return New CRet(False, "W ewidencji o symbolu: " & lObjPozycjaWyciagu.Ewidencja.SymbolEwidencji & " nie istnieje rok księgowy: " & lIntRok & "!")
            End If
        Else
            Return New CRet(False, "Ewidencja o symbolu: " & lObjPozycjaWyciagu.Ewidencja.SymbolEwidencji & " nie istnieje!")
        End If
        lObjDb = Nothing
        lObjLogOnInfo = Nothing
    End Function
#End Region

#Region "GlobalGetData (tran)"
    ''' <summary>
    ''' Runs the same command in every ewidencja of the license owner that has an okres for lRok, or
    ''' only in lObjWybranaEwidencja when it is given (matched by Symbol). All rows are merged into
    ''' lObjDataTable with an extra SymbolEwidencji column. Targets are opened on ObjApp.Db with
    ''' OtworzEwidencjeForGlobalChanges. lObjDataTable must be an existing DataTable, since its
    ''' Columns are read, and rows are appended to it. Example: 3 rows from A and 2 from B give 5
    ''' rows tagged A, A, A, B, B.
    ''' </summary>
    Friend Function GlobalGetDataTable(lObjSqlCommand As CSqlCommand, ByRef lObjDataTable As DataTable, lRok As Int16, Optional lObjWybranaEwidencja As CEwidencja = Nothing) As CRet
        GlobalGetDataTable = New CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji

        Dim lObjCurEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        Dim lObjCurOkres As COkresEwidencji = ObjApp.Ewidencja.AktOkres

        Dim lObjEwidencje As New Collection()
        For Each lObjEwidencja In ObjApp.LicenseOwner.Ewidencje
            If IsNothing(lObjWybranaEwidencja) Then
                lObjEwidencje.Add(lObjEwidencja)
            Else
                If lObjWybranaEwidencja.Symbol = lObjEwidencja.Symbol Then lObjEwidencje.Add(lObjEwidencja)
            End If
        Next

        Dim lTbTmp As DataTable
        Dim lDrTmp As DataRow
        Dim lDcTmo As DataColumn
        For Each lObjEwidencja In lObjEwidencje
            For Each lObjOkres In lObjEwidencja.Okresy
                If lObjOkres.Rok = lRok Then
                    lObjRet = ObjApp.Db.OtworzEwidencjeForGlobalChanges(lObjEwidencja, lObjOkres)
                    If lObjRet.bResult Then

                        lTbTmp = Nothing
                        lTbTmp = ObjApp.Db.GetDataTable(lObjSqlCommand)
                        ' A result with no columns is reported as an execution error for this
                        ' ewidencja and contributes nothing to the merged table.
                        If lTbTmp.Columns.Count > 0 Then
                            lDcTmo = New DataColumn("SymbolEwidencji", GetType(String))
                            lTbTmp.Columns.Add(lDcTmo)
                            For Each lDrTmp In lTbTmp.Rows
                                lDrTmp("SymbolEwidencji") = lObjEwidencja.Symbol
                            Next

                            ' The merged schema is taken from the first ewidencja that returns
                            ' columns, including the added SymbolEwidencji. If the caller passes a
                            ' table that already has columns, those columns are kept.
                            If lObjDataTable.Columns.Count = 0 Then
                                For Each lDcTmo In lTbTmp.Columns
                                    lObjDataTable.Columns.Add(lDcTmo.ColumnName, lDcTmo.DataType)
                                Next
                            End If

                            Try
                                For Each lDrTmp In lTbTmp.Rows
                                    ' ImportRow copies each row into lObjDataTable. An exception
                                    ' here is reported as an incompatible table for this
                                    ' ewidencja, and rows imported before it stay in the result.
                                    ' AcceptChanges then marks all rows as unchanged.
                                    lObjDataTable.ImportRow(lDrTmp)
                                Next
                                lObjDataTable.AcceptChanges()
                            Catch ex As Exception
                                GlobalGetDataTable.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Niezgodna tabela w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                            End Try
                        Else
                            GlobalGetDataTable.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd wykonania w ewidencji " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". "))
                        End If
                        lObjRet = ObjApp.Db.ZamknijEwidencjeForGlobalChanges()

                        '##### No udpate for current user
                    Else
                        GlobalGetDataTable.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd: " & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ". " & lObjRet(0)))
                    End If
                End If
            Next
        Next

        '##### Record CurrentUser and CurrentEwidencja ###############################################
        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, ObjApp.CurrentUserName, ObjApp.CurrentUserPwd, True)
        '##### Record CurrentUser and CurrentEwidencja ###############################################
    End Function
#End Region

#Region "CGlobalImpExp"

#Region "Chk"
    ''' <summary>
    ''' Checks an import (CGlobalImpExp) against each ewidencja it names. The ewidencja and year
    ''' must exist, the target must open with OtworzEwidencjeForGlobalChanges, and the given user
    ''' name and password must match a tbUsers row there. For targets that pass, accounts, registers
    ''' and okresy are checked and completed in place. Problems go to lObjImpExp through
    ''' AddChkInfoListItemError. The returned CRet is reassigned for each ewidencja, so it reflects
    ''' only the last one; the full picture is in lObjImpExp.
    ''' </summary>
    Public Function GlobalImpExpChk(ByRef lObjImpExp As CGlobalImpExp, lStrCurUserNazwa As String, lStrCurUserPwd As String) As CRet
        GlobalImpExpChk = New CRet
        '##### Record CurrentUser and CurrentEwidencja (1) ###############################################
        Dim lObjCurEwidencja As CEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        Dim lObjCurOkres As COkresEwidencji = ObjApp.Ewidencja.AktOkres
        '##### Record CurrentUser and CurrentEwidencja (1) ###############################################

        Dim lObjCurUser As CUser
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjGIEwidencja As CGlobalImpExp.CGlobalImpExpEwidencja

        For Each lObjGIEwidencja In lObjImpExp.Ewidencje
            ' Progress is always reported as 0 percent here; only the message changes per
            ' ewidencja.
            lObjImpExp.OnProgress(0, "Przetwarzanie pliku", "Analiza ewidencji " & lObjGIEwidencja.Nazwa)

            lObjEwidencja = ObjApp.LicenseOwner.Ewidencje(lObjGIEwidencja.Symbol)
            If Not IsNothing(lObjEwidencja) Then
                lObjOkres = lObjEwidencja.Okresy.ItemByRok(CShort(lObjGIEwidencja.Rok))
                If Not IsNothing(lObjOkres) Then
                    ' The recorded ewidencja is reopened after each ewidencja whose year exists,
                    ' inside the loop, rather than once at the end. Ewidencje with a missing
                    ' symbol or year do not trigger the reopen.
                    GlobalImpExpChk = ObjApp.Db.OtworzEwidencjeForGlobalChanges(lObjEwidencja, lObjOkres)
                    If GlobalImpExpChk.bResult Then
                        '##### Check User and Pwd ###############################################
                        lObjCurUser = New CUser
                        lObjCurUser.FillByField("Nazwa", lStrCurUserNazwa)
                        ' The user must exist (Id > 0), and the password is compared with the
                        ' stored Haslo value as given. A wrong name and a wrong password produce
                        ' the same message.
                        If lObjCurUser.Id > 0 AndAlso lObjCurUser.Haslo = lStrCurUserPwd Then
                            '##### Check Konta ###############################################
                            GlobalImpExpChkKonta(lObjImpExp, lObjGIEwidencja)
                            '##### Check Konta ###############################################

                            '##### Check Rejestry ############################################
                            GlobalImpExpChkRejestry(lObjImpExp, lObjGIEwidencja)
                            '##### Check Rejestry ############################################

                            '##### Check Okresy ##############################################
                            GlobalImpExpChkOkresy(lObjImpExp, lObjGIEwidencja)
                            '##### Check Okresy ##############################################
                        Else
                            GlobalImpExpChk = New CRet(False, "Zła nazwa użytkownika lub hasło w ewidencji " & lObjGIEwidencja.Nazwa & "!")
                            lObjImpExp.AddChkInfoListItemError(GlobalImpExpChk)
                        End If
                        '##### Check User and Pwd ###############################################
                        ObjApp.Db.ZamknijEwidencjeForGlobalChanges()
                    Else
                        GlobalImpExpChk = New CRet(False, "Nie można otworzyć ewidencji " & lObjGIEwidencja.Nazwa & "! " & CType(GlobalImpExpChk, CRet)(0))
                        lObjImpExp.AddChkInfoListItemError(GlobalImpExpChk)
                    End If

                    '##### Record CurrentUser and CurrentEwidencja (2) ###############################################
                    ObjApp.Db.OtworzEwidencje(lObjCurEwidencja, lObjCurOkres, lStrCurUserNazwa, lStrCurUserPwd, True)
                    '##### Record CurrentUser and CurrentEwidencja (2) ###############################################
                Else
                    GlobalImpExpChk = New CRet(False, "W ewidencji " & lObjGIEwidencja.Nazwa & " brak okresu " & lObjGIEwidencja.Rok)
                    lObjImpExp.AddChkInfoListItemError(GlobalImpExpChk)
                End If
            Else
                GlobalImpExpChk = New CRet(False, "Brak ewidencji o symbolu: " & lObjGIEwidencja.Symbol)
                lObjImpExp.AddChkInfoListItemError(GlobalImpExpChk)
            End If
        Next
    End Function

    ''' <summary>
    ''' Completes each import account belonging to this ewidencja and year, copying Nazwa, Id and
    ''' IdPozycjiSlownika from the database. Analityczne is set to True only for analytic accounts.
    ''' Errors are recorded for missing accounts, non-analytic accounts and accounts that require
    ''' entry features. GlobalImpExpChk calls it while the target ewidencja is open.
    ''' </summary>
    Private Function GlobalImpExpChkKonta(ByRef lObjImpExp As CGlobalImpExp, lObjImpExpEwidencja As CGlobalImpExp.CGlobalImpExpEwidencja) As CRet
        GlobalImpExpChkKonta = New CRet
        Dim lObjGlobalImpExpKonto As CGlobalImpExp.CGlobalImpExpKonto
        Dim lObjKonto As CKonto

        'Obrót na kontach analitycznych
        For Each lObjGlobalImpExpKonto In lObjImpExp.Konta
            'Tylko z wybranej ewidencji, same konta
            If lObjGlobalImpExpKonto.Ewidencja.Symbol = lObjImpExpEwidencja.Symbol And lObjGlobalImpExpKonto.Ewidencja.Rok = lObjImpExpEwidencja.Rok Then

                lObjKonto = Nothing
                lObjKonto = New CKonto(lObjGlobalImpExpKonto.NrKonta, "")
                If lObjKonto.Id > 0 Then
                    lObjGlobalImpExpKonto.Nazwa = lObjKonto.Nazwa
                    lObjGlobalImpExpKonto.Id = lObjKonto.Id
                    lObjGlobalImpExpKonto.IdPozycjiSlownika = lObjKonto.IdPozycjiSlownika

                    If lObjKonto.Analityczne Then
                        lObjGlobalImpExpKonto.Analityczne = True 'Tylko analityczne
                    Else
                        lObjImpExp.AddChkInfoListItemError("W ewidencji " & lObjImpExpEwidencja.Nazwa & " konto nr " & lObjGlobalImpExpKonto.NrKonta & " nie jest kontem analitycznym!")
                    End If

                    ' An account is flagged only when both conditions hold: it has a
                    ' GrupaCechyZapisu, and its WymagajCechZapisow is anything other than No.
                    If Not IsNothing(lObjKonto.GrupaCechyZapisu) AndAlso lObjKonto.WymagajCechZapisow <> CApp.YesNo.No Then
                        lObjImpExp.AddChkInfoListItemError("W ewidencji " & lObjImpExpEwidencja.Nazwa & " konto nr " & lObjGlobalImpExpKonto.NrKonta & " wymaga cech zapisów księgowych!")
                    End If
                Else
                    lObjImpExp.AddChkInfoListItemError("W ewidencji " & lObjImpExpEwidencja.Nazwa & " brak konta " & lObjGlobalImpExpKonto.NrKonta & "!")
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Resolves each import register of this ewidencja and year by Symbol in the open database and
    ''' copies its Id and Nazwa back. An unknown symbol is recorded as an error, and no Id is copied
    ''' for it.
    ''' </summary>
    Private Function GlobalImpExpChkRejestry(ByRef lObjImpExp As CGlobalImpExp, lObjImpExpEwidencja As CGlobalImpExp.CGlobalImpExpEwidencja) As CRet
        GlobalImpExpChkRejestry = New CRet
        Dim lObjGlobalImpExpRejestr As CGlobalImpExp.CGlobalImpExpRejestr
        Dim lObjRejestr As CRejestrDokumentow

        For Each lObjGlobalImpExpRejestr In lObjImpExp.Rejestry
            'Tylko z wybranej ewidencji
            If lObjGlobalImpExpRejestr.Ewidencja.Symbol = lObjImpExpEwidencja.Symbol And lObjGlobalImpExpRejestr.Ewidencja.Rok = lObjImpExpEwidencja.Rok Then

                lObjRejestr = New CRejestrDokumentow
                lObjRejestr.FillByField("Symbol", lObjGlobalImpExpRejestr.Symbol)
                If lObjRejestr.Id > 0 Then
                    lObjGlobalImpExpRejestr.Id = lObjRejestr.Id
                    lObjGlobalImpExpRejestr.Nazwa = lObjRejestr.Nazwa
                Else
                    lObjImpExp.AddChkInfoListItemError("W ewidencji " & lObjImpExpEwidencja.Nazwa & " brak rejestru dokumentów: " & lObjGlobalImpExpRejestr.Symbol & "!")
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Resolves each import okres of this ewidencja and year by RokMiesiac and copies Id, Nazwa and
    ''' Status back. Only StatusOkresu.Zamkniety is rejected, so any other status passes. A missing
    ''' okres is also an error.
    ''' </summary>
    Private Function GlobalImpExpChkOkresy(ByRef lObjImpExp As CGlobalImpExp, lObjImpExpEwidencja As CGlobalImpExp.CGlobalImpExpEwidencja) As CRet
        GlobalImpExpChkOkresy = New CRet
        Dim lObjGlobalImpExpOkres As CGlobalImpExp.CGlobalImpExpOkres
        Dim lObjOkres As COkres
        For Each lObjGlobalImpExpOkres In lObjImpExp.Okresy
            If lObjGlobalImpExpOkres.Ewidencja.Symbol = lObjImpExpEwidencja.Symbol And lObjGlobalImpExpOkres.Ewidencja.Rok = lObjImpExpEwidencja.Rok Then

                lObjOkres = New COkres
                lObjOkres.FillByField("RokMiesiac", lObjGlobalImpExpOkres.RokMiesiac)
                If lObjOkres.Id > 0 Then
                    lObjGlobalImpExpOkres.Id = lObjOkres.Id
                    lObjGlobalImpExpOkres.Nazwa = lObjOkres.Nazwa
                    lObjGlobalImpExpOkres.Status = lObjOkres.Status

                    If lObjOkres.Status = COkres.StatusOkresu.Zamkniety Then
                        lObjImpExp.AddChkInfoListItemError("W ewidencji " & lObjImpExpEwidencja.Nazwa & " okres księgowy " & lObjGlobalImpExpOkres.RokMiesiac & " jest zamknięty!")
                    End If
                Else
                    lObjImpExp.AddChkInfoListItemError("W ewidencji " & lObjImpExpEwidencja.Nazwa & " brak okresu księgowego " & lObjGlobalImpExpOkres.RokMiesiac & "!")
                End If
            End If
        Next
    End Function
#End Region

#Region "Ksiegowania, Create Objects"

    ''' <summary>
    ''' Books the documents of a checked import. For each ewidencja in it, the target for its year
    ''' is opened on ObjApp.Db with the caller's credentials. Every document of that ewidencja and
    ''' year is then built, saved in its own transaction and registered with
    ''' AddZaksiegowanyDokument. bResult is set to False for a document that cannot be built and for
    ''' a missing ewidencja or year; a failed save or failed open is reported only through
    ''' AddInfoListKsieguj. The recorded ewidencja and okres are reopened once after the loop.
    ''' </summary>
    Friend Function GlobalImpExpKsiegujDokumenty(lObjGlobalImpExp As CGlobalImpExp, lStrCurUserNazwa As String, lStrCurUserPwd As String) As CRet
        GlobalImpExpKsiegujDokumenty = New CRet
        Dim lObjCurrentEwidencja As CEwidencja
        Dim lObjCurrentOkres As COkresEwidencji

        Dim lObjRet As New CRet
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lObjDokumentKsiegowy As CDokumentKsiegowy

        Dim lObjImpExpDok As CGlobalImpExp.CGlobalImpExpDokKs
        Dim lObjImpExpEwi As CGlobalImpExp.CGlobalImpExpEwidencja
        Dim lLngCurIterator As Integer = 0
        '##### Record CurrentUser and CurrentEwidencja (1) ###############################################
        lObjCurrentEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemById(ObjApp.Ewidencja.Id)
        lObjCurrentOkres = ObjApp.Ewidencja.AktOkres
        '##### Record CurrentUser and CurrentEwidencja (1) ###############################################
        For Each lObjImpExpEwi In lObjGlobalImpExp.Ewidencje
            lLngCurIterator += 1
            ' Percent done is the position of the current ewidencja over their count. With 3
            ' ewidencje it reports 33, 67 and 100, because CInt rounds 33.33 and 66.67. The
            ' per-document message below repeats the same percentage.
            lObjGlobalImpExp.OnProgress(CInt(lLngCurIterator / (lObjGlobalImpExp.Ewidencje.Count) * 100), "Księgowanie", "Księgowanie dokumentów w ewidencji " & lObjImpExpEwi.Nazwa & ".")

            lObjEwidencja = ObjApp.LicenseOwner.Ewidencje(lObjImpExpEwi.Symbol)
            If Not IsNothing(lObjEwidencja) Then
                lObjOkres = lObjEwidencja.Okresy.ItemByRok(CShort(lObjImpExpEwi.Rok))
                If Not IsNothing(lObjOkres) Then
                    lObjRet = ObjApp.Db.OtworzEwidencje(lObjEwidencja, lObjOkres, lStrCurUserNazwa, lStrCurUserPwd, False)
                    If lObjRet.bResult Then
                        ' All documents of the import are scanned for each ewidencja, and only
                        ' those whose symbol and year both match the current one are booked.
                        For Each lObjImpExpDok In lObjGlobalImpExp.Dokumenty
                            'Księguje tylko dla konkretnej Ewidencji
                            If lObjImpExpDok.Ewidencja.Symbol = lObjImpExpEwi.Symbol And lObjImpExpDok.Ewidencja.Rok = lObjImpExpEwi.Rok Then
                                lObjGlobalImpExp.OnProgress(CInt(lLngCurIterator / (lObjGlobalImpExp.Ewidencje.Count) * 100), "Księgowanie", "Księgowanie dokumentu " & lObjImpExpDok.NrDokumentu & " w ewidencji " & lObjImpExpEwi.Nazwa & ".")

                                lObjDokumentKsiegowy = Nothing
                                lObjDokumentKsiegowy = New CDokumentKsiegowy
                                lObjRet = GlobalImpExpCreateDokumentKsiegowy(lObjDokumentKsiegowy, lObjImpExpDok)
                                If lObjRet.bResult Then
                                    lObjDokumentKsiegowy.BeginTrans()
                                    lObjRet = lObjDokumentKsiegowy.Save
                                    If lObjRet.bResult Then
                                        lObjDokumentKsiegowy.CommitTrans()
                                        ' The booking reference is read after the commit and built
                                        ' from register symbol, okres name and NrKolejny. Register
                                        ' symbol S, okres name N and number 5 give "S N/5".
                                        lObjGlobalImpExp.AddZaksiegowanyDokument(lObjImpExpEwi, lObjDokumentKsiegowy.DataDokumentu, lObjDokumentKsiegowy.NrDokumentu, lObjDokumentKsiegowy.RejestrDokumentow.Symbol & " " & lObjDokumentKsiegowy.Okres.Nazwa & "/" & lObjDokumentKsiegowy.NrKolejny)
                                    Else
                                        lObjDokumentKsiegowy.RollbackTrans()
                                        lObjGlobalImpExp.AddInfoListKsieguj(CInfoListItem.eInfoType.Blad, "Księgowanie: Nie można zapisać dokumentu księgowego nr " & lObjImpExpDok.NrDokumentu & " w ewidencji " & lObjImpExpDok.Ewidencja.Symbol & "(" & lObjImpExpDok.Ewidencja.Nazwa & ")! Wiersz: " & lObjImpExpDok.SrcFileRow.Nr & vbNewLine & lObjRet(0))
                                    End If
                                Else
                                    GlobalImpExpKsiegujDokumenty.bResult = False
                                    lObjGlobalImpExp.AddInfoListKsieguj(CInfoListItem.eInfoType.Blad, "Księgowanie: Nie można utworzyć dokumentu księgowego nr " & lObjImpExpDok.NrDokumentu & " w ewidencji " & lObjImpExpDok.Ewidencja.Symbol & "(" & lObjImpExpDok.Ewidencja.Nazwa & ")! Wiersz: " & lObjImpExpDok.SrcFileRow.Nr & vbNewLine & lObjRet(0))
                                End If
                            End If
                        Next
                        lObjRet = ObjApp.Db.ZamknijEwidencje()
                    Else
                        lObjGlobalImpExp.AddInfoListKsieguj(CInfoListItem.eInfoType.Blad, "Nie można otworzyć ewidencji " & lObjEwidencja.Nazwa & ". " & lObjRet(0))
                    End If
                Else
                    GlobalImpExpKsiegujDokumenty.bResult = False
                    lObjGlobalImpExp.AddInfoListKsieguj(CInfoListItem.eInfoType.Blad, "Księgowanie: w ewidencji " & lObjImpExpEwi.Symbol & "(" & lObjImpExpEwi.Nazwa & ") brak roku księgowego " & lObjImpExpEwi.Rok & ".")
                End If
            Else
                GlobalImpExpKsiegujDokumenty.bResult = False
                lObjGlobalImpExp.AddInfoListKsieguj(CInfoListItem.eInfoType.Blad, "Księgowanie: brak ewidencji " & lObjImpExpEwi.Symbol & "(" & lObjImpExpEwi.Nazwa & ")")
            End If
        Next
        '##### Record CurrentUser and CurrentEwidencja (2) ###############################################
        lObjRet = ObjApp.Db.OtworzEwidencje(lObjCurrentEwidencja, lObjCurrentOkres, lStrCurUserNazwa, lStrCurUserPwd, True)
        '##### Record CurrentUser and CurrentEwidencja (2) ###############################################
    End Function

    ''' <summary>
    ''' Builds an unsaved accounting document from one imported document. The okres is found by
    ''' RokMiesiac and the register by SymbolRejestru; if either is missing, it throws and returns
    ''' CRet(False, message). One position, described by the document text, receives one entry per
    ''' imported line. Account numbers are not checked here; GlobalImpExpChkKonta is where they are
    ''' validated against the target.
    ''' </summary>
    Private Function GlobalImpExpCreateDokumentKsiegowy(ByRef lObjDokumentKsiegowy As CDokumentKsiegowy, lObjImpExpDok As CGlobalImpExp.CGlobalImpExpDokKs) As CRet
        GlobalImpExpCreateDokumentKsiegowy = New CRet
        Try
            lObjDokumentKsiegowy.DataDokumentu = lObjImpExpDok.DataDokumentu
            lObjDokumentKsiegowy.DataWprowadzenia = lObjImpExpDok.DataDokumentu
            lObjDokumentKsiegowy.DataZdarzenia = lObjImpExpDok.DataZdarzenia
            lObjDokumentKsiegowy.TerminPlatnosci = lObjImpExpDok.TerminPlatnosci
            lObjDokumentKsiegowy.NrDokumentu = lObjImpExpDok.NrDokumentu

            Dim lObjOkres As New COkres
            lObjOkres.FillByField("RokMiesiac", lObjImpExpDok.RokMiesiac)
            If lObjOkres.Id > 0 Then
                lObjDokumentKsiegowy.Okres = lObjOkres
            Else
                Throw New Exception("Nie można ustalić okresu księgowego: " & lObjImpExpDok.RokMiesiac)
            End If

            Dim lObjRejestr As New CRejestrDokumentow
            lObjRejestr.FillByField("Symbol", lObjImpExpDok.SymbolRejestru)
            If lObjRejestr.Id > 0 Then
                lObjDokumentKsiegowy.RejestrDokumentow = lObjRejestr
            Else
                Throw New Exception("Nie można ustalić rejestru dokumentów księgowych: " & lObjImpExpDok.SymbolRejestru)
            End If

            lObjDokumentKsiegowy.Tresc = lObjImpExpDok.Tresc
            Dim lObjPozycja As New CPozycjaDokumentu(lObjDokumentKsiegowy)
            lObjPozycja.Opis = lObjImpExpDok.Tresc

            Dim lObjZapis As CZapisKsiegowy = Nothing
            Dim lObjImpExpPoz As CGlobalImpExp.CGlobalImpExpDokKs.CGlobalImpExpDokKsPozycja
            For Each lObjImpExpPoz In lObjImpExpDok.Pozycje
                lObjZapis = Nothing
                lObjZapis = New CZapisKsiegowy(lObjPozycja)
                lObjZapis.Konto = New CKonto(lObjImpExpPoz.NrKonta, "")
                ' Each line books one side only: a non-zero KwotaWn makes a debit entry, otherwise
                ' KwotaMa is booked as credit. So Wn 0 with Ma 200 gives Ma 200, while Wn 50 with
                ' Ma 50 gives only Wn 50.
                If lObjImpExpPoz.KwotaWn <> 0 Then
                    lObjZapis.KwotaWn = lObjImpExpPoz.KwotaWn
                Else
                    lObjZapis.KwotaMa = lObjImpExpPoz.KwotaMa
                End If
                lObjPozycja.Zapisy.Add(lObjZapis)
            Next

            lObjDokumentKsiegowy.Pozycje.Add(lObjPozycja)
        Catch ex As Exception
            GlobalImpExpCreateDokumentKsiegowy = New CRet(False, ex.Message)
        End Try
    End Function

#End Region
#End Region
End Class
