' Collection over tbRodzajeOdsetek that creates a CRodzajOdsetek from each row id, filled from the
' database, or from each XML element. It overrides no ordering and adds no lookups, so both come
' from CBaseMainDbCollection.
Imports System.Xml

Public Class CRodzajeOdsetek
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRodzajeOdsetek"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRodzajOdsetek(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CRodzajOdsetek()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function
End Class
