''' <summary>
''' Filter that restricts rows by access flags and by owner. The constructor stores the view flag,
''' the all-users flag and the current user, and turns the filter on. UpdateSqlCommand adds a
''' condition only for each flag that is False: an Id condition for the view flag, and an owner
''' match on the current user's Id for the all-users flag.
''' </summary>
Public Class CFiltrSecurityRole
    Inherits CBaseFiltr

    Private mvarAllowView As Boolean = False
    Private mvarAllUsers As Boolean = False
    Private mvarCurrentUser As CUser

    Public Sub New(ByVal lBAllowView As Boolean, lBAllUsers As Boolean, lCurrentUser As CUser)
        MyBase.new()
        mvarCurrentUser = lCurrentUser
        mvarAllowView = lBAllowView
        mvarAllUsers = lBAllUsers
        [Is] = True
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            If Not mvarAllowView Then
                lObjSqlCommand.WhereItems.Add("Id = @ViewId")
                ' With viewing not allowed, the condition asks for Id -1, so only a row with that
                ' Id could pass.
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@ViewId", -1))
            End If
            If Not mvarAllUsers Then
                lObjSqlCommand.WhereItems.Add("OwnerId = @SecOwnerId")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@SecOwnerId", mvarCurrentUser.Id))
            End If

        End If
    End Sub

    Public Property AllowView As Boolean
        Get
            Return mvarAllowView
        End Get
        Set(ByVal Value As Boolean)
            mvarAllowView = Value
        End Set
    End Property

    Public Property AllUsers As Boolean
        Get
            Return mvarAllUsers
        End Get
        Set(ByVal Value As Boolean)
            mvarAllUsers = Value
        End Set
    End Property


End Class
