' Manages the configuration database and maps several data tables to objects. CMainConfig keeps
' the logon data for the configuration database and can create that database. It opens and closes
' its CDb connection with that data. FillConfig runs numbered schema checks, loads license owner
' row 1, and checks the external-documents database when that feature is on. COkresEwidencji and
' COkresyEwidencji map yearly periods of a register and their collection, and COsiedle maps an
' estate, saves its buildings with it and sums values over buildings, premises or SQL aggregates.
' CParametryKsiegowaniaNoty copies posting parameters from an interest document.
Imports PVCryptEngine

Public Class CMainConfig
  Inherits CBaseDbObjectItem

  ''' <summary>
  ''' Name of the configuration database. It also builds the script file name in CreateDatabase and
  ''' is excluded from the data database list.
  ''' </summary>
  Private Const V_CFG_DATABASENAME As String = "PVKsiegiCfg"
  Private Const V_SQL_INSTANCENAME As String = "PV"
  ''' <summary>
  ''' Prefix of per-year data database names, which GetExistingDatabasesSymbols parses as prefix,
  ''' symbol, one separator character and a four-digit year.
  ''' </summary>
  Public Const V_DATA_DATABASENAME As String = "PVKsiegi_"

  ''' <summary>
  ''' Default logon data used by OpenConnection until CreateDatabase replaces it through the
  ''' LogOnInfo setter.
  ''' </summary>
  Private mvarLogOnInfo As New CLogOnInfo("MainConfig", V_SQL_INSTANCENAME, V_CFG_DATABASENAME, "sa", "<password>")
  ''' <summary>
  ''' Set by FillConfig; the LicenseOwner property creates an empty owner when this is still
  ''' Nothing.
  ''' </summary>
  Private mvarLicenseOwner As CLicenseOwner


  ''' <summary>
  ''' Creates its own CDb; the public constructor chains here and then replaces it with the caller's
  ''' CDb.
  ''' </summary>
  Friend Sub New()
    mvarDb = Nothing
    mvarDb = New CDb
  End Sub

  Public Sub New(lObjDb As CDb)
    Me.New
    mvarDb = lObjDb
  End Sub

  Protected Overrides Function TableName() As String
    Return "tb"
  End Function

  Protected Overrides Function InnerName() As String
    Return "CMainConfig"
  End Function

  ''' <summary>
  ''' Builds configuration logon data from the admin's computer and server with the fixed database
  ''' name and user, then runs the creation script found in the application startup folder. Only on
  ''' success is the new logon data saved and adopted, so a failure leaves LogOnInfo unchanged.
  ''' </summary>
  Friend Function CreateDatabase(lObjAdminLogOnInfo As CLogOnInfo) As CRet
    Dim mObjRet As New CRet
    Dim mObjDatabaseTools As New CDatabaseTools

    ' inicjalizacja bazy konfiguracji
    Dim mObjCfgLogOnInfo As New CLogOnInfo("MainConfig")
    mObjCfgLogOnInfo.ComputerName = lObjAdminLogOnInfo.ComputerName
    mObjCfgLogOnInfo.ServerName = lObjAdminLogOnInfo.ServerName
    mObjCfgLogOnInfo.DatabaseName = V_CFG_DATABASENAME
    mObjCfgLogOnInfo.UserName = "PVKsiegiUser"
    mObjCfgLogOnInfo.Password = "<password>"
    ' +++++++++++++++++++++++++++++++++++++++ UWAGA!!!!! +++++++++++++++++++++++++++++++++++++++++++
    ' jakakolwiek zmiana danych logowania powinna być przetestowana

    mObjRet = mObjDatabaseTools.CreateConfigDatabase(lObjAdminLogOnInfo, mObjCfgLogOnInfo, Application.StartupPath & "\" & V_CFG_DATABASENAME & "_SqlScript.xml")

    ' zapisz dane logowania do bazy konfiguracji
    If mObjRet.BResult Then
      mObjCfgLogOnInfo.Save()
      Me.LogOnInfo = mObjCfgLogOnInfo
    End If

    Return mObjRet

  End Function

  ''' <summary>
  ''' Runs the eight numbered configuration schema checks in order on the current connection. Each
  ''' check runs only while the previous result reports success. The first failure is replaced by a
  ''' generic message carrying its step number, and all later steps are skipped, e.g. a failing 003
  ''' returns message (003) without trying 004 to 008.
  ''' </summary>
  Friend Function CheckCfgDatabaseVersion() As CRet
    Dim mObjRet As New CRet
    Dim mObjDatabaseTools As New CSqlDatabaseTools(mvarDb.Cnn)
    Dim mObjCfgDatabaseVersion As New CCfgDatabaseVersion(mObjDatabaseTools)

    If mObjRet.BResult Then
      mObjRet = mObjCfgDatabaseVersion.Chk001_INet()

      If Not mObjRet.BResult Then
        mObjRet = New CRet(False, "Błąd przy aktualizacji bazy konfiguracji! (001)")
      End If
    End If

    If mObjRet.BResult Then
      mObjRet = mObjCfgDatabaseVersion.Chk002_DokZewn()

      If Not mObjRet.BResult Then
        mObjRet = New CRet(False, "Błąd przy aktualizacji bazy konfiguracji! (002)")
      End If
    End If

    If mObjRet.BResult Then
      mObjRet = mObjCfgDatabaseVersion.Chk003_IloscStanowisk()

      If Not mObjRet.BResult Then
        mObjRet = New CRet(False, "Błąd przy aktualizacji bazy konfiguracji! (003)")
      End If
    End If

    If mObjRet.BResult Then
      mObjRet = mObjCfgDatabaseVersion.Chk004_SmtpClient()

      If Not mObjRet.BResult Then
        mObjRet = New CRet(False, "Błąd przy aktualizacji bazy konfiguracji! (004)")
      End If
    End If

    If mObjRet.BResult Then
      mObjRet = mObjCfgDatabaseVersion.Chk005_GlobalEvents()

      If Not mObjRet.BResult Then
        mObjRet = New CRet(False, "Błąd przy aktualizacji bazy konfiguracji! (005)")
      End If
    End If

    If mObjRet.BResult Then
      mObjRet = mObjCfgDatabaseVersion.Chk006_TerminalUsers()

      If Not mObjRet.BResult Then
        mObjRet = New CRet(False, "Błąd przy aktualizacji bazy konfiguracji! (006)")
      End If
    End If

    If mObjRet.BResult Then
      mObjRet = mObjCfgDatabaseVersion.Chk007_SFKrs()

      If Not mObjRet.BResult Then
        mObjRet = New CRet(False, "Błąd przy aktualizacji bazy konfiguracji! (007)")
      End If
    End If

    If mObjRet.BResult Then
      mObjRet = mObjCfgDatabaseVersion.Chk008_GlosyAllElvonix()

      If Not mObjRet.BResult Then
        mObjRet = New CRet(False, "Błąd przy aktualizacji bazy konfiguracji! (008)")
      End If
    End If

    mObjDatabaseTools = Nothing
    mObjCfgDatabaseVersion = Nothing

    Return mObjRet
  End Function

  ''' <summary>
  ''' Works only when the license owner has DokZewn set to Yes; otherwise the freshly created result
  ''' is returned untouched. It uses a separate temporary CDb opened with the owner's
  ''' DokZewnLogOnInfo, so the main connection in mvarDb is not touched. That temporary connection
  ''' is closed only when it was opened.
  ''' </summary>
  Friend Function CheckDokZewnDatabaseVersion() As CRet
    Dim mObjRet As New CRet

    Dim mObjDatabaseTools As CSqlDatabaseTools
    Dim mObjDokZewnDatabaseVersion As CDokZewnDatabaseVersion
    Dim mObjTmpDb As CDb

    ' Reads through the LicenseOwner property, which yields an empty owner if FillConfig has not
    ' loaded one yet.
    If LicenseOwner.DokZewn = CApp.YesNo.Yes Then
      mObjTmpDb = New CDb
      mObjRet = mObjTmpDb.OpenSqlConnection(LicenseOwner.DokZewnLogOnInfo)
      If mObjRet.BResult Then
        mObjDatabaseTools = New CSqlDatabaseTools(mObjTmpDb.Cnn)
        mObjDokZewnDatabaseVersion = New CDokZewnDatabaseVersion(mObjDatabaseTools)

        If mObjRet.BResult Then
          mObjRet = mObjDokZewnDatabaseVersion.Chk001_Create_Fields()

          If Not mObjRet.BResult Then
            mObjRet = New CRet(False, "Błąd przy sprawdzaniu bazy danych dokumentów zewnętrznych! (001)")
          End If
        End If

        mObjTmpDb.CloseSqlConnection()
      Else
        ' Connection failure replaces the connection result with a message naming the
        ' external-documents database.
        mObjRet = New CRet(False, "Nie można połączyć się z bazą danych dokumentów zewnętrznych! (CheckDokZewnDatabaseVersion)")
      End If
    End If

    mObjTmpDb = Nothing
    mObjDatabaseTools = Nothing
    mObjDokZewnDatabaseVersion = Nothing

    Return mObjRet
  End Function

  ''' <summary>
  ''' Uses the current LogOnInfo, either the default or the one adopted by CreateDatabase.
  ''' </summary>
  Friend Function OpenConnection() As CRet
    Dim mObjRet As New CRet

    mObjRet = mvarDb.OpenSqlConnection(Me.LogOnInfo)

    Return mObjRet
  End Function

  Friend Function CloseConnection() As CRet
    Dim mObjRet As New CRet
    mObjRet = mvarDb.CloseSqlConnection()
    Return mObjRet
  End Function

  ''' <summary>
  ''' Does nothing while mvarDb is not connected. Otherwise it runs the configuration schema checks
  ''' first, then loads license owner row 1. When that owner reports Id 1 and DokZewn Yes, the
  ''' result of the external-documents check replaces the earlier result.
  ''' </summary>
  Friend Function FillConfig() As CRet
    Dim mObjRet As New CRet

    If mvarDb.Connected Then
      mObjRet = CheckCfgDatabaseVersion()

      Me.mvarLicenseOwner = New CLicenseOwner
      Me.mvarLicenseOwner.Fill(1)
      If Me.mvarLicenseOwner.Id = 1 And Me.mvarLicenseOwner.DokZewn = CApp.YesNo.Yes Then
        mObjRet = CheckDokZewnDatabaseVersion()
      End If
    End If

    Return mObjRet
  End Function


  ''' <summary>
  ''' Probes for the data schema by reading one row of tbEwidencje. Only a Nothing table counts as
  ''' failure, so an empty table still reports that the database exists.
  ''' </summary>
  Friend Function ExistDatabase() As CRet
    Dim mObjRet As New CRet
    Dim lDataTable As DataTable

    If mObjRet.BResult Then
      lDataTable = mvarDb.GetDataTableBySql("SELECT TOP 1 * FROM tbEwidencje")
      If IsNothing(lDataTable) Then
        mObjRet = New CRet(False)
      End If
    End If

    Return mObjRet
  End Function


  ''' <summary>
  ''' Copies the server name and credentials but leaves the database name empty, so the probe tests
  ''' the server alone. It first tries to start a matching local service. On success the connection
  ''' is closed again, leaving mvarDb closed.
  ''' </summary>
  Friend Function ExistSqlServer(lObjLogOnInfo As CLogOnInfo) As CRet
    Dim mObjRet As New CRet
    Dim mObjTmpLogOnInfo As New CLogOnInfo("")

    ' dane logowania do serwera bez wskazania bazy
    mObjTmpLogOnInfo.ComputerName = lObjLogOnInfo.ComputerName
    mObjTmpLogOnInfo.ServerName = lObjLogOnInfo.ServerName
    mObjTmpLogOnInfo.DatabaseName = ""
    mObjTmpLogOnInfo.UserName = lObjLogOnInfo.UserName
    mObjTmpLogOnInfo.Password = lObjLogOnInfo.Password

    RunSqlServer(mObjTmpLogOnInfo)

    mObjRet = mvarDb.OpenSqlConnection(mObjTmpLogOnInfo)
    If mObjRet.BResult Then
      mvarDb.CloseSqlConnection()
    End If

    Return mObjRet
  End Function

  ''' <summary>
  ''' Searches local Windows services for MSSQL$ followed by the server name, compared
  ''' case-insensitively, e.g. ServerName "pv" matches service "MSSQL$PV". A stopped match is
  ''' started and the thread then blocks for 30 seconds. Any exception, such as missing rights, is
  ''' swallowed, so the caller simply goes on to the connection attempt.
  ''' </summary>
  Private Sub RunSqlServer(lObjLogOnInfo As CLogOnInfo)
    Dim mObjServices() As ServiceProcess.ServiceController
    Dim mObjService As ServiceProcess.ServiceController

    Try
      mObjServices = ServiceProcess.ServiceController.GetServices()
      If Not IsNothing(mObjServices) Then
        For Each mObjService In mObjServices
          If UCase(mObjService.ServiceName) = ("MSSQL$" & UCase(lObjLogOnInfo.ServerName)) Then
            If mObjService.Status <> ServiceProcess.ServiceControllerStatus.Running Then
              mObjService.Start()
              System.Threading.Thread.Sleep(30000)
            End If
          End If
        Next
      End If
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Lists server databases with sp_databases and keeps names that start with the data prefix, are
  ''' not the configuration database and end in four digits above 2000. For each kept name it
  ''' returns the symbol between the prefix and the year. Names failing any test are skipped
  ''' silently.
  ''' </summary>
  Friend Function GetExistingDatabasesSymbols() As Collections.Specialized.StringCollection
    Dim mDataTable As DataTable
    Dim mDataRow As DataRow
    Dim mStrSymbol As String
    Dim mCollDatabases As New Collections.Specialized.StringCollection

    mDataTable = mvarDb.GetDataTableBySql("EXEC sp_databases")
    For Each mDataRow In mDataTable.Rows

      If Left(CStr(mDataRow("DATABASE_NAME")), Len(V_DATA_DATABASENAME)) = V_DATA_DATABASENAME _
        And mDataRow("DATABASE_NAME") <> V_CFG_DATABASENAME Then
        ' sprawdzic czy 4 ostatnie cyfry baz danych to liczby
        If IsNumeric(Right(CStr(mDataRow("DATABASE_NAME")), 4)) Then
          If CInt(Right(mDataRow("DATABASE_NAME"), 4)) > 2000 Then
            ' The length leaves out the prefix, the four-digit year and one separator character,
            ' e.g. "PVKsiegi_ABC_2015" has 17 characters, 17 - (5 + 9) = 3, and Mid from position
            ' 10 yields "ABC".
            mStrSymbol = Mid(mDataRow("DATABASE_NAME"), Len(V_DATA_DATABASENAME) + 1, Len(mDataRow("DATABASE_NAME")) - (5 + Len(V_DATA_DATABASENAME)))
            mCollDatabases.Add(mStrSymbol)
          End If
        End If
      End If
    Next

    Return mCollDatabases
  End Function

  Friend Property LogOnInfo() As CLogOnInfo
    Get
      Return mvarLogOnInfo
    End Get
    Set(ByVal value As CLogOnInfo)
      mvarLogOnInfo = value
    End Set
  End Property

  Friend ReadOnly Property CfgDatabaseName() As String
    Get
      Return V_CFG_DATABASENAME
    End Get
  End Property

  ''' <summary>
  ''' Lazily creates an empty owner so callers never get Nothing, even before FillConfig runs.
  ''' </summary>
  Friend ReadOnly Property LicenseOwner() As CLicenseOwner
    Get
      If IsNothing(mvarLicenseOwner) Then
        mvarLicenseOwner = New CLicenseOwner
      End If

      Return mvarLicenseOwner
    End Get
  End Property
End Class

''' <summary>
''' Maps one row of tbOkresyEwidencji, a year (Rok) belonging to a parent CEwidencja referenced by
''' IdEwidencji.
''' </summary>
Public Class COkresEwidencji
  Inherits CBaseDbObject

  Private mvarRok As Short = 0

  ''' <summary>
  ''' Takes the shared configuration connection by default; the other constructors chain here and
  ''' may then override Db or Parent.
  ''' </summary>
  Friend Sub New()
    MyBase.New()
    mvarDb = Nothing
    mvarDb = ObjApp.MainConfig.Db
  End Sub

  Public Sub New(lObjDb As CDb)
    Me.New()
    mvarDb = lObjDb
  End Sub

  ''' <summary>
  ''' An id of zero or less leaves the object unfilled, as a new period.
  ''' </summary>
  Friend Sub New(lInt32Id As Integer)
    Me.New()
    If lInt32Id > 0 Then
      Me.Fill(lInt32Id)
    End If
  End Sub

  Friend Sub New(lObjParent As CBaseDbObject)
    Me.New()
    Parent = lObjParent
  End Sub

  Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
    Me.New()
    Parent = lObjParent
    If lInt32Id > 0 Then
      Me.Fill(lInt32Id)
    End If
  End Sub

  Protected Overrides Function TableName() As String
    TableName = "tbOkresyEwidencji"
  End Function

  Protected Overrides Function InnerName() As String
    InnerName = "COkresEwidencji"
  End Function

  Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdEwidencji")
    lTbFields.Add("Rok")
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
    Dim mObjSimpleCr As New CSimpleCr
    MyBase.SetSqlParams(lObjCmd, lCommandType)

    Select Case lCommandType
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        ' Insert and update require Parent to be a CEwidencja, because its Id is written as
        ' IdEwidencji.
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdEwidencji", DirectCast(Me.Parent, CEwidencja).Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Rok", mvarRok))
    End Select
  End Sub

  Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
    MyBase.FillObjectFromDb(lObjRow)

    ' A period loaded without a parent gets a CEwidencja on the same Db, filled from IdEwidencji,
    ' so later saves can read the parent's Id.
    If IsNothing(Me.Parent) Then
      Me.Parent = New CEwidencja(Me.Db)
      Me.Parent.Fill(CInt(lObjRow("IdEwidencji")))
    End If

    mvarRok = CShort(lObjRow("Rok"))
  End Sub

  Friend Property Rok() As Short
    Get
      Return mvarRok
    End Get
    Set(ByVal value As Short)
      mvarRok = value
    End Set
  End Property

  ''' <summary>
  ''' The year as text, e.g. Rok 2015 gives "2015".
  ''' </summary>
  Public Overrides Function ToText() As String
    Return CStr(mvarRok)
  End Function

End Class

''' <summary>
''' Collection of the periods of one CEwidencja, loaded by IdEwidencji on the shared configuration
''' connection and ordered by Rok.
''' </summary>
Public Class COkresyEwidencji
  Inherits CBaseDbCollection

  Friend Sub New(lObjParent As CEwidencja)

    MyBase.New(lObjParent)
    mvarDb = Nothing
    mvarDb = ObjApp.MainConfig.Db

  End Sub

  Protected Overrides ReadOnly Property ParentFieldName() As String
    Get
      Return "IdEwidencji"
    End Get
  End Property

  Protected Overrides Function InnerName() As String
    InnerName = "COkresyEwidencji"
  End Function

  Protected Overrides Function TableName() As String
    TableName = "tbOkresyEwidencji"
  End Function

  ''' <summary>
  ''' Builds each item with the collection's parent before filling it, so the item does not have to
  ''' load its own CEwidencja.
  ''' </summary>
  Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject

    Dim mObjOkresEwidencji As CBaseDbObject
    mObjOkresEwidencji = New COkresEwidencji(lObjParent)
    mObjOkresEwidencji.Fill(lIntId)

    Return mObjOkresEwidencji

  End Function

  ''' <summary>
  ''' Unlike the id overload, the item is created without a parent and filled only from the XML
  ''' element.
  ''' </summary>
  Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
    Dim mObjOkresEwidencji As COkresEwidencji
    mObjOkresEwidencji = New COkresEwidencji
    mObjOkresEwidencji.FillObjectFromXml(lObjXmlElement)

    Return mObjOkresEwidencji
  End Function

  Protected Overrides Function OrderBy() As String
    OrderBy = "ORDER BY Rok"
  End Function

  ''' <summary>
  ''' Linear search over the loaded items; returns the first period with the given year, which is
  ''' the first in Rok order, or Nothing.
  ''' </summary>
  Friend Function ItemByRok(lRok As Short) As COkresEwidencji
    Dim bObjOkresEwidencji As COkresEwidencji

    For Each bObjOkresEwidencji In Me
      If bObjOkresEwidencji.Rok = lRok Then
        Return bObjOkresEwidencji
      End If
    Next

    Return Nothing

  End Function
End Class

''' <summary>
''' Maps one row of tbOsiedla with its UniId and owns the estate's CBudynki collection, which it
''' saves together with the estate.
''' </summary>
Public Class COsiedle
  Inherits CBaseDbItemSort

  ''' <summary>
  ''' Kept unfilled until first read through the Budynki property.
  ''' </summary>
  Private mvarBudynki As CBudynki 'local copy

  Friend Sub New()
    mvarBudynki = New CBudynki(Me)
  End Sub

  ''' <summary>
  ''' The collection is created again after Db is assigned so it is built for the caller's
  ''' connection.
  ''' </summary>
  Public Sub New(lObjDb As CDb)
    Me.New()
    Db = lObjDb
    mvarBudynki = New CBudynki(Me)
  End Sub

  Friend Sub New(lInt32Id As Integer)
    Me.New()
    If lInt32Id > 0 Then
      Me.Fill(lInt32Id)
    End If
  End Sub

  Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
    Me.New()
    Parent = lObjParent
    If lInt32Id > 0 Then
      Me.Fill(lInt32Id)
    End If
  End Sub

  Protected Overrides Function TableName() As String
    Return "tbOsiedla"
  End Function

  Public Overrides Function FriendName() As String
    Return "Osiedle"
  End Function


  Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("UniId")
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)

    Select Case lCommandType
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UniId", UniId))
    End Select
  End Sub


  ''' <summary>
  ''' Recreates the building collection so the next Budynki read fetches the buildings for the id
  ''' just loaded, not stale ones.
  ''' </summary>
  Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
    MyBase.FillObjectFromDb(lObjRow)

    UniId = CInt(lObjRow("UniId"))

    mvarBudynki = New CBudynki(Me)
  End Sub

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  'CBaseDbObject BeforeUpdate
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

  Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
    Dim mObjRet As New CRet
    ' On insert a new UniId is taken from GetNewMaxId, except when Tag is "IMPORT_FROM_LAST_YEAR",
    ' where the carried-over UniId is kept. On delete the building collection is cleared and saved
    ' before the estate row goes, and a failing save is returned.
    Select Case e
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
        If mObjRet.BResult And Tag <> "IMPORT_FROM_LAST_YEAR" Then
          UniId = GetNewMaxId("UniId", "")
        End If

      Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
        If mObjRet.BResult Then
          Budynki.Clear()
          mObjRet = Budynki.Save()
        End If
    End Select

    Return mObjRet

  End Function

  ''' <summary>
  ''' After insert or update, buildings are saved only when there are items or deleted items. Parent
  ''' is set back to this estate first, so after an insert the buildings see the estate's new
  ''' record. Reading Budynki here may load the collection first.
  ''' </summary>
  Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
    Dim mObjRet As New CRet
    Select Case e
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        If mObjRet.BResult Then
          If Budynki.Count > 0 Or Budynki.DeletedItems.Count > 0 Then
            Budynki.Parent = Me
            mObjRet = Budynki.Save()
          End If
        End If
    End Select

    Return mObjRet
  End Function


  Public Overrides ReadOnly Property UniObjectType As CBaseDbObject.eUniObjectType
    Get
      Return CBaseDbObject.eUniObjectType.Osiedle
    End Get
  End Property

  ''' <summary>
  ''' The getter fills the collection on first access; the setter makes this estate the parent of
  ''' the assigned collection.
  ''' </summary>
  Friend Property Budynki() As CBudynki 'property value
    Get
      If Not mvarBudynki.Filled Then
        mvarBudynki.FillCollection()
      End If
      Return mvarBudynki
    End Get
    Set(ByVal value As CBudynki)
      mvarBudynki = value
      mvarBudynki.Parent = Me
    End Set
  End Property

  ''' <summary>
  ''' With WrKluczaKosztowBudynku it sums the building values. Every other key walks all premises of
  ''' all buildings and sums the chosen field; IloscLokali counts premises, e.g. buildings with 3
  ''' and 2 premises give 5. Keys not listed add nothing, so they return 0.
  ''' </summary>
  Friend Function GetWartosc(lKlucz As CWzorzecKosztow.eKlucz) As Decimal
    Dim lWartosc As Decimal = 0
    Dim lBudynek As CBudynek

    Select Case lKlucz
      Case CWzorzecKosztow.eKlucz.WrKluczaKosztowBudynku
        For Each lBudynek In Budynki
          lWartosc = lWartosc + lBudynek.WrKluczaKosztow
        Next

      Case Else
        Dim lLokal As CLokal

        For Each lBudynek In Budynki
          For Each lLokal In lBudynek.Lokale
            Select Case lKlucz
              Case CWzorzecKosztow.eKlucz.Powierzchnia
                lWartosc = lWartosc + lLokal.Powierzchnia
              Case CWzorzecKosztow.eKlucz.PowierzchniaDod
                lWartosc = lWartosc + lLokal.PowierzchniaDod
              Case CWzorzecKosztow.eKlucz.PowierzchniaDod2
                lWartosc = lWartosc + lLokal.PowierzchniaDod2
              Case CWzorzecKosztow.eKlucz.UdzialWNieruchomosci
                lWartosc = lWartosc + lLokal.Udzial
              Case CWzorzecKosztow.eKlucz.IloscOsob
                lWartosc = lWartosc + lLokal.IloscOsob
              Case CWzorzecKosztow.eKlucz.IloscLokali
                lWartosc = lWartosc + 1
              Case Else
            End Select

          Next

        Next
    End Select
    Return lWartosc

  End Function

  ''' <summary>
  ''' Sums the hours of faults whose performer is a dictionary entry of type PracownicyTechn,
  ''' removed within the period's MinDate to MaxDate inclusive, in buildings of this estate. The
  ''' dates go in as parameters and the ids are concatenated into the text. A NULL sum, meaning no
  ''' matching rows, returns 0.
  ''' </summary>
  Friend Function GetIloscGodzinKonserwatorowUsterki(lObjOkres As COkres) As Decimal
    Dim mWartosc As Decimal = 0

    Dim mDataTable As DataTable
    Dim mDataRow As DataRow

    Dim mCSqlCommand As New CSqlCommand

    mCSqlCommand.Command = "SELECT SUM(tbUsterki.IloscGodzin) AS IloscGodzin"
    mCSqlCommand.From = "FROM  tbUsterki INNER JOIN tbPozycjeSlownikow ON tbUsterki.IdWykonawcy = tbPozycjeSlownikow.Id " & _
                                         "INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id " & _
                                         "INNER JOIN tbBudynki ON tbUsterki.IdBudynku = tbBudynki.Id"

    mCSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.PracownicyTechn)
    mCSqlCommand.WhereItems.Add("tbUsterki.DataUsun >= @DataOd")
    mCSqlCommand.WhereItems.Add("tbUsterki.DataUsun <= @DataDo")
    mCSqlCommand.WhereItems.Add("tbBudynki.IdOsiedla = " & Id)

    mCSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", lObjOkres.MinDate()))
    mCSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", lObjOkres.MaxDate()))

    mDataTable = Db.GetDataTable(mCSqlCommand)
    If mDataTable.Rows.Count > 0 Then
      mDataRow = mDataTable.Rows(0)

      If Not IsDBNull(mDataRow("IloscGodzin")) Then
        mWartosc = CDec(mDataRow("IloscGodzin"))
      End If
    End If

    Return mWartosc
  End Function

  ''' <summary>
  ''' Sums WrNetto of the given component's positions on rent documents of the given period whose
  ''' document type has Zaliczka set to Yes and whose premises lie in buildings of this estate. A
  ''' NULL sum returns 0.
  ''' </summary>
  Friend Function GetWartosc(lObjOkres As COkres, lObjSkladnik As CSkladnik) As Decimal
    Dim mWartosc As Decimal = 0

    Dim mDataTable As DataTable
    Dim mDataRow As DataRow

    Dim mCSqlCommand As New CSqlCommand

    mCSqlCommand.Command = "SELECT SUM(tbPozycjeDokumentowCzynszowych.WrNetto) AS WrNetto "
    mCSqlCommand.From = "FROM tbDokumentyCzynszowe " & _
                               "INNER JOIN tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego " & _
                               "INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id " & _
                               "INNER JOIN tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id " & _
                               "INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id"

    mCSqlCommand.WhereItems.Add("tbDokumentyCzynszowe.IdOkresu = " & lObjOkres.Id)
    mCSqlCommand.WhereItems.Add("tbPozycjeDokumentowCzynszowych.IdSkladnika = " & lObjSkladnik.Id)
    mCSqlCommand.WhereItems.Add("tbTypyDokumentowCzynszowych.Zaliczka = " & CApp.YesNo.Yes)
    mCSqlCommand.WhereItems.Add("tbBudynki.IdOsiedla = " & Me.Id)

    mDataTable = Db.GetDataTable(mCSqlCommand)
    If mDataTable.Rows.Count > 0 Then
      mDataRow = mDataTable.Rows(0)

      If Not IsDBNull(mDataRow("WrNetto")) Then
        mWartosc = mWartosc + mDataRow("WrNetto")
      End If
    End If

    Return mWartosc
  End Function

End Class

''' <summary>
''' Holds posting parameters for an interest note; the fields keep their defaults of Now or empty
''' text until the constructor copies values in.
''' </summary>
Public Class CParametryKsiegowaniaNoty

  Private mvarDataDokumentu As Date = Now
  Private mvarDataZdarzenia As Date = Now
  Private mvarTerminPlatnosci As Date = Now
  Private mvarNrDokumentu As String = ""
  Private mvarTresc As String = ""

  Private mvarNrKonta As String = ""

  Private mvarOkres As New COkres

  Private mvarDokumentOdsetkowy As CBaseDokumentOdsetkowy

  Friend Sub New(lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy, lObjOkres As COkres, lTypEwidencji As CEwidencja.eTypEwidencji)
    mvarDataDokumentu = lObjDokumentOdsetkowy.DataDokumentu
    mvarDataZdarzenia = lObjDokumentOdsetkowy.DataZdarzenia
    ' The payment term is taken from the document date, so it starts equal to DataDokumentu.
    mvarTerminPlatnosci = lObjDokumentOdsetkowy.DataDokumentu

    Me.Okres = lObjOkres

    Me.NrDokumentu = lObjDokumentOdsetkowy.NrDokumentu
    Me.Tresc = lObjDokumentOdsetkowy.Tresc

    ' The interest credit account is set only for the Ksiegi and Pozaksiegowa register
    ' types. For any other type NrKonta stays an empty string.
    Select Case lTypEwidencji
      Case CEwidencja.eTypEwidencji.Ksiegi
        Me.NrKonta = lObjDokumentOdsetkowy.Konto.NrKontaMaOdsetek
      Case CEwidencja.eTypEwidencji.Pozaksiegowa
        Me.NrKonta = lObjDokumentOdsetkowy.Konto.NrKontaMaOdsetek
      Case Else
    End Select

    ' Keeps a reference to the source document so callers can reach it through DokumentOdsetkowy.
    mvarDokumentOdsetkowy = lObjDokumentOdsetkowy
  End Sub

  Friend Property Okres() As COkres
    Get
      Return mvarOkres
    End Get
    Set(ByVal value As COkres)
      mvarOkres = value
    End Set
  End Property

  Friend Property DataDokumentu() As Date
    Get
      Return mvarDataDokumentu
    End Get
    Set(ByVal value As Date)
      mvarDataDokumentu = value
    End Set
  End Property

  Friend Property DataZdarzenia() As Date
    Get
      Return mvarDataZdarzenia
    End Get
    Set(ByVal value As Date)
      mvarDataZdarzenia = value
    End Set
  End Property

  Friend Property TerminPlatnosci() As Date
    Get
      Return mvarTerminPlatnosci
    End Get
    Set(ByVal value As Date)
      mvarTerminPlatnosci = value
    End Set
  End Property

  Friend Property NrDokumentu() As String
    Get
      Return mvarNrDokumentu
    End Get
    Set(ByVal value As String)
      mvarNrDokumentu = value
    End Set
  End Property

  Friend Property Tresc() As String
    Get
      Return mvarTresc
    End Get
    Set(ByVal value As String)
      mvarTresc = value
    End Set
  End Property

  Friend Property NrKonta() As String
    Get
      Return mvarNrKonta
    End Get
    Set(ByVal value As String)
      mvarNrKonta = value
    End Set
  End Property

  Friend ReadOnly Property DokumentOdsetkowy() As CBaseDokumentOdsetkowy
    Get
      Return mvarDokumentOdsetkowy
    End Get
  End Property
End Class
