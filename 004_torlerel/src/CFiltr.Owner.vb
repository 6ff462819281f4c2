''' <summary>
''' Restricts a caller-named column to the id of one user. The owner starts as a new CUser, so until
''' it is assigned the filter binds that object's Id.
''' </summary>
Public Class CFiltrOwner
    Inherits CBaseFiltrItem

    Private mvarOwner As CUser = New CUser

    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New(lStrFieldName)
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' The user's Id is read at call time, so replacing Owner before building the command
            ' changes the result.
            lObjSqlCommand.WhereItems.Add(FieldName & " = @OwnerId")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OwnerId", mvarOwner.Id))
        End If
    End Sub

    Public Property Owner() As CUser
        Get
            Return mvarOwner
        End Get
        Set(ByVal Value As CUser)
            mvarOwner = Value
        End Set
    End Property

    Public Overrides Function ToText() As String
        Dim lStrInfo As String = ""

        If [Is] Then
            lStrInfo = "Użytkownik: " & mvarOwner.Nazwa
        End If

        Return lStrInfo
    End Function
End Class
