Imports System.Data.SqlClient

''' <summary>
''' A user's own settings in the ewidencja, one row of tbUsersConfigs per user (UserId): the
''' system date the user works on and the accounting period chosen. The parent is the CUser.
''' </summary>
Public Class CUserConfig
    Inherits CBaseDbObject

    Private mvarDataSystemowa As Date = Today
    ''' <summary>
    ''' Nothing until a period is chosen; CDb.OtworzEwidencje then takes the last one.
    ''' </summary>
    Private mvarOkres As COkres = Nothing

    Friend Sub New(ByVal lObjUser As CUser)
        MyBase.New(lObjUser)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbUsersConfigs"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CUserConfig"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("UserId")
        lTbFields.Add("DataSystemowa")
        lTbFields.Add("IdOkresu")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@UserId", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@DataSystemowa", mvarDataSystemowa))
                lObjCmd.Parameters.Add(New SqlParameter("@IdOkresu", If(IsNothing(mvarOkres), 0, mvarOkres.Id)))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarDataSystemowa = lObjRow("DataSystemowa")
        ' A period that is gone leaves an empty COkres (Id 0), which CDb.OtworzEwidencje replaces.
        mvarOkres = New COkres(Db)
        If lObjRow("IdOkresu") > 0 Then mvarOkres.Fill(lObjRow("IdOkresu"))
    End Sub

    Public Property DataSystemowa() As Date
        Get
            Return mvarDataSystemowa
        End Get
        Set(ByVal Value As Date)
            mvarDataSystemowa = Value
        End Set
    End Property

    Public Property Okres() As COkres
        Get
            Return mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property

End Class
