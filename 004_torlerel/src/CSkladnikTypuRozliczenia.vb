' Links one settlement type with one component as a row of tbSkladnikiTypowRozliczen, built on the
' CBaseDbObject save and load cycle. Saving writes the parent's Id and the held component's Id
' into the two extra columns. Loading reads them back, fetching the parent only when none was
' given and always fetching the component afresh. Parent therefore has to be set before any insert
' or update.
#Region "Klasa składnika przedmiotu rozliczeń"

Public Class CSkladnikTypuRozliczenia
    Inherits CBaseDbObject

    ''' <summary>
    ''' Starts as an empty component so SetSqlParams has an Id to read even if none was assigned.
    ''' </summary>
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
        ' An Id of zero or below leaves the object unfilled, as for a new row.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' Parent is set before Fill so FillObjectFromDb keeps it instead of loading the type again
        ' from the row.
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
#End Region

#Region "Properties"


    Protected Overrides Function TableName() As String
        Return "tbSkladnikiTypowRozliczen"
    End Function

    Public Overrides Function FriendName() As String
        Return "Składnik rozliczany"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdTypuRozliczenia")
        lTbFields.Add("IdSkladnika")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuRozliczenia", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSkladnika", mvarSkladnik.Id))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Parent) Then
            Parent = New CTypRozliczenia(Db)
            Parent.Fill(CInt(lObjRow("IdTypuRozliczenia")))
        End If

        ' Always replaced, so a component assigned before Fill is discarded.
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
