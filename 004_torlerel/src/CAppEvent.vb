' Stores one application event row in tbAppEvents by plugging its table name, column list, command
' parameters and row mapping into the CBaseDbObject overrides. The user, computer, session type
' and date are captured by field initializers when the object is built, so they describe where and
' when it was created, not when it is saved. Type, priority and description come from the
' constructor or the Friend properties. The description is kept to at most 255 characters on both
' of those paths.
Imports System.Collections.Specialized

Public Class CAppEvent
    Inherits CBaseDbObject

    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' Loads only for a positive id; zero or a negative id leaves the values captured by the field
    ''' initializers.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        MyClass.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Calls MyBase.New(lObjDb) so the base object receives the database, then applies the same
    ''' 255-character cut as the Description setter.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb, ByVal lType As eType, ByVal lPriority As ePriority, ByVal lStrDescription As String)
        MyBase.New(lObjDb)
        mvarType = lType
        mvarPriority = lPriority
        mvarDescription = Left(lStrDescription, 255)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbAppEvents"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Zdarzenie systemowe"
    End Function

    ''' <summary>
    ''' These column names pair one-to-one with the "@" parameters in SetSqlParams, so adding or
    ''' renaming a column means changing both lists.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("UserDate")
            .Add("UserName")
            .Add("UserType")
            .Add("ComputerName")
            .Add("Type")
            .Add("Priority")
            .Add("Description")
        End With
    End Sub

    ''' <summary>
    ''' Parameters are added only for insert and update; any other command type gets only what the
    ''' base class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UserDate", mvarUserDate))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UserName", mvarUserName))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UserType", mvarUserType))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ComputerName", mvarComputerName))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Type", mvarType))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Priority", mvarPriority))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Description", mvarDescription))
        End Select
    End Sub

    ''' <summary>
    ''' Each column is converted straight into its field, so a DBNull in any of them fails the
    ''' conversion. Description read here is not cut to 255 characters.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarUserDate = lObjRow("UserDate")
        mvarUserName = lObjRow("UserName")
        mvarUserType = lObjRow("UserType")
        mvarComputerName = lObjRow("ComputerName")
        mvarType = lObjRow("Type")
        mvarPriority = lObjRow("Priority")
        mvarDescription = lObjRow("Description")
    End Sub

    ''' <summary>
    ''' An eight-digit string in year, month, day order, fixed at construction time rather than at
    ''' save time.
    ''' </summary>
    Private mvarUserDate As String = Format(Now, "yyyyMMdd")
    Friend Property UserDate() As String
        Get
            UserDate = mvarUserDate
        End Get
        Set(ByVal Value As String)
            mvarUserDate = Value
        End Set
    End Property

    Private mvarUserName As String = System.Windows.Forms.SystemInformation.UserName
    Friend Property UserName() As String
        Get
            UserName = mvarUserName
        End Get
        Set(ByVal Value As String)
            mvarUserName = Value
        End Set
    End Property

    ''' <summary>
    ''' Both IIf branches are constants, so the session type is decided once, from the session the
    ''' object is created in.
    ''' </summary>
    Private mvarUserType As CApp.eSessionType = IIf(System.Windows.Forms.SystemInformation.TerminalServerSession, CApp.eSessionType.TerminalSession, CApp.eSessionType.ComputerSession)
    Friend Property UserType() As CApp.eSessionType
        Get
            UserType = mvarUserType
        End Get
        Set(ByVal Value As CApp.eSessionType)
            mvarUserType = Value
        End Set
    End Property

    Private mvarComputerName As String = System.Windows.Forms.SystemInformation.ComputerName
    Friend Property ComputerName() As String
        Get
            ComputerName = mvarComputerName
        End Get
        Set(ByVal Value As String)
            mvarComputerName = Value
        End Set
    End Property

    ''' <summary>
    ''' These numeric values are what is written to the Type column, so renumbering them changes the
    ''' meaning of rows already stored.
    ''' </summary>
    Public Enum eType
        None = 0
        UserLoginOk = 1
        UserLoginFail = 2
        UserLogOut = 3
        DatabaseAct = 4
        DeleteDokument = 5
        ImportWb = 6
    End Enum

    Private mvarType As eType = eType.None
    Friend Property Type() As eType
        Get
            Type = mvarType
        End Get
        Set(ByVal Value As eType)
            mvarType = Value
        End Set
    End Property

    ''' <summary>
    ''' As with eType, the numbers are what the Priority column holds.
    ''' </summary>
    Public Enum ePriority
        None = 0
        Low = 1
        High = 2
        VeryHigh = 3
    End Enum

    Private mvarPriority As ePriority = ePriority.None
    Friend Property Priority() As ePriority
        Get
            Priority = mvarPriority
        End Get
        Set(ByVal Value As ePriority)
            mvarPriority = Value
        End Set
    End Property

    Private mvarDescription As String = ""
    Friend Property Description() As String
        Get
            Description = mvarDescription
        End Get
        Set(ByVal Value As String)
            mvarDescription = Left(Value, 255)
        End Set
    End Property
End Class
