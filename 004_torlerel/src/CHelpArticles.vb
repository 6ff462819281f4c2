''' <summary>
''' Holds the rows of tbHelpItemArticles that link one help item to its articles, selected by
''' IdHelpItem and read from the help database. GetDbObjectItem builds each element as a
''' CHelpItemArticle from an id or an XML element, with the help item as its parent.
''' </summary>
Public Class CHelpArticles
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CHelpItem)
        MyBase.New(lObjParent)
        Db = ObjApp.HelpDb
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ParentFieldName = "IdHelpItem"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        TableName = "tbHelpItemArticles"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjHelpPage As CHelpItemArticle

        lObjHelpPage = New CHelpItemArticle(lObjParent)
        lObjHelpPage.Fill(lIntId)

        GetDbObjectItem = lObjHelpPage

    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjHelpPage As CHelpItemArticle

        lObjHelpPage = New CHelpItemArticle(lObjParent)
        lObjHelpPage.FillObjectFromXml(lObjXmlElement)

        GetDbObjectItem = lObjHelpPage

    End Function

    ''' <summary>
    ''' Sort decides the order in which these links are read.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        OrderBy = "ORDER BY Sort"
    End Function


End Class
