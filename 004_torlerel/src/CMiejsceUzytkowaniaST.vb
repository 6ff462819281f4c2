' Sortable lookup item for asset places of use in tbMiejscaUzytkowaniaST; persistence is entirely
' inherited from CBaseDbItemSort.
Imports System.Data.SqlClient

Public Class CMiejsceUzytkowaniaST
    Inherits CBaseDbItemSort
    Friend Sub New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Protected Overrides Function TableName() As String
        TableName = "tbMiejscaUzytkowaniaST"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Miejsce użytkowania ST"
    End Function
End Class
