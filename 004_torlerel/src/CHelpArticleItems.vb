''' <summary>
''' Loads and saves the parts of one help article from tbHelpArticleItems, selecting rows by
''' IdParent, and always works against the help database. The base collection calls GetDbObjectItem
''' to build each part from an id or from an XML element. It hands over the owning article as the
''' parent, so the part does not reload it.
''' </summary>
Public Class CHelpArticleItems
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CHelpArticle)
        MyBase.New(lObjParent)
        Db = ObjApp.HelpDb
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ParentFieldName = "IdParent"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        TableName = "tbHelpArticleItems"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjArticlePart As CHelpArticleItem

        lObjArticlePart = New CHelpArticleItem(lObjParent)
        lObjArticlePart.Fill(lIntId)

        GetDbObjectItem = lObjArticlePart

    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjArticlePart As CHelpArticleItem

        lObjArticlePart = New CHelpArticleItem(lObjParent)
        lObjArticlePart.FillObjectFromXml(lObjXmlElement)

        GetDbObjectItem = lObjArticlePart

    End Function

End Class
