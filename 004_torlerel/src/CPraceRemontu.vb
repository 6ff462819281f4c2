''' <summary>
''' Holds the labour entries of one building repair. The base collection selects rows of
''' tbPraceRemontow whose IdRemontuBudynku matches the parent, ordered by Id, and this class builds
''' each CPracaRemontu from an id or an XML element, handing it the parent so the item does not load
''' its own.
''' </summary>
Public Class CPraceRemontu
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CRemontBudynku)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdRemontuBudynku"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbPraceRemontow"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjRet As CBaseDbObject
        lObjRet = New CPracaRemontu(lObjParent)
        lObjRet.Fill(lIntId)
        Return lObjRet
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lDbObjectItem As New CPracaRemontu(lObjParent)
        lDbObjectItem.FillObjectFromXml(lObjXmlElement)
        Return lDbObjectItem
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Id"
    End Function

End Class
