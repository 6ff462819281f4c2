''' <summary>
''' Persists event records in tbGlobalEvents through CBaseDbObject. The field initializers capture
''' the current date, Windows user, session kind and computer name when the object is created.
''' SetSqlFields names the columns, SetSqlParams binds a matching @ parameter for each of them on
''' insert and update, and FillObjectFromDb overwrites every field from a loaded row. Description is
''' cut to 255 characters and Sygnatura to 100 when set through code.
''' </summary>
Public Class CGlobalEvent
  Inherits CBaseDbObject

  ''' <summary>
  ''' Stored as an eight-digit year-month-day string rather than a Date. It is later replaced by the
  ''' database value on load.
  ''' </summary>
  Private mvarUserDate As String = Format(Now, "yyyyMMdd")
  Private mvarUserName As String = SystemInformation.UserName
  ''' <summary>
  ''' IIf evaluates both branches and returns Object, which is implicitly converted back to
  ''' eUserType. TerminalSession is chosen when the process runs in a terminal server session.
  ''' </summary>
  Private mvarUserType As eUserType = IIf(SystemInformation.TerminalServerSession, eUserType.TerminalSession, eUserType.ComputerSession)
  Private mvarComputerName As String = SystemInformation.ComputerName
  Private mvarType As eType = eType.None
  Private mvarPriority As ePriority = ePriority.None
  Private mvarDescription As String = ""
  Private mvarSygnatura As String = ""

  ''' <summary>
  ''' Uses the main configuration's database. The Nothing assignment is immediately replaced.
  ''' </summary>
  Friend Sub New()
    mvarDb = Nothing

    mvarDb = ObjApp.MainConfig.Db
  End Sub

  ''' <summary>
  ''' This is the only constructor that takes its database from the caller. The Id and type
  ''' constructors chain to the parameterless one, so they always use ObjApp.MainConfig.Db.
  ''' </summary>
  Public Sub New(lObjDb As CDb)
    MyBase.new(lObjDb)
  End Sub

  Friend Sub New(lInt32Id As Integer)
    MyClass.new()
    ' An Id of zero or below leaves a new, unsaved event with the captured defaults; a positive Id
    ' loads that row.
    If lInt32Id > 0 Then
      Fill(lInt32Id)
    End If
  End Sub

  Friend Sub New(ByVal lType As eType, ByVal lPriority As ePriority, lStrDescription As String)
    MyClass.New()
    mvarType = lType
    mvarPriority = lPriority
    ' Applies the same 255-character cut as the Description setter, because the field is assigned
    ' directly rather than through the property.
    mvarDescription = Left(lStrDescription, 255)
  End Sub

  Protected Overrides Function TableName() As String
    Return "tbGlobalEvents"
  End Function

  Public Overrides Function FriendName() As String
    Return "Globalne zdarzenie systemowe"
  End Function

  ''' <summary>
  ''' Each column added here has a @ parameter of the same name in SetSqlParams. A column added in
  ''' one place needs its counterpart in the other.
  ''' </summary>
  Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("UserDate")
    lTbFields.Add("UserName")
    lTbFields.Add("UserType")
    lTbFields.Add("ComputerName")
    lTbFields.Add("Type")
    lTbFields.Add("Priority")
    lTbFields.Add("Description")
    lTbFields.Add("Sygnatura")
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)

    ' Only insert and update bind these values. Delete and any other command type rely on the base
    ' parameters alone.
    Select Case lCommandType
      Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UserDate", mvarUserDate))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UserName", mvarUserName))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UserType", mvarUserType))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ComputerName", mvarComputerName))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Type", mvarType))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Priority", mvarPriority))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Description", mvarDescription))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Sygnatura", mvarSygnatura))

      Case Else

    End Select

  End Sub


  Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
    MyBase.FillObjectFromDb(lObjRow)

    ' Row values are converted implicitly, so each column is expected to be non-null; a DBNull
    ' would not convert to String or an enum. Description and Sygnatura are taken as stored,
    ' without the length cut the setters apply.
    mvarUserDate = lObjRow("UserDate")
    mvarUserName = lObjRow("UserName")
    mvarUserType = lObjRow("UserType")
    mvarComputerName = lObjRow("ComputerName")
    mvarType = lObjRow("Type")
    mvarPriority = lObjRow("Priority")
    mvarDescription = lObjRow("Description")
    mvarSygnatura = lObjRow("Sygnatura")

  End Sub


#Region "  Properties "

  Friend Property UserDate() As String
    Get
      Return mvarUserDate
    End Get
    Set(ByVal value As String)
      mvarUserDate = value
    End Set
  End Property

  Friend Property UserName() As String
    Get
      Return mvarUserName
    End Get
    Set(ByVal value As String)
      mvarUserName = value
    End Set
  End Property

  Friend Property UserType() As eUserType
    Get
      Return mvarUserType
    End Get
    Set(ByVal value As eUserType)
      mvarUserType = value
    End Set
  End Property

  Friend Property ComputerName() As String
    Get
      Return mvarComputerName
    End Get
    Set(ByVal value As String)
      mvarComputerName = value
    End Set
  End Property

  Friend Property Type() As eType
    Get
      Return mvarType
    End Get
    Set(ByVal value As eType)
      mvarType = value
    End Set
  End Property

  Friend Property Priority() As ePriority
    Get
      Return mvarPriority
    End Get
    Set(ByVal value As ePriority)
      mvarPriority = value
    End Set
  End Property

  Friend Property Description() As String
    Get
      Return mvarDescription
    End Get
    Set(ByVal value As String)
      mvarDescription = Left(value, 255)
    End Set
  End Property

  Friend Property Sygnatura() As String
    Get
      Return mvarSygnatura
    End Get
    Set(ByVal value As String)
      mvarSygnatura = Left(value, 100)
    End Set
  End Property

#End Region

  Public Enum eUserType
    ComputerSession
    TerminalSession
  End Enum

  ''' <summary>
  ''' Enum values are written and read back as their numbers, so reordering members would change the
  ''' meaning of saved rows.
  ''' </summary>
  Public Enum eType
    None
    ImportGlobalWb
    ImportGlobalGlosy
  End Enum

  Public Enum ePriority
    None
    Low
    Normal
    High
    VeryHigh
  End Enum

End Class
