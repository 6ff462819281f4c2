''' <summary>
''' Stores links from one help article to another in tbHelpLinkedArticles, where IdParent is the
''' linking article and IdArticle the linked one. CHelpLinkedArticle is one link row.
''' CHelpLinkedArticles is the collection of those rows for a parent CHelpArticle, building each
''' member either from a database id or from an XML element.
''' </summary>
Public Class CHelpLinkedArticle
    Inherits CBaseDbObject

    Dim mvarArticle As CHelpArticle

    Friend Sub New()
        MyBase.New()
        mvarDb = ObjApp.HelpDb
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' A link built under a known article skips loading the parent when filled.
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
        Return "tbHelpLinkedArticles"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("IdParent")
            .Add("IdArticle")
        End With
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Without a parent, the owning article is loaded from IdParent. The target article is
        ' loaded from IdArticle on every fill, using this object's Db.
        If IsNothing(Parent) Then
            Parent = New CHelpArticle(Db)
            Parent.Fill(CInt(lObjRow("IdParent")))
        End If
        mvarArticle = New CHelpArticle(Db)
        mvarArticle.Fill(CInt(lObjRow("IdArticle")))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd.Parameters
                    ' Parent and Article must both be set before an insert or update, because
                    ' their Id values become the two columns.
                    .Add(New SqlClient.SqlParameter("@IdParent", Parent.Id))
                    .Add(New SqlClient.SqlParameter("@IdArticle", mvarArticle.Id))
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

End Class

Public Class CHelpLinkedArticles
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CHelpArticle)
        MyBase.New(lObjParent)
        ' Db is set to ObjApp.HelpDb after the base constructor has taken the parent.
        Db = ObjApp.HelpDb
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ' Names IdParent as the column that links rows to the parent article.
            ParentFieldName = "IdParent"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbHelpLinkedArticles"
    End Function

    ''' <summary>
    ''' Each member read by id gets the collection's parent before Fill, so its FillObjectFromDb
    ''' keeps that parent instead of loading it again.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As CBaseDbObject = New CHelpLinkedArticle(lObjParent)
        lObjItem.Fill(lIntId)
        GetDbObjectItem = lObjItem
    End Function

    ''' <summary>
    ''' XML members are built with the same parent but filled from the element instead of the
    ''' database.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As CHelpLinkedArticle = New CHelpLinkedArticle(lObjParent)
        lObjItem.FillObjectFromXml(lObjXmlElement)
        GetDbObjectItem = lObjItem
    End Function

End Class
