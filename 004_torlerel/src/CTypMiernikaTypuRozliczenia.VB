#Region "Klasa typu miernika typu rozliczenia"

Public Class CTypMiernikaTypuRozliczenia
    Inherits CBaseDbObject

    Private mvarTypMiernika As New CTypMiernika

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
        Return "tbTypyMiernikowTypowRozliczen"
    End Function

    Public Overrides Function FriendName() As String
        Return "Typ miernika"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdTypuRozliczenia")
        lTbFields.Add("IdTypuMiernika")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuRozliczenia", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuMiernika", mvarTypMiernika.Id))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Parent) Then
            Parent = New CTypRozliczenia(Db)
            Parent.Fill(CInt(lObjRow("IdTypuRozliczenia")))
        End If

        mvarTypMiernika = New CTypMiernika(Db)
        mvarTypMiernika.Fill(CInt(lObjRow("IdTypuMiernika")))
    End Sub
#End Region

#Region "Pola prywatne"

    Friend Property TypMiernika() As CTypMiernika
        Get
            Return Me.mvarTypMiernika
        End Get
        Set(ByVal Value As CTypMiernika)
            mvarTypMiernika = Value
        End Set
    End Property

#End Region

End Class
#End Region
