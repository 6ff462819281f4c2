' Sortable lookup item for asset subgroups in tbPodgrupyST, each linked to a parent CGrupaST. The
' link is stored as IdGrupyST: SetSqlFields and SetSqlParams write GrupaST.Id on insert and
' update, and FillObjectFromDb rebuilds the group from that id on load.
Imports System.Data.SqlClient

Public Class CPodgrupaST
    Inherits CBaseDbItemSort
    Public GrupaST As CGrupaST
    Friend Sub New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        ' Gives a new subgroup an empty group that shares the same Db.
        GrupaST = New CGrupaST(lObjDb)
    End Sub
    Protected Overrides Function TableName() As String
        TableName = "tbPodgrupyST"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Podgrupa ST"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdGrupyST")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' On load, the group is created through the parameterless constructor, so no Db is
        ' assigned to it before Fill, unlike the one made in New(CDb).
        GrupaST = New CGrupaST
        GrupaST.Fill(lObjRow("IdGrupyST"))
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@IdGrupyST", GrupaST.Id))
        End Select
    End Sub
End Class
