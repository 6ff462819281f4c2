' Lookup entries for flat statuses, stored in tbStatusyLokali; all loading and saving comes from
' CBaseDbObjectItem.
Imports System.Data.SqlClient

Public Class CStatusLokalu
    Inherits CBaseDbObjectItem

    Friend Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal lObjDb As CDb)
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' Ids of zero or below leave an empty, unloaded entry.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Parent = lObjParent

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbStatusyLokali"
    End Function

    Protected Overrides Function InnerName() As String
        InnerName = "CStatusLokalu"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Status lokalu"
    End Function
End Class
