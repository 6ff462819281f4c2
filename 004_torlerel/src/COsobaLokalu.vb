' Links a person, held as a dictionary entry, to a flat through a person-kind entry and a decimal
' share. It is stored in tbOsobyLokali. The owning flat is the Parent object, whose Id is written
' as IdLokalu. When a row is loaded, each referenced object is rebuilt from its id using this
' object's Db.
Imports System.Collections.Specialized
Imports System.Data
Imports System.Data.SqlClient

Public Class COsobaLokalu
    Inherits CBaseDbObject

    ''' <summary>
    ''' Created as empty instances, so SetSqlParams can read their Id without a Nothing check even
    ''' if the caller never assigned them.
    ''' </summary>
    Private mvarOsoba As New CPozycjaSlownika
    Private mvarRodzajOsoby As New CRodzajOsobyLokalu
    Private mvarUdzialWLokalu As Decimal = 0


    Friend Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal lObjDb As CDb)
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Parent = lObjParent

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbOsobyLokali"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Osoba lokalu"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        MyBase.SetSqlFields(lTbFields)

        With lTbFields
            .Add("IdLokalu")
            .Add("IdRodzajuOsoby")
            .Add("IdOsoby")
            .Add("UdzialWLokalu")
        End With
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                ' Parent must be set before saving, because the flat reference is taken only from
                ' Parent.Id and not from a stored field.
                lObjCmd.Parameters.Add(New SqlParameter("@IdLokalu", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdRodzajuOsoby", mvarRodzajOsoby.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdOsoby", mvarOsoba.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@UdzialWLokalu", mvarUdzialWLokalu))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' Only when no parent was supplied is the flat loaded from IdLokalu, as a CLokal bound to
        ' this object's Db.
        If IsNothing(Parent) Then
            Parent = New CLokal(Db)
            Parent.Fill(lObjRow("IdLokalu"))
        End If

        ' Fresh instances replace any earlier ones on every fill, so references handed out before
        ' a reload keep the old data.
        mvarRodzajOsoby = New CRodzajOsobyLokalu(Db)
        mvarRodzajOsoby.Fill(lObjRow("IdRodzajuOsoby"))

        mvarOsoba = New CPozycjaSlownika(Db)
        mvarOsoba.Fill(lObjRow("IdOsoby"))

        mvarUdzialWLokalu = lObjRow("UdzialWLokalu")
    End Sub

    Friend Property RodzajOsoby As CRodzajOsobyLokalu
        Get
            RodzajOsoby = mvarRodzajOsoby
        End Get
        Set(value As CRodzajOsobyLokalu)
            mvarRodzajOsoby = value
        End Set
    End Property

    Friend Property Osoba As CPozycjaSlownika
        Get
            Osoba = mvarOsoba
        End Get
        Set(value As CPozycjaSlownika)
            mvarOsoba = value
        End Set
    End Property

    Friend Property UdzialWLokalu As Decimal
        Get
            UdzialWLokalu = mvarUdzialWLokalu
        End Get
        Set(value As Decimal)
            mvarUdzialWLokalu = value
        End Set
    End Property

End Class
