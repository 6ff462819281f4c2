''' <summary>
''' Maps one row of tbPozycjeSchematowKsST, which belongs to a CSchematKsST, and owns a child
''' CZapisyPozycjiSchematuKs collection that loads on first access. Saving cascades to that
''' collection. Before a delete, the child entries are cleared and saved. After an insert or update,
''' they are saved again under this item as parent. CPozycjeSchematuKs is the collection of these
''' items for one scheme, and it builds each item with the scheme already set as parent.
''' </summary>
Public Class CPozycjaSchematuKsST
    Inherits CBaseDbItemSort
    Private mvarZapisy As CZapisyPozycjiSchematuKs

    Private Sub New()
        ' Every constructor chains here, so the entries collection exists before Zapisy is first
        ' read.
        mvarZapisy = New CZapisyPozycjiSchematuKs(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPozycjeSchematowKsST"
    End Function
    Public Overrides Function FriendName() As String
        Return "Pozycja schematu księgowania"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdSchematuKsST")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' The scheme key is taken from Parent.Id, so Parent must be set before an insert
                ' or update.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSchematuKsST", Parent.Id))
        End Select
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        If IsNothing(Parent) OrElse Parent.Id <> lObjRow("IdSchematuKsST") Then
            Parent = New CSchematKsST(Db)
            Parent.Fill(CInt(lObjRow("IdSchematuKsST")))
        End If
        ' After a load, an empty, unfilled collection replaces any previous one, so entries from
        ' an earlier record are not kept. The Zapisy getter fills it from the database on first
        ' read.
        mvarZapisy = New CZapisyPozycjiSchematuKs(Me)
    End Sub
    ''' <summary>
    ''' On delete, clearing the collection and saving it removes the child entries before this row
    ''' is deleted, and the result of that save is returned to the caller.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet As CRet
        lRet = New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Zapisy.Clear()
                    lRet = Zapisy.Save()
                End If
        End Select
        Return lRet
    End Function
    ''' <summary>
    ''' After an insert the item has its new Id, so the collection is pointed at Me again before
    ''' saving and the entries pick up the correct parent key. The save is skipped when there are no
    ''' current entries and no deleted ones.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lRet As CRet
        lRet = New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    If Zapisy.Count > 0 Or Zapisy.DeletedItems.Count > 0 Then
                        Zapisy.Parent = Me
                        lRet = Zapisy.Save()
                    End If
                End If
        End Select
        Return lRet
    End Function
    Public Property Zapisy As CZapisyPozycjiSchematuKs
        Get
            ' The first read fills the collection from the database, which means that reading
            ' Zapisy in AfterUpdate can trigger a load.
            If Not mvarZapisy.Filled Then mvarZapisy.FillCollection()
            Return mvarZapisy
        End Get
        Set(value As CZapisyPozycjiSchematuKs)
            ' Assigning a collection re-points it at this item, so its saved entries take this
            ' item's Id.
            mvarZapisy = value
            mvarZapisy.Parent = Me
        End Set
    End Property
End Class

Public Class CPozycjeSchematuKs
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CSchematKsST)
        MyBase.New(lObjParent)
    End Sub
    ''' <summary>
    ''' This is the foreign key column the base collection uses to pick the positions that belong to
    ''' the parent scheme.
    ''' </summary>
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdSchematuKsST"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPozycjeSchematowKsST"
    End Function
    ''' <summary>
    ''' Each item is created with its parent already set before Fill runs, so FillObjectFromDb finds
    ''' a matching parent and does not load the scheme again.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjBaseDbObject As CBaseDbObject
        lObjBaseDbObject = New CPozycjaSchematuKsST(lObjParent)
        lObjBaseDbObject.Fill(lIntId)
        Return lObjBaseDbObject
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycjaSchematuKsST As CPozycjaSchematuKsST
        lObjPozycjaSchematuKsST = New CPozycjaSchematuKsST(lObjParent)
        lObjPozycjaSchematuKsST.FillObjectFromXml(lObjXmlElement)
        Return lObjPozycjaSchematuKsST
    End Function
End Class
