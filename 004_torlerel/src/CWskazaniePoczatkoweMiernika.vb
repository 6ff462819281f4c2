''' <summary>
''' Loads and saves the reading in tbWskazaniaMiernikow that belongs to a given CMiernik and has no
''' IdDokumentuRozliczenia. The constructor takes Db from the meter and filters with FillByAny on
''' the meter's Id. SetSqlFields and SetSqlParams add the IdMiernika column and bind Parent.Id to it
''' on insert and update. When a row is filled without a parent, the CMiernik is loaded from
''' IdMiernika on the same Db. FriendName returns a fixed label.
''' </summary>
Public Class CWskazaniePoczatkoweMiernika
    Inherits torlerel.CBaseWskazanieMiernika


    Friend Sub New(ByVal lObjParent As CMiernik)
        Parent = lObjParent
        Db = lObjParent.Db

        FillByAny(" IdMiernika = " & lObjParent.Id & " AND IdDokumentuRozliczenia IS NULL")
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbWskazaniaMiernikow"
    End Function

    Public Overrides Function FriendName() As String
        Return "Stan poczatkowy"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdMiernika")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        If IsNothing(Parent) Then
            Parent = New torlerel.CMiernik(Db)
            Parent.Fill(lObjRow("IdMiernika"))
        End If
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdMiernika", Parent.Id))
        End Select
    End Sub
End Class
