' Payment side of a settlement position. Its parent is the Ma settlement it belongs to, and it
' also holds the Wn settlement it pays. Both ids are added to the field list and written on insert
' or update, so the parent and RozrachunekWn must both be set before saving. Interest handling and
' the document cascade come from the base position.
Imports System.Data.SqlClient
Imports torlerel.CApp

Public MustInherit Class CBasePozycjaRozrachunkuMa
    Inherits CBasePozycjaRozrachunku
    ''' <summary>
    ''' The opposite, Wn-side settlement. SetSqlParams dereferences it, so it must be set before an
    ''' insert or update.
    ''' </summary>
    Private mvarRozrachunekWn As CBaseRozrachunek
    Friend Sub New()
        Call MyBase.New()
    End Sub
    Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(lInt32Id As Integer)
        Call Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Call Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Protected Overrides Function InnerName() As String
        InnerName = "CBasePozycjaRozrachunkuMa"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Zaplata rozrachunku"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("IdRozrachunkuWn")
            .Add("IdRozrachunkuMa")
        End With
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' IdRozrachunkuMa comes from the parent and IdRozrachunkuWn from the stored
                ' reference, the reverse of the Wn position.
                lObjCmd.Parameters.Add(New SqlParameter("@IdRozrachunkuMa", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdRozrachunkuWn", mvarRozrachunekWn.Id))
                Exit Select
        End Select
    End Sub
    ''' <summary>
    ''' RozrachunekMa is another view of Parent, so assigning it also reparents the position.
    ''' </summary>
    Friend Property RozrachunekMa As CBaseRozrachunek
        Get
            RozrachunekMa = Parent
        End Get
        Set(ByVal lObjRozrachunek As CBaseRozrachunek)
            Parent = lObjRozrachunek
        End Set
    End Property
    Friend Property RozrachunekWn As CBaseRozrachunek
        Get
            RozrachunekWn = mvarRozrachunekWn
        End Get
        Set(lprop As CBaseRozrachunek)
            mvarRozrachunekWn = lprop
        End Set
    End Property
End Class
