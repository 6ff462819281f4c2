#Region "Składnik typu miernika"

Public Class CSkladnikTypuMiernika
    Inherits CBaseDbObject

    Private mvarSkladnik As New CSkladnik

#Region "Construction"
    Friend Sub New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
#End Region

#Region "Properties"


    Protected Overrides Function TableName() As String
        Return "tbSkladnikiTypowMiernikow"
    End Function

    Public Overrides Function FriendName() As String
        Return "Składnik rozliczany przez miernik"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdTypuMiernika")
        lTbFields.Add("IdSkladnika")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuMiernika", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSkladnika", mvarSkladnik.Id))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Parent) Then
            Parent = New CTypMiernika(Db)
            Parent.Fill(CInt(lObjRow("IdTypuMiernika")))
        End If

        mvarSkladnik = New CSkladnik(Db)
        mvarSkladnik.Fill(CInt(lObjRow("IdSkladnika")))
    End Sub
#End Region

#Region "Pola prywatne"

    Friend Property Skladnik() As CSkladnik
        Get
            Return Me.mvarSkladnik
        End Get
        Set(ByVal Value As CSkladnik)
            mvarSkladnik = Value
        End Set
    End Property

#End Region

End Class
#End Region
