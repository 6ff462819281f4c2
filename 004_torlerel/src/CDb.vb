#Enable Warning BC42105 ' Function does not return a value on all code paths
#Enable Warning BC42105 ' Function does not return a value on all code paths
#Enable Warning BC42105 ' Function does not return a value on all code paths
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
''' <summary>
''' Owns the single SQL Server connection, its optional transaction, and the register (CEwidencja),
''' period and user that other code works against. OtworzEwidencje chains OpenSqlConnection, the
''' ChkDbVersion upgrades, ChkSecurityRoles, ChkAdminUser, the password check and ChkOkresy. It
''' stops at the first failed CRet and then closes the connection. The close methods release the
''' connection and clear the shared fields. Query helpers build commands through CreateCommand on
''' mvarCnn and attach DbTran while Trans is set, so grouped writes belong between BeginTransaction
''' and CommitTrans or RollbackTrans. Most helpers catch exceptions and return an empty table,
''' Nothing, 0 or a failed CRet.
''' </summary>
Public Class CDb
  Inherits CObject

  ''' <summary>
  ''' Created with the object and disposed and set to Nothing by CloseSqlConnection.
  ''' OpenSqlConnection builds a new one when it is Nothing. CreateCommand and the table helpers use
  ''' it without a null check, so they may only be called while a register is open.
  ''' </summary>
  Private mvarCnn As New SqlClient.SqlConnection

  ''' <summary>
  ''' Set by a successful login in OtworzEwidencje, or temporarily by ChkAdminUser while the default
  ''' administrator is created or repaired. Cleared by every close method.
  ''' </summary>
  Private mvarCurrentUser As CUser

  ''' <summary>
  ''' True exactly while mvarDbTran holds an uncommitted transaction. BeginTransaction, CommitTrans
  ''' and RollbackTrans are the only code that changes it.
  ''' </summary>
  Private mvarTrans As Boolean = False
  ''' <summary>
  ''' Read through DbTran by every helper that runs SQL. It is not cleared after commit or rollback,
  ''' so only Trans says whether it is still usable.
  ''' </summary>
  Private mvarDbTran As SqlTransaction
  ''' <summary>
  ''' The register that is currently open. Its AktOkres is set on every open path, and ChkOkresy
  ''' reads the year from it.
  ''' </summary>
  Private mvarEwidencja As CEwidencja
  ''' <summary>
  ''' Assigned only on the full OtworzEwidencje path, after ChkDbVersion succeeds. The DbAdmin and
  ''' GlobalChanges open paths leave it unchanged.
  ''' </summary>
  Private mvarLogOnInfo As CLogOnInfo
  ' Globalyny konfig dla aktualnego okresu
  Public Config As CGlobalConfig

  ''' <summary>
  ''' Value carried by ConnectionStateChange. Open is raised only on a fully checked open, and
  ''' Closed only by ZamknijEwidencje.
  ''' </summary>
  Public Enum DbConnectionState
    Closed
    Open
  End Enum

  ''' <summary>
  ''' Handlers run synchronously inside OtworzEwidencje or ZamknijEwidencje, after the shared fields
  ''' have been updated.
  ''' </summary>
  Public Event ConnectionStateChange(ByVal e As DbConnectionState)
  ''' <summary>
  ''' On open it carries the opened register. On close it carries Nothing, because mvarEwidencja is
  ''' cleared before the event is raised.
  ''' </summary>
  Public Event ZmianaEwidencji(ByVal lObjItem As CEwidencja)

  ''' <summary>
  ''' Returns True only when a stored password for the named user is found and decrypting it with
  ''' lObjSimpleCr gives exactly lStrPwd. It returns False when there is no row, the column is NULL,
  ''' the passwords differ, or any exception occurs. SQL evaluates AND before OR, so the filter
  ''' reads (role 0 AND name) OR (requested role AND name). A user holding role value 0 therefore
  ''' passes whatever lSecurityRole is requested.
  ''' </summary>
  Public Function CheckUserSecurity(ByRef lObjSimpleCr As CSimpleCr, lStrUserName As String, lStrPwd As String,
                                 ByVal lSecurityRole As CSecurityRoles.eRoleValue) As Boolean
    Dim lCyphered As Object
    Dim lObjCmd As SqlClient.SqlCommand = Nothing
    Try
      lObjCmd = CreateCommand()
      ' The user name goes in as a parameter. The role is written into the SQL text as the numeric
      ' value of the enum.
      lObjCmd.CommandText =
        "SELECT tbUsers.Haslo FROM tbUsers INNER JOIN " &
        "tbUsersSecurityRoles ON tbUsers.Id = tbUsersSecurityRoles.UserId INNER JOIN " &
        "tbSecurityRoles ON tbUsersSecurityRoles.SecurityRoleId = tbSecurityRoles.Id " &
        "WHERE (tbSecurityRoles.RoleValue = 0) AND " &
        "(tbUsers.Nazwa = @Nazwa) OR " &
        "(tbSecurityRoles.RoleValue = " & lSecurityRole & ") AND " &
        "(tbUsers.Nazwa = @Nazwa);"
      ' A Nothing user name is sent as an empty string, so the parameter always carries a value.
      lObjCmd.Parameters.AddWithValue("@Nazwa", If(lStrUserName, ""))
      ' SqlClient refuses to run a command on a connection with a pending local transaction unless
      ' the command is enlisted in it, so this line is required whenever BeginTransaction is
      ' active.
      If Trans Then lObjCmd.Transaction = DbTran

      ' ExecuteScalar takes the first column of the first row. If the user matches through several
      ' roles, the first returned row's Haslo is used. No row gives Nothing.
      lCyphered = lObjCmd.ExecuteScalar
      If IsDBNull(lCyphered) Then lCyphered = Nothing

      If Not IsNothing(lCyphered) Then
        ' The stored value is cast to a byte array before decryption. A value that is not binary
        ' throws, and the empty Catch turns that into a False result.
        If lObjSimpleCr.DeCrypt(CType(lCyphered, Byte())) = lStrPwd Then
          Return True
        End If
      End If
    Catch ex As Exception
    Finally
      If Not IsNothing(lObjCmd) Then lObjCmd.Dispose()
    End Try
    Return False
  End Function


  ''' <summary>
  ''' Returns a default CRet on success and CRet(False, message) when opening fails. Any connection
  ''' already open is closed first, because SqlConnection only accepts a new ConnectionString while
  ''' it is closed.
  ''' </summary>
  Friend Function OpenSqlConnection(lObjLogOnInfo As CLogOnInfo) As CRet
    Dim lRet As New CRet

    Try

      ' Needed after CloseSqlConnection, which disposes mvarCnn and sets it to Nothing.
      If IsNothing(mvarCnn) Then mvarCnn = New SqlConnection
      If mvarCnn.State = ConnectionState.Open Then
        mvarCnn.Close()
      End If

      ' The connection string comes from the log-on data built by the caller, including the
      ' per-year database name.
      mvarCnn.ConnectionString = lObjLogOnInfo.GetUserConnectionString
      mvarCnn.Open()

    Catch ex As Exception
      ' The exception is not rethrown. Callers must check BResult before using the connection.
      lRet = New CRet(False, ex.Message)
    End Try
    Return lRet
  End Function

  ''' <summary>
  ''' Whatever happens, mvarCnn ends up disposed and set to Nothing, so Connected becomes False and
  ''' Cnn returns Nothing. A later OpenSqlConnection then builds a fresh SqlConnection.
  ''' </summary>
  Friend Function CloseSqlConnection() As CRet
    Dim lRet As New CRet
    Try
      If Not IsNothing(mvarCnn) Then
        If mvarCnn.State = ConnectionState.Open Then
          ' Runs on the still-open connection before Close and switches its database context to
          ' master. The returned CRet is ignored, so a failure here does not stop the close.
          ExecuteNonQuerySqlCommand("USE master")
          mvarCnn.Close()
        End If
      End If
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    Finally
      If Not IsNothing(mvarCnn) Then
        mvarCnn.Dispose()
      End If
      ' Every helper that touches mvarCnn now needs a fresh OpenSqlConnection before it can be
      ' used.
      mvarCnn = Nothing
    End Try

    Return lRet
  End Function

  ''' <summary>
  ''' Opens the register's database for the year of lObjOkresEwidencji and logs the user in. With
  ''' lBChkDbVersion False it only connects and authenticates. It then skips the schema upgrades,
  ''' the role and admin checks, ChkOkresy, the default-period fallback, the Config rebuild and both
  ''' events, and mvarLogOnInfo stays unchanged. Each check runs only while lRet still reports
  ''' success.
  ''' </summary>
  Friend Function OtworzEwidencje(ByVal lObjEwidencja As CEwidencja, ByVal lObjOkresEwidencji As COkresEwidencji,
                                  ByVal lStrUserName As String, ByVal lStrPassword As String,
                                  Optional ByVal lBChkDbVersion As Boolean = True) As CRet
    Dim lRet As New CRet
    Dim lObjUser As CUser
    ' Server, computer and SQL credentials come from the application's main configuration. Only
    ' the database name depends on the register and year.
    Dim lObjLogOnInfo As New CLogOnInfo("")
    Dim lEvent As CAppEvent


    Try
      lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
      lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
      ' The register's default indexer turns the period's year into the database name for that
      ' year.
      lObjLogOnInfo.DatabaseName = lObjEwidencja(lObjOkresEwidencji.Rok)
      lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
      lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

      '+++++++++++++++++++ otwarcie połączenia z bazą
      lRet = OpenSqlConnection(lObjLogOnInfo)

      ' The three guarded steps share lRet. When one fails, the later ones are skipped and the
      ' connection is closed at the end.
      If lRet.BResult And lBChkDbVersion Then
        lRet = ChkDbVersion()
      End If

      If lRet.BResult And lBChkDbVersion Then
        ' Stored before ChkSecurityRoles, so LogOnInfo is available to the role and admin checks
        ' that follow.
        mvarLogOnInfo = lObjLogOnInfo
        lRet = ChkSecurityRoles()
      End If

      If lRet.BResult And lBChkDbVersion Then
        lRet = ChkAdminUser()
      End If

      ' Authentication runs whether or not the checks were requested, as long as the connection
      ' and any checks succeeded.
      If lRet.BResult Then
        lObjUser = New CUser
        ' A failed lookup by name and a wrong password give the same message, so the caller cannot
        ' tell an unknown user from a bad password. Both cases log a high-priority UserLoginFail
        ' event that includes the user name.
        If lObjUser.FillByField("Nazwa", lStrUserName).BResult Then
          ' A plain string comparison of the loaded user's Haslo with the password the caller
          ' supplied.
          If lObjUser.Haslo = lStrPassword Then
            mvarCurrentUser = lObjUser
            mvarEwidencja = Nothing
            mvarEwidencja = lObjEwidencja
            mvarEwidencja.AktOkres = lObjOkresEwidencji
            ' The success event is saved before ChkOkresy and the period fallback run. It is
            ' recorded even if those later steps fail and the connection is then closed.
            lEvent = New CAppEvent(Me, CAppEvent.eType.UserLoginOk, CAppEvent.ePriority.Low, "")
            lEvent.Save()
          Else
            ' Replacing lRet with a failure also prevents the period, Config and event steps
            ' below, and leads to CloseSqlConnection.
            lRet = New CRet(False, "Zła nazwa użytkownika lub hasło!")
            lEvent = New CAppEvent(Me, CAppEvent.eType.UserLoginFail, CAppEvent.ePriority.High, "Użytkownik: " & lStrUserName)
            lEvent.Save()
          End If
        Else
          lRet = New CRet(False, "Zła nazwa użytkownika lub hasło!")
          lEvent = New CAppEvent(Me, CAppEvent.eType.UserLoginFail, CAppEvent.ePriority.High, "Użytkownik: " & lStrUserName)
          lEvent.Save()
        End If

        ' Must come after mvarEwidencja and its AktOkres are set, because ChkOkresy reads the year
        ' from Ewidencja.AktOkres.
        If lRet.BResult And lBChkDbVersion Then
          lRet = ChkOkresy()
        End If

        ' This is reached only for a user who passed the password check, so mvarCurrentUser is not
        ' Nothing here.
        If lRet.BResult And lBChkDbVersion Then
          ' jesli mimo wczesniejszego załozenia okresu, aktualny okres
          ' nie kojaży się z żadnym okresem w bazie danych, to przyjmij najdalszy okres
          ' znaleziony w bazie
          If IsNothing(mvarCurrentUser.Config.Okres) OrElse mvarCurrentUser.Config.Okres.Id = 0 Then
            ' When the user's saved period is missing or has Id 0, the user falls back to
            ' COkresy.LastItem. The system date is moved to that period's MinDate, the first day
            ' the period covers.
            Dim lObjOkresy As New COkresy(Me)
            lObjOkresy.FillCollection(False)
            mvarCurrentUser.Config.Okres = lObjOkresy.LastItem
            mvarCurrentUser.Config.DataSystemowa = mvarCurrentUser.Config.Okres.MinDate
          End If

          ' Config is rebuilt only on the full path. With lBChkDbVersion False the previous Config
          ' object, possibly Nothing, stays in place.
          Config = New CGlobalConfig(Me)
        End If

        ' Listeners are told about the open state and the new register only after every step has
        ' succeeded.
        If lRet.BResult And lBChkDbVersion Then
          RaiseEvent ConnectionStateChange(DbConnectionState.Open)
          RaiseEvent ZmianaEwidencji(lObjEwidencja)
        End If
      End If

      ' Any failure after the connection was opened closes and disposes it. User and register
      ' fields set earlier in this call are not reset here.
      If Not lRet.BResult Then
        CloseSqlConnection()
      Else
      End If
    Catch ex As Exception
      ' An exception anywhere in the sequence becomes a failed CRet carrying the exception
      ' message.
      lRet = New CRet(False, ex.Message)
    End Try
    Return lRet
  End Function

  ''' <summary>
  ''' Logs a logout event while the connection is still open and remembers the register in
  ''' ObjApp.LastEwidencja. It then clears the stored internet password, closes the connection, and
  ''' resets user, register and Config. Finally it raises Closed and then ZmianaEwidencji with
  ''' Nothing.
  ''' </summary>
  Friend Function ZamknijEwidencje() As CRet
    Dim lRet As New CRet
    Dim lEvent As CAppEvent

    ' The event is saved through the database, so it is only attempted while the connection is
    ' open.
    If Not IsNothing(Cnn) AndAlso Cnn.State = ConnectionState.Open Then
      lEvent = New CAppEvent(Me, CAppEvent.eType.UserLogOut, CAppEvent.ePriority.None, "")
      lEvent.Save()
    End If

    Try
      ' Must happen before mvarEwidencja is cleared below, or LastEwidencja would receive Nothing.
      ObjApp.LastEwidencja = mvarEwidencja
      ObjApp.INetPwd = ""
      ' The CRet from the close is ignored. The fields below are reset even if closing failed.
      CloseSqlConnection()
      mvarCurrentUser = Nothing
      mvarEwidencja = Nothing
      Config = Nothing
      RaiseEvent ConnectionStateChange(DbConnectionState.Closed)
      ' mvarEwidencja was cleared just above, so subscribers receive Nothing as the new register.
      RaiseEvent ZmianaEwidencji(mvarEwidencja)

    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    End Try

    Return lRet
  End Function



  ''' <summary>
  ''' Connects to the register's database for the given year and runs only the ChkDbVersion
  ''' upgrades. It does no user authentication, role or admin check, period setup, Config rebuild or
  ''' events, and it does not store mvarLogOnInfo.
  ''' </summary>
  Friend Function OtworzEwidencjeForDbAdmin(ByVal lObjEwidencja As CEwidencja,
                                                 ByVal lObjOkresEwidencji As COkresEwidencji) As CRet
    Dim lRet As New CRet
    Dim lObjLogOnInfo As New CLogOnInfo(lObjEwidencja.Nazwa)

    Try

      lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
      lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
      ' The database name is derived exactly as in OtworzEwidencje, so both paths open the same
      ' per-year database.
      lObjLogOnInfo.DatabaseName = lObjEwidencja(lObjOkresEwidencji.Rok)
      lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
      lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

      '+++++++++++++++++++ otwarcie połączenia z bazą
      lRet = OpenSqlConnection(lObjLogOnInfo)
      ' The register and its current period are assigned before ChkDbVersion runs, and they stay
      ' assigned even if the upgrades fail.
      If lRet.BResult Then
        mvarEwidencja = lObjEwidencja
        mvarEwidencja.AktOkres = lObjOkresEwidencji

        ' The connection is left open on failure. Closing is left to ZamknijEwidencjeForDbAdmin.
        lRet = ChkDbVersion()

      End If
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    End Try
    Return lRet


  End Function

  ''' <summary>
  ''' Otwiera ewidencje dla opcji 'Zmiany globalne'
  ''' </summary>
  Friend Function OtworzEwidencjeForGlobalChanges(ByVal lObjEwidencja As CEwidencja,
                                                 ByVal lObjOkresEwidencji As COkresEwidencji) As CRet
    ' Only opens the connection and sets the register and period. It runs no version check,
    ' authentication, events or Config rebuild, so CurrentUser and Config keep whatever values
    ' they had.
    Dim lRet As New CRet
    Dim lObjLogOnInfo As New CLogOnInfo(lObjEwidencja.Nazwa)

    Try

      lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
      lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
      lObjLogOnInfo.DatabaseName = lObjEwidencja(lObjOkresEwidencji.Rok)
      lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
      lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

      '+++++++++++++++++++ otwarcie połączenia z bazą
      lRet = OpenSqlConnection(lObjLogOnInfo)
      ' On failure the register fields keep their earlier values, and lRet carries the connection
      ' error.
      If lRet.BResult Then
        mvarEwidencja = lObjEwidencja
        mvarEwidencja.AktOkres = lObjOkresEwidencji
      End If
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    End Try
    Return lRet


  End Function

  ''' <summary>
  ''' Closes the connection and clears user and register, without the logout event, LastEwidencja,
  ''' Config reset or events that ZamknijEwidencje performs.
  ''' </summary>
  Friend Function ZamknijEwidencjeForDbAdmin() As CRet
    Dim lRet As New CRet

    Try
      CloseSqlConnection()
      mvarCurrentUser = Nothing
      mvarEwidencja = Nothing
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    End Try

    Return lRet
  End Function
  ''' <summary>
  ''' Same reset as ZamknijEwidencjeForDbAdmin. It pairs with OtworzEwidencjeForGlobalChanges and
  ''' also leaves Config and the events untouched.
  ''' </summary>
  Friend Function ZamknijEwidencjeForGlobalChanges() As CRet
    Dim lRet As New CRet

    Try
      CloseSqlConnection()
      mvarCurrentUser = Nothing
      mvarEwidencja = Nothing
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    End Try

    Return lRet
  End Function

  ''' <summary>
  ''' Returns Nothing after any close method has run, until a register is opened again.
  ''' </summary>
  Friend ReadOnly Property Cnn() As SqlConnection
    Get
      Return mvarCnn
    End Get
  End Property

  ''' <summary>
  ''' Also False when the connection has been disposed and set to Nothing by CloseSqlConnection.
  ''' </summary>
  Friend ReadOnly Property Connected() As Boolean
    Get
      If Not IsNothing(mvarCnn) Then
        Return (mvarCnn.State = ConnectionState.Open)
      End If
      Return False
    End Get
  End Property

  ''' <summary>
  ''' The getter never returns Nothing. When no user is set, a blank CUser is created and stored,
  ''' and later calls return that same object.
  ''' </summary>
  Friend Property CurrentUser() As CUser
    Get
      ' OtworzEwidencje reads mvarCurrentUser directly, so this lazy creation does not affect the
      ' login check.
      If IsNothing(mvarCurrentUser) Then
        mvarCurrentUser = New CUser
      End If
      Return mvarCurrentUser
    End Get
    Set(ByVal Value As CUser)
      mvarCurrentUser = Value
    End Set
  End Property

  ''' <summary>
  ''' Makes sure the open database has at least one period. When none exist, it inserts a year-level
  ''' period (Miesiac 0) and the first month (Miesiac 1) of the current register year. For year Y
  ''' this saves (Y, 0) and then (Y, 1), and the second save runs only if the first succeeded. If
  ''' periods already exist, it returns a default, successful CRet.
  ''' </summary>
  Friend Function ChkOkresy() As CRet
    Dim lRet As New CRet
    Dim lObjOkresy As New COkresy(Me)
    Dim lObjOkres As COkres

    ' The True argument is passed unchanged to COkresy.FillCollection. Only Count is used
    ' afterwards.
    lObjOkresy.FillCollection(True)

    If lObjOkresy.Count = 0 Then
      ' dodaj okres roczny i miesieczny (na ktory mozna wprowadzac dokumenty)
      lObjOkres = New COkres(Me)
      ' Depends on Ewidencja and its AktOkres already being assigned, as OtworzEwidencje does
      ' before calling this.
      lObjOkres.Rok = Ewidencja.AktOkres.Rok
      lObjOkres.Miesiac = 0
      lRet = lObjOkres.Save()
      If lRet.BResult Then
        lObjOkres = New COkres(Me)
        lObjOkres.Rok = Ewidencja.AktOkres.Rok
        ' Month 1 is the month-level period the existing comment refers to, the one documents can
        ' be entered against.
        lObjOkres.Miesiac = 1
        lRet = lObjOkres.Save()
      End If
    End If

    Return lRet
  End Function

  ' W ramach Users/Security Roles:
  ' - upewnia sie ze istnieja wszystkie potrzebne role po stronie ewidencji
  ' - tworzy role "admin" dla wszystkich okresow, jesli nie istnieje
  Private Function ChkSecurityRoles() As CRet
    ' Replaces the application-wide role collection with one bound to this connection.
    ' ChkAdminUser depends on it through GetSecurityRole, so this has to run first.
    ObjApp.SecurityRoles = New CSecurityRoles(Me)
    ' The result of the global role check becomes the CRet of the whole step.
    Return ObjApp.SecurityRoles.ChkGlobalSecurityRoles
  End Function
  ''' <summary>
  ''' Makes sure a user named "admin" exists in this database and holds the Admin role. If the user
  ''' is missing, it is created with fixed default values and given the role inside one transaction.
  ''' If it exists without the role, the role is added and saved without a transaction. On both
  ''' paths the admin becomes mvarCurrentUser for the rest of the opening sequence.
  ''' </summary>
  Private Function ChkAdminUser() As CRet
    Dim lRet As New CRet
    Dim lObjUser As New CUser
    Dim lObjSecurityRole As New CSecurityRole
    Dim lObjUserSecurityRole As New CUserSecurityRole

    ' A failed lookup is taken to mean the user does not exist. lRet is overwritten by the later
    ' saves, so this failure is not returned.
    lRet = lObjUser.FillByField("Nazwa", "admin")
    If Not lRet.BResult Then
      ' A fresh instance discards anything the failed FillByField may have left in the first one.
      lObjUser = New CUser
      With lObjUser
        .Nazwa = "admin"
        .Haslo = "admin"
        .Opis = "Administrator systemu"
      End With
      ' When periods exist, the new admin starts in the last one, with its system date set to that
      ' period's MaxDate. Otherwise the user's Config keeps its defaults.
      ObjApp.Okresy.FillCollection(True)
      If ObjApp.Okresy.Count > 0 Then
        lObjUser.Config.Okres = New COkres(ObjApp.Okresy.LastItem.Id)
        lObjUser.Config.DataSystemowa = CType(ObjApp.Okresy.LastItem, COkres).MaxDate
      End If
      ' The user row and its role assignment are committed together, or rolled back together if
      ' either save fails. BeginTransaction does nothing if a transaction is already open.
      BeginTransaction()
      lRet = lObjUser.Save
      If lRet.BResult Then

        ' Set before the role is saved, so the admin is the current user while the second Save
        ' runs.
        mvarCurrentUser = lObjUser
        If lRet.BResult Then
          ' przypisz uzytkownikowi prawa administratora
          lObjUserSecurityRole.SecurityRole.Fill(ObjApp.SecurityRoles.GetSecurityRole(CSecurityRoles.eRoleValue.Admin).Id)
          ' The role entry is filled from the Id of the Admin role that ChkSecurityRoles loaded,
          ' then added to the user's role list. The second Save writes it.
          lObjUser.SecurityRoles.Add(lObjUserSecurityRole)
          lRet = lObjUser.Save
        End If
      End If

      ' Commit or rollback happens only on the path that opened the transaction. The existing-user
      ' branch below writes directly.
      If lRet.BResult Then
        CommitTrans()
      Else
        RollbackTrans()
      End If
    Else
      ' Any role type and any scope of application count. Only a user with no Admin entry at all
      ' is changed.
      If Not lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin,
                                       CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then
        ' dla tego okresu brak uzytkownika "admin"
        ' przypisz go "na sile"
        mvarCurrentUser = lObjUser
        lObjUserSecurityRole.SecurityRole.Fill(ObjApp.SecurityRoles.GetSecurityRole(CSecurityRoles.eRoleValue.Admin).Id)
        lObjUser.SecurityRoles.Add(lObjUserSecurityRole)
        lRet = lObjUser.Save
      End If
    End If
    Return lRet
  End Function

  ''' <summary>
  ''' Returns a DataTable, empty when anything fails, and never Nothing. If the connection was
  ''' closed, it is opened here and closed again afterwards. A connection that was already open
  ''' stays open. The caller's command gets this connection and the active transaction, and it is
  ''' disposed here, so it must not be reused after the call.
  ''' </summary>
  Friend Function GetDataTable(ByVal lObjCmd As SqlClient.SqlCommand) As DataTable
    Dim lDataTable As New DataTable
    Dim lSqlAdapter As SqlDataAdapter
    Dim lReleaseNeeded As Boolean = False

    Try
      ' lReleaseNeeded records that this call opened the connection, so the outer Finally closes
      ' only what it opened.
      If mvarCnn.State <> ConnectionState.Open Then
        mvarCnn.Open()
        lReleaseNeeded = True
      End If

      Try
        ' Required whenever BeginTransaction is active. Otherwise SqlClient rejects the command on
        ' a connection with a pending transaction.
        If Trans Then
          lObjCmd.Transaction = DbTran
        End If

        lSqlAdapter = New SqlDataAdapter
        lObjCmd.Connection = mvarCnn
        ' Adds a terminating semicolon when the trimmed text lacks one. For example "SELECT Id
        ' FROM t " becomes "SELECT Id FROM t ;", while "SELECT 1;" is left as it is.
        If Right(Trim(lObjCmd.CommandText), 1) <> ";" Then
          lObjCmd.CommandText &= ";"
        End If
        lSqlAdapter.SelectCommand = lObjCmd
        Try
          If lSqlAdapter.SelectCommand.Connection.State = ConnectionState.Closed Then
            mvarCnn.Open()
          End If
          ' Fill adds the rows of the result set to the new table. Errors are caught by the empty
          ' handlers, and the table comes back with whatever it already held.
          lSqlAdapter.Fill(lDataTable)
        Catch ex As Exception
          Dim bx As Boolean = True
        Finally
          ' Disposes the caller's command as well as the adapter. Later Dispose calls on the same
          ' command have no further effect.
          lSqlAdapter.Dispose()
          lObjCmd.Dispose()
        End Try
      Catch ex As Exception
        Dim bx As Boolean = True
      Finally
        ' Only a connection opened in this call is closed, so an open register connection and any
        ' transaction on it stay intact.
        If lReleaseNeeded Then
          mvarCnn.Close()
        End If
      End Try
    Catch ex As Exception
      Dim bx As Boolean = True
    Finally
    End Try
    ' Reached even after a caught error, so callers see an empty table rather than an exception.
    Return lDataTable
  End Function

  ''' <summary>
  ''' Lets CSqlCommand copy its SQL and parameters into a command on this connection, then runs the
  ''' SqlCommand overload. The Nothing check guarantees a table is returned in every case.
  ''' </summary>
  Friend Function GetDataTable(ByVal lObjSqlCommand As CSqlCommand) As DataTable
    Dim lSqlCommand As SqlCommand
    Dim lObjDataTable As DataTable

    lSqlCommand = CreateCommand()

    lObjSqlCommand.PrepareSqlCommand(lSqlCommand)

    lObjDataTable = GetDataTable(lSqlCommand)

    ' A fallback to an empty table, so callers can read Rows.Count directly.
    If IsNothing(lObjDataTable) Then
      lObjDataTable = New DataTable
    End If

    Return lObjDataTable
  End Function

  ''' <summary>
  ''' Runs raw SQL through GetDataTable. It returns that table, or Nothing if the call throws.
  ''' </summary>
  Friend Function GetDataTableBySql(ByVal lStrSqlCommand As String) As DataTable
    Dim lObjDataTable As DataTable = Nothing
    Dim lObjCmd As SqlCommand = CreateCommand()

    lObjCmd.CommandText = lStrSqlCommand

    Try
      lObjDataTable = GetDataTable(lObjCmd)
    Catch ex As Exception
    Finally
      ' GetDataTable has already disposed the command. Disposing it again here has no effect.
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try
    Return lObjDataTable
  End Function

  ''' <summary>
  ''' Despite the name, this returns only 0 or 1, because the query is limited to TOP(1). It is an
  ''' existence test. lWhere is appended verbatim and must include its own WHERE keyword. For
  ''' example ("tbMierniki", "WHERE Id = 7") runs "SELECT TOP(1) * FROM tbMierniki WHERE Id = 7" and
  ''' returns 1 if such a row exists. Errors give 0.
  ''' </summary>
  Friend Function DataTableRowsCount(ByVal lTableName As String, ByVal lWhere As String) As Integer
    Dim lStrSql As String = "SELECT TOP(1) * FROM " & lTableName & " " & lWhere
    Dim lObjDataTable As DataTable = Nothing
    Dim lObjCmd As SqlCommand = CreateCommand()

    lObjCmd.CommandText = lStrSql

    Try
      ' GetDataTable never returns Nothing, so Rows.Count is safe to read here.
      lObjDataTable = GetDataTable(lObjCmd)
      Return lObjDataTable.Rows.Count
    Catch ex As Exception
    Finally
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try
    Return 0
  End Function

  ''' <summary>
  ''' Returns the Id of the first row whose field equals the text. It returns 0 when no row matches,
  ''' the Id is NULL, or the query fails. Unlike the table helpers, it does not open the connection
  ''' itself, so a register must already be open.
  ''' </summary>
  Friend Function GetIdByStringField(ByVal lStrTableName As String, ByVal lStrFieldName As String,
                                     ByVal lStrTekst As String) As Integer
    Dim lRetValue As Integer = 0
    Dim lId As Object = Nothing
    Dim lObjCmd As SqlClient.SqlCommand = Nothing

    Try
      lObjCmd = CreateCommand()
      ' Table and field names are written into the SQL text. Only the compared value is a
      ' parameter, and a Nothing value is sent as an empty string.
      lObjCmd.CommandText = "SELECT Id FROM " & lStrTableName & " WHERE " & lStrFieldName & " = @Tekst;"
      lObjCmd.Parameters.AddWithValue("@Tekst", If(lStrTekst, ""))
      If Trans Then lObjCmd.Transaction = DbTran

      lId = lObjCmd.ExecuteScalar

      ' A DBNull Id is handled the same way as no matching row.
      If IsDBNull(lId) Then lId = Nothing
    Catch ex As Exception
      lId = Nothing
    Finally
      If Not IsNothing(lObjCmd) Then lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try

    If Not IsNothing(lId) Then
      ' The result is converted with CInt, so callers cannot tell a real Id of 0 from "not found".
      lRetValue = CInt(lId)
    End If

    Return lRetValue
  End Function

  ''' <summary>
  ''' Wypełnienie istniejącego datatable'a
  ''' </summary>
  ''' <param name="lObjSqlCommand"></param>
  ''' <param name="lObjDataTable"></param>
  ''' <returns></returns>
  Friend Function FillDataTable(ByVal lObjSqlCommand As CSqlCommand, ByRef lObjDataTable As DataTable) As CRet
    ' Copies the CSqlCommand into a new command and delegates. The inner overload disposes that
    ' command and reports errors through the returned CRet.
    Dim lRet As New CRet
    Dim lObjCmd As SqlCommand

    lObjCmd = CreateCommand()

    lObjSqlCommand.PrepareSqlCommand(lObjCmd)

    lRet = FillDataTable(lObjCmd, lObjDataTable)

    Return lRet
  End Function

  ''' <summary>
  ''' Wypełnienie istniejącego datatable'a
  ''' </summary>
  ''' <param name="lObjCmd"></param>
  ''' <param name="lObjDataTable"></param>
  ''' <returns></returns>
  Friend Function FillDataTable(ByVal lObjCmd As SqlClient.SqlCommand, ByRef lObjDataTable As DataTable) As CRet
    ' Fills the caller's table, creating it when it is Nothing. Because the table is passed ByRef,
    ' the caller then sees the new instance. Unlike GetDataTable, every failure comes back as
    ' CRet(False, message), while connection handling and disposal of the command follow the same
    ' pattern.
    Dim lObjAdapter As SqlDataAdapter
    Dim lRelease As Boolean = False
    Dim lRet As New CRet

    Try
      ' Fill adds rows to whatever the table already holds, so passing a used table accumulates
      ' results.
      If IsNothing(lObjDataTable) Then
        lObjDataTable = New DataTable
      End If
      ' lRelease marks that this call opened the connection, so only that connection is closed in
      ' the Finally below.
      If Not (mvarCnn.State = ConnectionState.Open) Then
        mvarCnn.Open()
        lRelease = True
      End If

      Try
        lObjAdapter = New SqlDataAdapter
        lObjCmd.Connection = mvarCnn
        ' Enlists the command in the active transaction, as every helper here does.
        If Trans Then lObjCmd.Transaction = DbTran
        If Right(Trim(lObjCmd.CommandText), 1) <> ";" Then
          lObjCmd.CommandText &= ";"
        End If
        lObjAdapter.SelectCommand = lObjCmd
        Try
          If lObjAdapter.SelectCommand.Connection.State = ConnectionState.Closed Then
            mvarCnn.Open()
          End If
          ' A failure inside Fill is turned into a failed CRet. The nested Finally blocks still
          ' dispose the adapter and the command.
          lObjAdapter.Fill(lObjDataTable)
        Catch ex As Exception
          Dim bx As Boolean = True
          lRet = New CRet(False, ex.Message)
        Finally
          lObjAdapter.Dispose()
          ' The caller's command is disposed here, including the one built by the CSqlCommand
          ' overload.
          lObjCmd.Dispose()
        End Try
      Catch ex As Exception
        Dim bx As Boolean = True
        lRet = New CRet(False, ex.Message)
      Finally
        If lRelease Then
          mvarCnn.Close()
        End If
      End Try
    Catch ex As Exception
      Dim bx As Boolean = True
      lRet = New CRet(False, ex.Message)
    Finally
    End Try

    ' A default CRet means the fill succeeded. Any caught exception replaces it with the failure
    ' message.
    Return lRet

  End Function

  ''' <summary>
  ''' Fills one DataSet table per report table, in collection order, each named by the report
  ''' table's Name. The adapter is shared, and a new command is prepared for each table. The first
  ''' exception ends the loop, and the DataSet is returned with only the tables filled so far.
  ''' </summary>
  Public Function CreateDataSet(ByVal lObjReportTables As CReportTables) As DataSet
    Dim lDataSet As New DataSet
    Dim lSqlAdapter As New SqlDataAdapter
    Dim lObjCmd As SqlClient.SqlCommand = Nothing
    Dim lReleaseNeeded As Boolean = False

    Dim lObjReportTable As CReportTable


    Dim lObjReportTableParameter As CReportTableParameter = Nothing

    Try
      ' lReleaseNeeded ensures the connection is closed afterwards only if this call opened it.
      If Not (mvarCnn.State = ConnectionState.Open) Then
        mvarCnn.Open()
        lReleaseNeeded = True
      End If


      ' Each iteration prepares its own command from the report table's CSqlCommand and disposes
      ' it after the fill.
      For Each lObjReportTable In lObjReportTables
        lObjCmd = CreateCommand()
        lObjReportTable.SqlCommand.PrepareSqlCommand(lObjCmd)
        lSqlAdapter.SelectCommand = lObjCmd
        ' Fill creates a table with the given name, or adds rows to it if the name already exists
        ' in the DataSet.
        lSqlAdapter.Fill(lDataSet, lObjReportTable.Name)
        lObjCmd.Dispose()
      Next

    Catch ex As Exception
      Dim bx As Boolean = True

    Finally
      If lReleaseNeeded Then
        mvarCnn.Close()
      End If
      lSqlAdapter.Dispose()
      ' The last command has already been disposed in the loop, so disposing it again here has no
      ' effect.
      If Not IsNothing(lObjCmd) Then lObjCmd.Dispose()


    End Try
    Return lDataSet
  End Function

  ''' <summary>
  ''' Runs one SQL text and loads the result into a new DataSet as a table with the given name. It
  ''' uses the same open-if-needed and close-what-was-opened pattern as GetDataTable. Errors leave
  ''' the DataSet empty.
  ''' </summary>
  Public Function GetDataSet(ByVal lStrSqlCommand As String, ByVal lStrTableName As String) As DataSet
    Dim lDataSet As New DataSet
    Dim lSqlAdapter As SqlDataAdapter
    Dim lSqlCommand As SqlClient.SqlCommand
    Dim lReleaseNeeded As Boolean = False

    Try
      If Not (mvarCnn.State = ConnectionState.Open) Then
        mvarCnn.Open()
        lReleaseNeeded = True
      End If

      Try
        lSqlAdapter = New SqlDataAdapter
        lSqlCommand = New SqlClient.SqlCommand
        lSqlCommand.Connection = mvarCnn
        If Trans Then lSqlCommand.Transaction = DbTran
        ' The semicolon is added only when the trimmed text lacks one. The untrimmed original text
        ' is what gets stored.
        If Right(Trim(lStrSqlCommand), 1) <> ";" Then
          lSqlCommand.CommandText = lStrSqlCommand & ";"
        Else
          lSqlCommand.CommandText = lStrSqlCommand
        End If
        lSqlAdapter.SelectCommand = lSqlCommand
        Try
          If lSqlAdapter.SelectCommand.Connection.State = ConnectionState.Closed Then
            mvarCnn.Open()
          End If
          lSqlAdapter.Fill(lDataSet, lStrTableName)
        Catch ex As Exception
          Dim bx As Boolean = True
        Finally
          lSqlAdapter.Dispose()
          lSqlCommand.Dispose()
        End Try
      Catch ex As Exception
        Dim bx As Boolean = True
      Finally
        If lReleaseNeeded Then
          mvarCnn.Close()
        End If
      End Try
    Catch ex As Exception
      Dim bx As Boolean = True
    Finally
    End Try

    Return lDataSet
  End Function

  ''' <summary>
  ''' Returns the first column of the first row. It returns Nothing when there is no row, the value
  ''' is NULL, or an error occurs, so Nothing cannot tell an error from an empty result. The
  ''' connection must already be open.
  ''' </summary>
  Friend Function ExecuteScalar(ByVal lStrSqlCommand As String) As Object
    Dim lObjCmd As SqlClient.SqlCommand = Nothing
    Dim lObjRet As Object

    Try
      lObjCmd = CreateCommand()
      ' The semicolon is appended unconditionally. A text that already ends with ";" becomes ";;".
      lObjCmd.CommandText = lStrSqlCommand & ";"
      If Trans Then lObjCmd.Transaction = DbTran

      lObjRet = lObjCmd.ExecuteScalar

      ' DBNull is mapped to Nothing, so callers only need to test IsNothing.
      If IsDBNull(lObjRet) Then lObjRet = Nothing

    Catch ex As Exception
      lObjRet = Nothing
    Finally
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try

    Return lObjRet

  End Function


  ''' <summary>
  ''' Reads a single binary value into lRetObject. No row or NULL gives Nothing with a successful
  ''' CRet. A query error, or a value that cannot be cast to a byte array, gives Nothing with a
  ''' failed CRet.
  ''' </summary>
  Friend Function ExecuteScalar(ByVal lObjSqlCommand As CSqlCommand, ByRef lRetObject() As Byte) As CRet
    Dim lObjCmd As SqlClient.SqlCommand = Nothing
    Dim lRet As New CRet

    Try
      lObjCmd = CreateCommand()
      lObjSqlCommand.PrepareSqlCommand(lObjCmd)
      If Trans Then lObjCmd.Transaction = DbTran

      Dim lObjScalar As Object = lObjCmd.ExecuteScalar

      ' Nothing casts to a Nothing array without error, so an empty result is not reported as a
      ' failure.
      If IsDBNull(lObjScalar) Then lObjScalar = Nothing
      ' The cast only succeeds for binary columns. Other types throw and take the Catch path.
      lRetObject = CType(lObjScalar, Byte())
    Catch ex As Exception
      lRetObject = Nothing
      lRet = New CRet(False, ex.Message)
    Finally
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try

    Return lRet
  End Function

  ''' <summary>
  ''' The generic counterpart of the binary overload. It uses the same Nothing mapping and swallows
  ''' errors, and returns Nothing when anything fails.
  ''' </summary>
  Friend Function ExecuteScalarBySqlCommand(ByVal lObjSqlCommand As CSqlCommand) As Object
    Dim lObjCmd As SqlClient.SqlCommand = Nothing
    Dim lObjRet As Object

    Try

      lObjCmd = CreateCommand()
      lObjSqlCommand.PrepareSqlCommand(lObjCmd)
      If Trans Then lObjCmd.Transaction = DbTran

      lObjRet = lObjCmd.ExecuteScalar

      If IsDBNull(lObjRet) Then lObjRet = Nothing
    Catch ex As Exception
      lObjRet = Nothing
    Finally
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try

    Return lObjRet
  End Function

  ''' <summary>
  ''' Runs a statement and discards the affected-row count. It returns a default CRet on success, or
  ''' a failure whose text is the exception source followed by its message. The connection must
  ''' already be open.
  ''' </summary>
  Friend Function ExecuteNonQuerySqlCommand(ByVal lStrSqlCommand As String) As CRet
    Dim lObjCmd As SqlClient.SqlCommand = Nothing
    Dim lRecordsUpdated As Integer

    Try


      lObjCmd = CreateCommand()
      lObjCmd.CommandText = lStrSqlCommand & ";"
      If Trans Then lObjCmd.Transaction = DbTran

      lRecordsUpdated = lObjCmd.ExecuteNonQuery

      Return New CRet

    Catch ex As Exception
      ' The Finally still disposes the command after this Return.
      Return New CRet(False, ex.Source & ": " & ex.Message)
    Finally
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try
  End Function


  ''' <summary>
  ''' Same as the single-argument overload, but the affected-row count is passed back through
  ''' lRecordsUpdated.
  ''' </summary>
  Friend Function ExecuteNonQuerySqlCommand(ByVal lStrSqlCommand As String, ByRef lRecordsUpdated As Integer) As CRet
    Dim lObjCmd As SqlClient.SqlCommand = Nothing

    ' Reset first, so a failing statement reports 0 rather than the caller's old value.
    lRecordsUpdated = 0

    Try


      lObjCmd = CreateCommand()
      lObjCmd.CommandText = lStrSqlCommand & ";"
      If Trans Then lObjCmd.Transaction = DbTran

      lRecordsUpdated = lObjCmd.ExecuteNonQuery

      Return New CRet

    Catch ex As Exception
      Return New CRet(False, ex.Source & ": " & ex.Message)
    Finally
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Runs a command the caller built. The connection is not set here and the command is not
  ''' disposed, so the caller owns both.
  ''' </summary>
  Friend Function ExecuteNonQuerySqlCommand(ByVal lObjCmd As SqlClient.SqlCommand) As CRet
    Dim lRecordsUpdated As Integer

    Try

      ' Only the transaction is attached. If it is missing while a transaction is active,
      ' SqlClient rejects the command.
      If Trans Then lObjCmd.Transaction = DbTran

      lRecordsUpdated = lObjCmd.ExecuteNonQuery
      Return New CRet
    Catch ex As Exception
      Return New CRet(False, ex.Source & ": " & ex.Message)
    Finally
    End Try
  End Function

  ''' <summary>
  ''' Runs a prepared CSqlCommand and treats zero affected rows as a failure. For example, an UPDATE
  ''' whose WHERE matches nothing returns a failed CRet that includes the SQL text. With SET NOCOUNT
  ''' ON, SQL Server reports -1, which is not 0 and so counts as success.
  ''' </summary>
  Friend Function ExecuteNonQuerySqlCommand(ByVal lObjSqlCommand As CSqlCommand) As CRet
    Dim lObjCmd As SqlClient.SqlCommand = Nothing
    Dim lRet As New CRet

    Try
      lObjCmd = CreateCommand()
      lObjSqlCommand.PrepareSqlCommand(lObjCmd)
      If Trans Then lObjCmd.Transaction = DbTran

      ' The affected-row count is checked directly. Any value other than 0, including -1, is
      ' treated as success.
      If lObjCmd.ExecuteNonQuery = 0 Then
        lRet = New CRet(False, "Zaktualizowano 0 rekordów! (" & lObjCmd.CommandText & ")")
      End If
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    Finally
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try

    Return lRet


  End Function

  ''' <summary>
  ''' Returns the first row of the prepared query's result, or Nothing when the fill fails or no
  ''' rows come back. Any further rows are ignored.
  ''' </summary>
  Friend Function GetDataTableRow(ByVal lObjSqlCommand As CSqlCommand) As DataRow
    Dim lRet As New CRet
    Dim lObjCmd As SqlCommand
    Dim lObjDataTable As DataTable = Nothing
    Dim lObjDataRow As DataRow = Nothing

    lObjCmd = CreateCommand()

    lObjSqlCommand.PrepareSqlCommand(lObjCmd)

    lRet = FillDataTable(lObjCmd, lObjDataTable)
    ' BResult is tested first, so a failed fill returns Nothing even if the table was partly
    ' filled.
    If lRet.BResult AndAlso Not IsNothing(lObjDataTable) AndAlso lObjDataTable.Rows.Count > 0 Then
      Return lObjDataTable.Rows.Item(0)
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Runs raw SQL through GetDataTable and returns its first row, or Nothing when there are no rows
  ''' or an error occurs.
  ''' </summary>
  Friend Function GetDataTableRow(ByVal lStrSqlCommand As String, lBTrans As Boolean) As DataRow
    Dim lObjDataTable As DataTable
    Dim lObjCmd As SqlClient.SqlCommand = Nothing
    Dim lObjDataRow As DataRow

    Try
      lObjCmd = CreateCommand()
      lObjCmd.CommandText = lStrSqlCommand & ";"
      ' The transaction is attached here only when the caller asks for it.
      If lBTrans Then
        If Trans Then lObjCmd.Transaction = DbTran
      End If

      lObjDataTable = GetDataTable(lObjCmd)

      If lObjDataTable.Rows.Count > 0 Then
        lObjDataRow = lObjDataTable.Rows(0)
      Else
        lObjDataRow = Nothing
      End If
    Catch ex As Exception
      lObjDataRow = Nothing
    Finally
      lObjCmd.Dispose()
      lObjCmd = Nothing
    End Try
    Return lObjDataRow
  End Function


  ''' <summary>
  ''' Runs an INSERT and returns the identity value it generated, or -1 on any error. The connection
  ''' and transaction must already be set on the command by the caller.
  ''' </summary>
  Friend Function ExecuteInsertSqlCommandAndRetIdentity(ByVal lObjCmd As SqlClient.SqlCommand) As Integer

    Try
      ' wykonaj komendę insert i pobierz wartość identity w jednym wsadzie
      lObjCmd.CommandText &= "; SELECT SCOPE_IDENTITY()"
      ' Appending SELECT SCOPE_IDENTITY() to the same batch makes it return the identity from this
      ' insert's scope. For example "INSERT INTO t(a) VALUES(@a)" becomes "INSERT INTO t(a)
      ' VALUES(@a); SELECT SCOPE_IDENTITY()", and ExecuteScalar receives that numeric value,
      ' converted here to Integer.
      ExecuteInsertSqlCommandAndRetIdentity = CType(lObjCmd.ExecuteScalar(), Integer)

    Catch ex As Exception
      ExecuteInsertSqlCommandAndRetIdentity = -1
    End Try

  End Function

  ''' <summary>
  ''' Asks sp_helpdb about the named database. A default CRet means at least one row came back. A
  ''' database that does not exist makes the procedure raise an error, GetDataTable turns that into
  ''' an empty table, and the result is a failed CRet.
  ''' </summary>
  Friend Function ExistSqlDatabase(ByVal lStrDatabaseName As String) As CRet
    Dim lObjCmd As SqlCommand = CreateCommand()
    lObjCmd.CommandText = "EXEC sp_helpdb @dbname"
    ' A blank or whitespace name is sent as NULL. sp_helpdb then reports every database, so the
    ' result is success whenever any database is listed.
    lObjCmd.Parameters.AddWithValue("@dbname",
      If(String.IsNullOrWhiteSpace(lStrDatabaseName), DBNull.Value, CObj(lStrDatabaseName)))
    Dim lObjDataTable As DataTable = GetDataTable(lObjCmd)

    ' GetDataTable never returns Nothing, so the row count decides the result.
    If Not IsNothing(lObjDataTable) AndAlso lObjDataTable.Rows.Count > 0 Then
      Return New CRet
    Else
      Return New CRet(False)
    End If
  End Function

  ''' <summary>
  ''' Starts a transaction only if none is active and returns True. A second call while one is open
  ''' reuses it without nesting, so one CommitTrans or RollbackTrans ends everything that was
  ''' started. Requires an open mvarCnn.
  ''' </summary>
  Friend Function BeginTransaction() As Boolean
  
    If Not mvarTrans Then
      ' ReadUncommitted lets reads inside the transaction see rows that other sessions have
      ' changed but not yet committed.
      mvarDbTran = mvarCnn.BeginTransaction(IsolationLevel.ReadUncommitted)
      mvarTrans = True
    End If
    Return mvarTrans
  End Function

  ''' <summary>
  ''' Commits and clears the flag. It returns False when no transaction is active. Exceptions from
  ''' Commit are not caught, and in that case Trans stays True.
  ''' </summary>
  Friend Function CommitTrans() As Boolean
   
    If mvarTrans Then
      ' mvarDbTran is not reset after the commit. Only mvarTrans records that the transaction has
      ' ended.
      mvarDbTran.Commit()
      mvarTrans = False
      Return True
    Else
      Return False
    End If

  End Function

  ''' <summary>
  ''' Rolls back and clears the flag, returning True. It returns False when no transaction is active
  ''' or the rollback throws.
  ''' </summary>
  Friend Function RollbackTrans() As Boolean
    Try
     
      If mvarTrans Then
        mvarDbTran.Rollback()
        mvarTrans = False
        Return True
      Else
        Return False
      End If
    Catch ex As Exception
      ' After a failed rollback the flag stays set, so the helpers keep attaching the old
      ' transaction to new commands.
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Every helper gets its commands here, so they share mvarCnn and the same timeout. The
  ''' connection must exist, which means after a register has been opened and before it is closed.
  ''' </summary>
  Friend Function CreateCommand() As SqlCommand
    Dim lObjCmd As SqlClient.SqlCommand = mvarCnn.CreateCommand

    ' The timeout is in seconds. 300 gives each statement five minutes, which leaves room for the
    ' long schema upgrades in ChkDbVersion.
    lObjCmd.CommandTimeout = 300

    Return lObjCmd
  End Function

  ''' <summary>
  ''' Read by every helper to decide whether DbTran must be attached to its command.
  ''' </summary>
  Friend ReadOnly Property Trans() As Boolean
    Get
      Return mvarTrans
    End Get
  End Property

  ''' <summary>
  ''' Meaningful only while Trans is True. After a commit or rollback it can still point at the
  ''' finished transaction.
  ''' </summary>
  Friend ReadOnly Property DbTran() As SqlTransaction
    Get
      Return mvarDbTran
    End Get
  End Property

  ''' <summary>
  ''' Nothing before any open and after every close method. ChkOkresy needs it to be set.
  ''' </summary>
  Friend ReadOnly Property Ewidencja() As CEwidencja
    Get
      Return mvarEwidencja
    End Get
  End Property

  ''' <summary>
  ''' Set only by a fully checked OtworzEwidencje, and not cleared by any close method.
  ''' </summary>
  Friend ReadOnly Property LogOnInfo() As CLogOnInfo
    Get
      Return mvarLogOnInfo
    End Get
  End Property

#Region "Chk002_Budynki_NrEw (DB version update "

  ' sprawdzanie wersji bazy danych
  ' struktury tabeli oraz jej wymagane zawartosci
  Private Function ChkDbVersion() As CRet
    ' Upgrades the open database's schema in a fixed order. Each step runs only while lRet still
    ' reports success, and steps gated on the first two digits of the application version are
    ' skipped for older builds. A failing step shows a message box and stops the chain. If the
    ' stored version status is already current or newer after the first two steps, the method
    ' returns early. Otherwise it stamps the new version and logs a DatabaseAct event.
    Dim lRet As New CRet
    ' The tools work on the connection that is open now, so this must run after OpenSqlConnection.
    Dim lObjSqlDatabaseTools As New CSqlDatabaseTools(Me.Cnn)
    Dim lObjDbVersion As New CDatabaseVersion(lObjSqlDatabaseTools)
    ' This step and the next always run before the status check, so they execute on every open,
    ' even on an up-to-date database.
    lRet = lObjDbVersion.Chk031DbVersion()
   
    ' On failure lRet stays failed, and the early return below is skipped along with every later
    ' step.
    If lRet.BResult Then lRet = lObjDbVersion.Chk_v13_008_Formularze_Vat_Users_GlobalConfig()
    Dim lObjGlobalConfig As CGlobalConfig

    If lRet.BResult Then
      lObjGlobalConfig = New CGlobalConfig(Me)
      ' Zgodna or Nowsza returns at once. That skips every later upgrade, the version stamp and
      ' the DatabaseAct event, so no event is written for an up-to-date database.
      Select Case lObjGlobalConfig.DbVersionStatus
        Case CGlobalConfig.eDbVersionStatus.Zgodna, CGlobalConfig.eDbVersionStatus.Nowsza
          ' w pelni ok
          Return New CRet
      End Select
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk038DbVersionNazwyPowierzchni()
      If Not lRet.BResult Then
        lRet.MessageBox("Aktualizacja tabel (38 DbVersion NazwyPowierzchni)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "13" Then
        lRet = lObjDbVersion.Chk_v13_010_GlobalConfig_EmailToSms()
        If Not lRet.BResult Then
          lRet.MessageBox("Aktualizacja (EmailToSmsGlobalConfig, 010)", MsgBoxStyle.Information)
        End If
      End If
    End If

    If lRet.BResult Then
      ' wspoludzial w wysokosci moze przekroczyc kwote milionow zlotych, co oznacza ze pole nalezy zwiekszyc do wielu znakow
      Dim lLength As Integer
      ' The column is rebuilt through the temporary column in the steps below for any reported
      ' length other than 150. A column already wider than 150 is therefore also rebuilt to 150.
      lLength = CInt(lObjSqlDatabaseTools.ColumnProperty("tbPozycjeDokumentow", "Opis", "LENGTH"))
      If Not IsNothing(lLength) Then
        If lLength = 150 Then
          ' juz jest ok
        Else

          ' to robimy ponizej

          ' a) utworz kolumne tymczasowa
          ' b) przenies dane temp <<< opis
          ' c) usun kolumne opis
          ' d) utworz kolumne opis
          ' e) przenies dane temp <<< opis
          ' f) usun kolumne temp

          '  a) utworz kolumne tymczasowa
          If lRet.BResult Then lRet = lObjSqlDatabaseTools.CreateColumn("tbPozycjeDokumentow", "OpisTmp", CSqlDatabaseTools.eFieldType.varchar, 150, 0, True, "")

          '  b) przenies dane temp <<< opis
          If lRet.BResult Then lRet = lObjSqlDatabaseTools.ExecuteSqlCommand(
            "UPDATE tbPozycjeDokumentow SET OpisTmp = Opis")

          '  c) usun kolumne opis
          If lRet.BResult Then
            ' usun default value constraint
            lObjSqlDatabaseTools.DropConstraint("tbPozycjeDokumentow", "DF_tbPozycjeDokumentow_Opis")
            ' The result of DropConstraint is ignored, so a missing constraint does not stop the
            ' rebuild. Only the DropColumn result is checked.
            lRet = lObjSqlDatabaseTools.DropColumn("tbPozycjeDokumentow", "Opis")
          End If

          '  d) utworz kolumne
          If lRet.BResult Then
            ' The default constraint is dropped right after the new Opis is created, and its
            ' result is again ignored.
            lRet = lObjSqlDatabaseTools.CreateColumn("tbPozycjeDokumentow", "Opis", CSqlDatabaseTools.eFieldType.varchar, 150, 0, False, "''")
            ' usun default value constraint
            lObjSqlDatabaseTools.DropConstraint("tbPozycjeDokumentow", "DF_tbPozycjeDokumentow_Opis")
          End If

          '  e) przenies dane temp <<< opis
          If lRet.BResult Then lRet = lObjSqlDatabaseTools.ExecuteSqlCommand(
            "UPDATE tbPozycjeDokumentow SET Opis = OpisTmp")

          If lRet.BResult Then
            ' The temporary column is dropped only after the data has been copied back. If the
            ' copy fails, OpisTmp remains and still holds the descriptions.
            lRet = lObjSqlDatabaseTools.DropColumn("tbPozycjeDokumentow", "OpisTmp")
          End If
        End If
      End If
    End If

    ' 2016-09-04 Tabela mierników powinna miec ID paraportu za ubiegly rok obrotowy
    If lRet.BResult AndAlso Not lObjSqlDatabaseTools.ExistColumn("tbMierniki", "LastYearId") Then
      ' ExistColumn makes this step idempotent: the column is created only once, and later opens
      ' skip it.
      lRet = lObjSqlDatabaseTools.CreateColumn("tbMierniki", "LastYearId", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
    End If

    ' 2016-11-17 automatyczne generowanie raportow ksiegowych
    If lRet.BResult Then
      ' This step and the ones after it follow the same pattern. On failure lRet.MessageBox shows
      ' the step's caption, and the failed lRet stops all remaining steps.
      lRet = lObjDbVersion.Chk001RaportyKs()
      If Not lRet.BResult Then
        lRet.MessageBox("Aktualizacja tabel (Raporty księgowe)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      ' These ungated steps run on every build that reaches this point.
      lRet = lObjDbVersion.Chk002Budynki_NrEw()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabeli tbBudynki (NrEw)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk002A_Mierniki()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabeli tbMierniki (DataDo)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk004RachunkiWirtualne()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Rachunki wirtualne)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      ' Both steps in this block need a version of at least 12, and the second runs only if the
      ' first succeeded.
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk005Kasa()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Kasa)", MsgBoxStyle.Information)
        If lRet.BResult Then
          lRet = lObjDbVersion.Chk006DzialTech()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Dział techniczny)", MsgBoxStyle.Information)
        End If
      End If
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk007PlanKontKontoOdsetek()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Konto odsetek)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk008RaportyKsFormulaMnoznikPozycji()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (RaportyKs - formuły)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk009RozliczeniaZaliczkiTerminPlatnosci()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Rozliczenia - zaliczki)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk010RozksKosztow()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Rozksiegowanie kosztow - powiązania kont księgowych)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk011EwPozaDokNew()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Ewidencja pozaksięgowa - rola dokumentu)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk012ObrotyKontKs()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Ewidencja księgowa - obroty kont)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk013Auto45()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Ewidencja księgowa - Kontrola 4 i 5)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk014KorSer()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Zmiana widoku V_PLATNICY_LOKALI - Koresp. seryjna)", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk015RachunkiBankoweKontKs()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Rachunki bankowe kont księgowych)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk016ObrotyKontKsTrigger()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (procedura składowana UpdateObroty)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk017RejestryPozycjiRaportuKs()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (rejestry pozycji raportów księgowych)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk018VatWTerminiePlatnosci()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (vat w terminie płatności)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk019KontaPrzeciwstawne()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (konta przeciwstawne).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk020ObrotySaldaAllAnal()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (widok ObrotySaldaAnalitycznie).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk021RozliczeniaOpisRoznicDodKlucz()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 021 (dod. klucz, opis różnic).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk022RozliczeniaLiczCeneNazwaPozycji()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 022 (Obliczanie ceny jednostkowej przy rozliczeniu).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk023RaportyRozliczen()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 023 (Raporty rozliczeń).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk024PozycjeSlownikow()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 024 (Pozycje słowników - internet).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk025SekcjeSprFinPoza()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 025 (Sekcje sprawozdania finansowego ew. pozaksięgowa).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk026RozliczeniaOkresZaliczki()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 026 (Rozliczenia. Okres zaliczki).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk027ZasobyLokaleCechaOpis()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 027 (Zasoby Lokale Cecha Opis).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk028RachunkiBankoweNrKontaNieIdentyfikowane()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 028 (Rachunki bankowe: NrKontaNieIdent).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk029RachunkiBankoweRejestrDokumentowNrKontaKoszty()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 029 (Rachunki bankowe: rejestr dokumentów, konto kosztów).", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk030DokumentyZewnetrzne()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 030 (Dokumenty zewnętrzne).", MsgBoxStyle.Information)
      End If
    End If

    ' Steps without a version gate run regardless of the application version.
    If lRet.BResult Then
      lRet = lObjDbVersion.Chk032AppEvents()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 032 (Zdarzenia systemowe).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk033KorektyVatDokumentowCzynszowych()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 033 (Korekty vat).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk034SkladnikiDlaLokaliTypDokumentuNaliczenia()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 034 (SkladnikiDlaLokali -> IdTypuDokumentuNaliczenia).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk035WzorceKsKwota()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 035 (WzorceKs_Typ_Kwota).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk036LokalPowierzchniaDod2()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 036 (Lokal_PowierzchniaDod2).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk037PowierzchniaDod2_PozycjeSlownikow_Bank_Email()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 037 (Lokal_PowierzchniaDod2_PozycjeSlownikow_Bank_email).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk039UserSmtpConfig()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 039 (tbUsers_SMTP).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk040DbVersionRemonty()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 040 (tbRemontyBudynkow WrPlan).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk041DbVersionSkladnikOpisDod()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 041 (tbSkladniki OpisDod).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk042DbVersionDokumentyCzynszowe_VIEW()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 042 (V_DOKUMENTY_CZYNSZOWE DataZdarzenia).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      lRet = lObjDbVersion.Chk043DbVersionPlanKontNrKontaKosztow4()
      If Not lRet.BResult Then lRet.MessageBox("Aktualizacja tabel 043 (tbKonta NrKonta4).", MsgBoxStyle.Information)
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "13" Then
        ' Steps run in the order they appear here, not in the order of the numbers in their names.
        ' Some v13 steps come after v14 ones further down.
        lRet = lObjDbVersion.Chk_v13_001DbVersionSprzedazMagazyn()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (sprzedaż / Magazyn)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      ' This v13-named step is gated on version 12, so it runs on the same builds as the 12-gated
      ' steps above.
      If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
        lRet = lObjDbVersion.Chk_v13_003DbVersionSsl()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Ssl)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "13" Then
        lRet = lObjDbVersion.Chk_v13_004DbVersiontbPozycjeDokumentowKasowychTresc()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (tbPozycjeDokumentowKasowychTresc)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "13" Then
        lRet = lObjDbVersion.Chk_v13_005DbVersionRozliczeniaStalaCena()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Rozliczenia_Stala_Cena)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "13" Then
        lRet = lObjDbVersion.Chk_v13_006DbVersionTowaryNrKontaMaNetto()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Sprzedaz_Towar_NrKontaMaNetto)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "13" Then
        lRet = lObjDbVersion.Chk_v13_007DbVersionRaportyKsTekst()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (RaportyKs Tekst)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      ' Inside each major-version block every step depends on the previous one. The first failure
      ' skips the rest of the block and all later blocks.
      If CInt(Left(Application.ProductVersion, 2)) >= "14" Then
        lRet = lObjDbVersion.Chk_v14_000DbVersionSekretariat()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Sekretariat)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "14" Then
        lRet = lObjDbVersion.Chk_v14_001DbVersionSekretariat()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Sekretariat, 001)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "13" Then
        ' Runs after the v14 Sekretariat steps even though its name is numbered lower.
        lRet = lObjDbVersion.Chk_v13_009_Formularze_Vat()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Formularze, 009)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "13" Then
        lRet = lObjDbVersion.Chk_v13_011_PozycjeSlownikow_EmailToSms()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (PozycjeSlownikow_EmailToSms, 011)", MsgBoxStyle.Information)
      End If
    End If

    If lRet.BResult Then
      If CInt(Left(Application.ProductVersion, 2)) >= "14" Then
        lRet = lObjDbVersion.Chk_v14_002_Budynki_DodPola()
        If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v14_002_Budynki_DodPola)", MsgBoxStyle.Information)
        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_003_Lokale_DodPola()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v14_003_Lokale_DodPola)", MsgBoxStyle.Information)
        End If
        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_004_PozSlCzlonk_DodPola()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v14_004_PozSlCzlonk_DodPola)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_005_Sekretariat_MultiDekretacja()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Sekretariat_MultiDekretacja, 005)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_006_KluczePodzialoweKosztow()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Klucze  podziałowe kosztów, 006)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_008_Jpk_Vat_GlobalConfig()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v14_008_Jpk_Vat_GlobalConfig)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_009_TypDokCz_VatOkres()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v14_009_TypDokCz_VatOkres)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_010_RodzDokSprz_VatOkres()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v14_010_RodzDokSprz_VatOkres)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_011_Glosowania()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v14_011_Głosowania)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_012_DokumentyElvonix()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v14_012_DokumentyElvonix)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v14_013_PozSlownikow_InfoLokal()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v14_013_PozycjeSlownikow_InfoLokal)", MsgBoxStyle.Information)
        End If
      End If
    End If

    If lRet.BResult Then
      ' The v15 block runs only on builds with a major version of 15 or higher, in the order
      ' written.
      If CInt(Left(Application.ProductVersion, 2)) >= "15" Then
        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_0_0()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (15.0.0)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_001_PozSlownikow_Sort()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (v15_001_PozSlownikow_Sort)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_Krs()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (v15_KRS)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_SprFinKrs()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (v15_SprFinKrs)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_SprFinKrs_IDPD()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_SprFinKrs_IDPD)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_010_KasaInfoDod()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_010_KasaInfoDod", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_013_FormularzeIndex()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_013_FormularzeIndex)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_014_NrKontaEksport()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_014_NrKontaEksport)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_015()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_015)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_016()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_016)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_017()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_017)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_018()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_018)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_021()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_021)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_022()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_022)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v15_024()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v15_024)", MsgBoxStyle.Information)
        End If
      End If
    End If

    If lRet.BResult Then
      ' Version 16 block. Its first step is skipped if anything earlier has failed.
      If CInt(Left(Application.ProductVersion, 2)) >= "16" Then
        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_0_JPK_V7()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_0_JPK_V7)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_0_JPK_V7_PodmiotPowiazany()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_0_JPK_V7_PodmiotPowiazany)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_5_PrzesylkiEmail()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_5_PrzesylkiEmail)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_8_SkladnikRozliczeniaWgMier()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_8_SkladnikRozliczeniaWgMier)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_9_LokaleDataKw()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_9_LokaleDataKw)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_15_UserStopka()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_15_UserStopka)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_20_DokKsiegowyVat()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_20_DokKsiegowyVat)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_21_JpkVat7_2()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_21_JpkVat7_2)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_23_Magazyn()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_23_Magazyn)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v16_24_SkladnikRozliczeniaDataOdDo()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v16_24_SkladnikRozliczeniaDataOdDo)", MsgBoxStyle.Information)
        End If
      End If
    End If

    If lRet.BResult Then
      ' Version 17 block, following the same chaining rule.
      If CInt(Left(Application.ProductVersion, 2)) >= "17" Then
        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_0_ObowiazaekInfEnergiaCieplna()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v17_0_ObowiazaekInfEnergiaCieplna)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_6()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v17_0_6)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_10_ImportWbCsv()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v17_10_ImportWbCsv)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_11_SwiadectwaEnergetyczne()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v17_11_SwiadectwaEnergetyczne)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_15_GlosowanieLink()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v17_15_GlosowanieLink)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_21_Ksef()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v17_21_K***)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_22_KorektyDokumentySprzedazyICzynszowe()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_22_KorektyDokumentySprzedazyICzynszowe", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_22_LokaleGlosow()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_22_LokaleGlosow", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_22_Lokale()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_22_Lokale", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_26_FormatyWbCsv()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_26_FormatyWbCsv", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_28_GlobalConfig_QrCode()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_28_GlobalConfig_QrCode", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_29_GlobalConfig()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_29_GlobalConfig", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_34_RaportyKs()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_34_RaportyKs", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_35_RaportyKs()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_35_RaportyKs", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_36_ZalacznikiRaportowKs()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_36_ZalacznikiRaportowKs", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v17_38_JPK_KR_PD_ZnacznikiKont()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja Chk_v17_38_JPK_KR_PD_ZnacznikiKont", MsgBoxStyle.Information)
        End If
      End If
    End If

    If lRet.BResult Then
      ' Version 18 block, the last group of upgrade steps before the version stamp.
      If CInt(Left(Application.ProductVersion, 2)) >= "18" Then
        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_SrodkiTrwale_Ksef()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_SrodkiTrwale)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_2_JPK_VAT_3()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_2_JPK_VAT_3)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_3_JPK_VAT_3_FV()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_3_JPK_VAT_3_FV)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_6_Ksef()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_6_Ksef)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_10_Ksef_Zwolnienie()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_10_Ksef_Zwolnienie)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_12_Ksef_ZwolnieniePrzepis()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_12_Ksef_ZwolnieniePrzepis)", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_14()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_14", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_15()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_15", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_16()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_16", MsgBoxStyle.Information)
        End If

        If lRet.BResult Then
          lRet = lObjDbVersion.Chk_v18_0_18()
          If Not lRet.BResult Then lRet.MessageBox("Aktualizacja (Chk_v18_0_18", MsgBoxStyle.Information)
        End If
      End If
    End If

    Dim lEvent As CAppEvent
    If lRet.BResult Then
      Try
        ' The configuration is re-read after the upgrades. The current product version is stored
        ' only when the status is Nieznana, Starsza or Blad. Errors in reading or saving are
        ' swallowed, and the Save result is ignored, so the stamp never changes lRet.
        lObjGlobalConfig = New CGlobalConfig(Me)
        Select Case lObjGlobalConfig.DbVersionStatus
          Case CGlobalConfig.eDbVersionStatus.Nieznana, CGlobalConfig.eDbVersionStatus.Starsza, CGlobalConfig.eDbVersionStatus.Blad
            ' The whole ProductVersion string is stored, not just the two-digit major part used
            ' for the gates.
            lObjGlobalConfig.DbVersion = Application.ProductVersion
            lObjGlobalConfig.Save()
        End Select
      Catch ex As Exception
      End Try
    End If

    Try
      If lRet.BResult Then
        ' A high-priority event records a successful upgrade run. Any failure while saving the
        ' event is ignored.
        lEvent = New CAppEvent(Me, CAppEvent.eType.DatabaseAct, CAppEvent.ePriority.High, "")
        lEvent.Save()
      Else
        ' On failure the event is raised one priority level higher and carries lRet(0) from the
        ' failed result.
        lEvent = New CAppEvent(Me, CAppEvent.eType.DatabaseAct, CAppEvent.ePriority.VeryHigh, lRet(0))
        lEvent.Save()
      End If
    Catch ex As Exception
    End Try

    lObjDbVersion = Nothing
    lObjSqlDatabaseTools = Nothing
    Return lRet
  End Function

#End Region

  ''' <summary>
  ''' A shortcut that builds a CAppEvent bound to this connection and returns the CRet from its
  ''' Save.
  ''' </summary>
  Friend Function AddAppEvent(ByVal lType As CAppEvent.eType, ByVal lPriority As CAppEvent.ePriority,
                              ByVal lStrDescription As String) As CRet
    Dim lObjAppEvent As New CAppEvent(Me, lType, lPriority, lStrDescription)

    AddAppEvent = lObjAppEvent.Save

  End Function

  ''' <summary>
  ''' Checks the licence against workstation usage. It starts from LicenseOwner.IsRegistered, and
  ''' only the checks below can replace that result with a failure.
  ''' </summary>
  Friend Function CheckIloscStanowisk() As CRet
    Dim lRet As New CRet
    Dim lObjDataTable As DataTable
    Dim lObjTerminalUser As CTerminalUser = Nothing

    ' Before version 14 the seat check runs only when this is successful. From 14 on, the checks
    ' below run even when it failed, and that failure is then returned as is.
    lRet = ObjApp.LicenseOwner.IsRegistered

    ' Builds before version 14 count today's distinct (UserType, ComputerName) pairs from the
    ' event log.
    If CInt(Left(Application.ProductVersion, 2)) < 14 Then
      If lRet.BResult Then
        ' Today is written as "yyyyMMdd" and compared with the stored UserDate text, so only
        ' today's events count.
        lObjDataTable = GetDataTableBySql("SELECT UserType, ComputerName FROM  tbAppEvents WHERE UserDate = '" &
                                          Format(Now(), "yyyyMMdd") & "' GROUP BY UserType, ComputerName ")

        ' A strict comparison. With IloscStanowisk 3, three distinct entries pass and four fail.
        If lObjDataTable.Rows.Count > ObjApp.LicenseOwner.IloscStanowisk Then
          lRet = New CRet(False, "Program jest używany na większej ilości stanowisk niż wykupiona licencja! " &
                          "Dalsza praca nie jest możliwa. W celu uruchomienia programu skontaktuj się ze sprzedawcą.")
        End If
      End If
    Else
      ' Session types other than the two handled here keep the CRet from IsRegistered.
      Select Case ObjApp.SessionType
        Case CApp.eSessionType.ComputerSession
          ' Counts distinct computers with UserType 0 that logged events today and compares the
          ' count with the licensed number of workstations, the same way as above.
          lObjDataTable = GetDataTableBySql("SELECT DISTINCT ComputerName FROM tbAppEvents " &
                                            "WHERE UserType = 0" &
                                            " AND UserDate = '" &
                                            Format(Now(), "yyyyMMdd") & "'")

          If lObjDataTable.Rows.Count > ObjApp.LicenseOwner.IloscStanowisk Then
            lRet = New CRet(False,
                            "Program jest używany na większej ilości stanowisk niż wykupiona licencja! " &
                            "Dalsza praca nie jest możliwa. W celu uruchomienia programu skontaktuj się ze sprzedawcą.")
          End If

        Case CApp.eSessionType.TerminalSession
          lObjTerminalUser =
            ObjApp.LicenseOwner.TerminalUsers.Item(SystemInformation.ComputerName & "\" & SystemInformation.UserName)

          ' A listed user must also pass its own registration check. An unregistered or missing
          ' user fails with a coded message that includes the product version.
          If Not IsNothing(lObjTerminalUser) Then
            If Not lObjTerminalUser.IsRegistered.BResult Then
              lRet = New CRet(False, "Błąd (Cx00006000). Pro Norsarix Księgowość SM/WM, Wersja: " & Application.ProductVersion)
            End If
          Else
            lRet = New CRet(False, "Błąd (Cx00006001). Pro Norsarix Księgowość SM/WM, Wersja: " & Application.ProductVersion)
          End If
      End Select
    End If

    Return lRet
  End Function





End Class
