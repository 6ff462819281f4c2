''' <summary>
''' Base filter: the Is flag switches it on, and here UpdateSqlCommand adds nothing and ToText
''' returns an empty string, so subclasses override both to contribute WHERE conditions and display
''' text.
''' </summary>
Public Class CBaseFiltr

    Private mvarIs As Boolean = False
    Private mvarFriendName As String = ""

    Public Overridable Property [Is]() As Boolean
        Get
            Return mvarIs
        End Get
        Set(ByVal Value As Boolean)
            mvarIs = Value
        End Set
    End Property

    Friend Property FrienName() As String
        Get
            Return mvarFriendName
        End Get
        Set(ByVal Value As String)
            mvarFriendName = Value
        End Set
    End Property

    Public Overridable Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    End Sub
    Public Overridable Function ToText() As String
        Return ""
    End Function
End Class
