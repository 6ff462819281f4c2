Imports System.Xml
''' <summary>
''' The components of one meter type, listed in Id order, which is the order they were inserted.
''' </summary>
Public Class CSkladnikiTypuMiernikaRozliczenia
    Inherits CBaseDbCollection

    ''' <summary>
    ''' The parent meter type is passed to the base collection, which uses it to select the rows
    ''' that belong to this collection.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CTypMiernikaRozliczenia)
        MyBase.New(CType(lObjParent, CBaseDbObject))
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ' Rows are matched on this column, which SetSqlParams fills from Parent.Id when a
            ' component is saved.
            Return "IdTypuMiernikaRozliczenia"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbSkladnikiTypowMiernikowRozliczen"
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY tbSkladnikiTypowMiernikowRozliczen.Id"
    End Function

    ''' <summary>
    ''' Parent is set before Fill, so FillObjectFromDb keeps this parent instead of loading the
    ''' meter type again.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Int32, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjNewItem As CBaseDbObject = New CSkladnikTypuMiernikaRozliczenia(lObjParent)
        lObjNewItem.Fill(lIntId)
        Return lObjNewItem
    End Function

    ''' <summary>
    ''' Builds a component from XML rather than from a database row, with the same parent as the
    ''' items loaded by Id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim Obj As New CSkladnikTypuMiernikaRozliczenia(lObjParent)
        Obj.FillObjectFromXml(lObjXmlElement)
        Return Obj
    End Function

    ''' <summary>
    ''' Components are compared by Skladnik.Id, not by object identity. The result is False for an
    ''' empty collection.
    ''' </summary>
    Friend Function Exist(ByVal lObjSkladnik As CSkladnik) As Boolean
        Dim lObjSkladnikTypuMiernikaRozliczenia As CSkladnikTypuMiernikaRozliczenia
        Exist = False
        For Each lObjSkladnikTypuMiernikaRozliczenia In Me
            ' Two different CSkladnik instances with the same Id count as a match, so this finds a
            ' component whether it was loaded from the database or created separately.
            If lObjSkladnikTypuMiernikaRozliczenia.Skladnik.Id = lObjSkladnik.Id Then
                Exist = True
                Exit For
            End If
        Next
    End Function

End Class

''' <summary>
''' Holds one row that links a meter type (Parent) to a component (Skladnik) through two foreign
''' keys.
''' </summary>
Public Class CSkladnikTypuMiernikaRozliczenia
    Inherits CBaseDbObject

    ''' <summary>
    ''' Skladnik is never Nothing. A loaded row replaces it with an instance filled from IdSkladnika
    ''' on the same Db.
    ''' </summary>
    Public Skladnik As New CSkladnik

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' No parent is set here, so Fill takes the branch in FillObjectFromDb that loads the meter
    ''' type from IdTypuMiernikaRozliczenia; an Id of 0 or less leaves the object unfilled.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Parent is assigned before Fill so that loading the row does not replace it.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbSkladnikiTypowMiernikowRozliczen"
    End Function

    Public Overrides Function FriendName() As String
        Return "Składnik miernika w rozliczeniu"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        ' These two field names pair with the @-prefixed parameters added in SetSqlParams.
        lTbFields.Add("IdTypuMiernikaRozliczenia")
        lTbFields.Add("IdSkladnika")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' Other command types add no parameters beyond those the base class adds.
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Parent must be set before saving, because its Id is the foreign key.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdTypuMiernikaRozliczenia", Me.Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSkladnika", Me.Skladnik.Id))
            Case Else
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A parent loaded this way uses the same Db as this object, so both read from the same
        ' connection settings.
        If IsNothing(Me.Parent) Then
            Me.Parent = New CTypMiernikaRozliczenia(Me.Db)
            Me.Parent.Fill(CInt(lObjRow("IdTypuMiernikaRozliczenia")))
        End If
        ' Every fill replaces the default Skladnik, so component data is never reused between
        ' rows.
        Me.Skladnik = New CSkladnik(Me.Db)
        Me.Skladnik.Fill(CInt(lObjRow("IdSkladnika")))
    End Sub

End Class
