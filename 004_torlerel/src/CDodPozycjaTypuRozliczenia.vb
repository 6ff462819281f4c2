' Represents one additional charge row in tbDodPozycjeTypowRozliczen, linking a settlement type
' held as Parent to a CSkladnik component. SetSqlFields and SetSqlParams supply the
' IdTypuRozliczenia and IdSkladnika columns and their values for inserts and updates. The first
' value comes from Parent.Id and the second from the held component. FillObjectFromDb rebuilds
' both links from a data row, loading the parent only when none was supplied. Parent must
' therefore be set before saving, and the constructors that take a parent assign it before any
' fill.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Public NotInheritable Class CDodPozycjaTypuRozliczenia
    Inherits CBaseDbObject

    ''' <summary>
    ''' Starts as an empty CSkladnik, so Skladnik and the insert and update parameter can be read
    ''' before any fill.
    ''' </summary>
    Private mvarSkladnik As New CSkladnik

    Friend Sub New()
        MyBase.New()

    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb

    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()

        ' An id of zero or less leaves a new, unfilled object.
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If

    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()

        Parent = lObjParent

        ' Parent is assigned first so that a fill through FillObjectFromDb keeps it rather than
        ' loading another settlement type.
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If

    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDodPozycjeTypowRozliczen"
    End Function
    Public Overrides Function FriendName() As String
        Return "Dodatkowa opłata"

    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdTypuRozliczenia")
        lTbFields.Add("IdSkladnika")

    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        ' For any other command type only the base class's parameters are added.
        Select Case lCommandType

            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, _
                CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate


                ' Parent must not be Nothing here, because the foreign key is read from Parent.Id
                ' and no separate field stores it.
                lObjCmd.Parameters.Add(New SqlParameter("@IdTypuRozliczenia", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdSkladnika", mvarSkladnik.Id))


        End Select

    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Parent) Then
            Parent = New CTypRozliczenia(Db)
            Parent.Fill(CInt(lObjRow.Item("IdTypuRozliczenia")))
        End If

        ' The component is always reloaded from IdSkladnika into a new instance on this Db,
        ' replacing any value set through Skladnik.
        mvarSkladnik = New CSkladnik(Db)
        mvarSkladnik.Fill(CInt(lObjRow.Item("IdSkladnika")))


    End Sub

    Friend Property Skladnik() As CSkladnik
        Get
            Skladnik = mvarSkladnik
        End Get
        Set(ByVal value As CSkladnik)
            mvarSkladnik = value
        End Set
    End Property

End Class
