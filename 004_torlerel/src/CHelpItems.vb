''' <summary>
''' Maps help items and the link rows that attach articles to them. CHelpItem reads and writes
''' ItemName in tbHelpItems and owns a CHelpArticles collection, which is loaded from the database
''' only when Articles is first read. It saves that collection after its own insert or update, and
''' empties and saves it before its own delete. CHelpItemArticle is one row of tbHelpItemArticles
''' holding the parent item id, the article id and a sort value. Filling it loads its article, and
''' also loads its parent item when none was given.
''' </summary>
Public Class CHelpItem
    Inherits CBaseDbItemSort

    Dim mvarItemName As String = ""

    ''' <summary>
    ''' Built during field initialisation, before any constructor body runs; New(CDb) and
    ''' FillObjectFromDb replace it with a fresh collection so nothing loaded for an earlier state
    ''' is kept.
    ''' </summary>
    Dim mvarArticles As New CHelpArticles(Me)

    Friend Sub New()
        MyBase.New()
        mvarDb = ObjApp.HelpDb
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        mvarArticles = New CHelpArticles(Me)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Looks the item up by its ItemName column instead of by id.
    ''' </summary>
    Friend Sub New(ByVal lStrItemName As String)
        Me.New()
        FillByField("ItemName", lStrItemName)
    End Sub


    Protected Overrides Function TableName() As String
        Return "tbHelpItems"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("ItemName")
        End With
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarItemName = lObjRow("ItemName")
        ' A new, unfilled collection means the articles of the row just read are loaded lazily on
        ' the next Articles access.
        mvarArticles = New CHelpArticles(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd.Parameters
                    .Add(New SqlClient.SqlParameter("@ItemName", mvarItemName))
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Before the item row is deleted, its article collection is cleared and saved, and that save's
    ''' CRet becomes the result. Other command types return a fresh CRet.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lObjRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lObjRet.BResult Then
                    Articles.Clear()
                    lObjRet = Articles.Save()
                End If
        End Select
        Return lObjRet
    End Function

    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lObjRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    ' Reading Articles loads the collection first if it is not filled. A save
                    ' happens only when there is something to write or remove, and Parent is set
                    ' back to this item first.
                    If Articles.Count > 0 Or Articles.DeletedItems.Count > 0 Then
                        Articles.Parent = Me
                        lObjRet = Articles.Save()
                    End If
                End If
        End Select
        Return lObjRet
    End Function

    Friend Property ItemName() As String
        Get
            ItemName = mvarItemName
        End Get
        Set(ByVal Value As String)
            mvarItemName = Value
        End Set
    End Property

    Friend ReadOnly Property Articles() As CHelpArticles
        Get
            ' Lazy load: the first read runs FillCollection, and later reads reuse the same
            ' collection until a fill or New(CDb) replaces it.
            If Not mvarArticles.Filled Then mvarArticles.FillCollection()
            Articles = mvarArticles
        End Get
    End Property
End Class

Public Class CHelpItemArticle
    Inherits CBaseDbObject

    Dim mvarArticle As CHelpArticle
    Dim mvarSort As Integer = 0

    Friend Sub New()
        MyBase.New()
        mvarDb = ObjApp.HelpDb
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' Used when the link is created under a known item, so FillObjectFromDb will not load the
    ''' parent again.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbHelpItemArticles"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("IdHelpItem")
            .Add("IdArticle")
            .Add("Sort")
        End With
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Only a link filled without a parent loads its CHelpItem from IdHelpItem. The article is
        ' reloaded from IdArticle on every fill, using the same Db.
        If IsNothing(Parent) Then
            Parent = New CHelpItem(Db)
            Parent.Fill(CInt(lObjRow("IdHelpItem")))
        End If
        mvarArticle = New CHelpArticle(Db)
        mvarArticle.Fill(CInt(lObjRow("IdArticle")))
        mvarSort = lObjRow("Sort")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd.Parameters
                    ' Both Parent and Article must be set before an insert or update, since their
                    ' Id values are written as the foreign keys; Sort defaults to 0.
                    .Add(New SqlClient.SqlParameter("@IdHelpItem", Parent.Id))
                    .Add(New SqlClient.SqlParameter("@IdArticle", mvarArticle.Id))
                    .Add(New SqlClient.SqlParameter("@Sort", mvarSort))
                End With
        End Select
    End Sub

    Friend Property Article() As CHelpArticle
        Get
            Article = mvarArticle
        End Get
        Set(ByVal Value As CHelpArticle)
            mvarArticle = Value
        End Set
    End Property

    Friend Property Sort() As Integer
        Get
            Sort = mvarSort
        End Get
        Set(ByVal Value As Integer)
            mvarSort = Value
        End Set
    End Property

End Class
