' Sortable lookup item for asset groups in tbGrupyST; all loading and saving comes from
' CBaseDbItemSort.
Imports System.Data.SqlClient

Public Class CGrupaST
    Inherits CBaseDbItemSort
    Friend Sub New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Protected Overrides Function TableName() As String
        TableName = "tbGrupyST"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Grupa ST"
    End Function
End Class
