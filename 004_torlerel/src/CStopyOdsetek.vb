''' <summary>
''' Holds the rates of a CRodzajOdsetek, read from tbStopyOdsetek by IdRodzajuOdsetek. Factories
''' build each CStopaOdsetek under the given parent, from a row Id or an XML element.
''' </summary>
Public Class CStopyOdsetek
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CRodzajOdsetek)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdRodzajuOdsetek"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbStopyOdsetek"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CStopaOdsetek(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjStopaOdsetek As CStopaOdsetek = New CStopaOdsetek(lObjParent)
        lObjStopaOdsetek.FillObjectFromXml(lObjXmlElement)
        Return lObjStopaOdsetek
    End Function
    ''' <summary>
    ''' Sorts ascending by DataOd, so the earliest-starting rate is first in the list.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY DataOd"
    End Function
End Class
