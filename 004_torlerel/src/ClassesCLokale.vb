Imports System.Data.SqlClient
Imports System.Xml

''' <summary>
''' Rows of tbLokaleGlosow belonging to one CGlos, linked through IdGlosu and ordered by Id.
''' </summary>
Public Class CLokaleGlosow
    Inherits CBaseDbCollection
    'konstruktor
    Friend Sub New(ByVal lObjParent As CGlos)
        MyBase.New(lObjParent)
    End Sub
    '
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ' IdGlosu is the same column that CLokalGlosu writes in SetSqlParams and reads back as
            ' the parent CGlos in FillObjectFromDb.
            Return "IdGlosu"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        ' This must name the same table as CLokalGlosu.TableName, because the collection and its
        ' items read the same rows.
        Return "tbLokaleGlosow"
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Id"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As CBaseDbObject
        ' The item gets its parent before Fill, so when FillObjectFromDb runs it keeps this CGlos
        ' and does not load a second copy from IdGlosu.
        lObjItem = New CLokalGlosu(lObjParent)
        lObjItem.Fill(lIntId)
        Return lObjItem
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        ' Nothing is read from the element here, so the new item has only its Parent set and Lokal
        ' stays Nothing.
        Dim lObjItem As New CLokalGlosu(lObjParent)
        Return lObjItem
    End Function
    '
    Friend Function GetItemByLokal(ByVal lObjLokal As CLokal) As CLokalGlosu
        Dim LObjItem As CLokalGlosu
        ' This is a linear scan that compares Ids rather than references, so a separately loaded
        ' CLokal with the same Id still matches, and the first match in Id order wins.
        For Each LObjItem In Me
            If LObjItem.Lokal.Id = lObjLokal.Id Then
                Return LObjItem
            End If
        Next
        Return Nothing
    End Function
End Class
''' <summary>
''' Links one CGlos (the Parent) to one CLokal through IdGlosu and IdLokalu.
''' </summary>
Public Class CLokalGlosu
    Inherits CBaseDbObject
    '
    Public Lokal As CLokal = Nothing
    '
    Friend Sub New()
    End Sub
    ''' <summary>
    ''' With only Db set and no Parent, a later load builds the parent CGlos itself from IdGlosu.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        '
        Me.Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        '
        Me.Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An Id of zero or below leaves the object unfilled.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        '
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        '
        Me.Parent = lObjParent
        '
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    '
    Protected Overrides Function TableName() As String
        Return "tbLokaleGlosow"
    End Function
    Public Overrides Function FriendName() As String
        Return "Lokal głosującego"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        ' The base fields come first and the two link columns are appended after them, matching
        ' the @IdGlosu and @IdLokalu parameters below.
        MyBase.SetSqlFields(lTbFields)
        '
        lTbFields.Add("IdGlosu")
        lTbFields.Add("IdLokalu")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        '
        'glos
        If IsNothing(Me.Parent) = True Then
            ' The CGlos is loaded through this object's Db, so Db must already be set when the
            ' object is created without a parent.
            Me.Parent = New CGlos(Me.Db)
            Me.Parent.Fill(CInt(lObjRow.Item("IdGlosu")))
        End If
        'lokal
        Me.Lokal = New CLokal(Me.Db)
        Me.Lokal.Fill(CInt(lObjRow.Item("IdLokalu")))
    End Sub
    '
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        '
        Select Case lCommandType
            ' Parent and Lokal must both be set before an insert or update, because their Ids
            ' are written.
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, _
                CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@IdGlosu", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdLokalu", Me.Lokal.Id))
        End Select
    End Sub
End Class
