''' <summary>
''' Supplies CBaseMainDbCollection with table tbTypyVat and two CTypVat factories, one filling an
''' item by database id through Fill and one from an XML element; it overrides no sort clause and
''' adds no lookups.
''' </summary>
Public Class CTypyVat

    Inherits CBaseMainDbCollection

    Friend Sub New(lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbTypyVat"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As CBaseDbObject = New CTypVat(Db)
        lClass.Fill(lIntId)
        Return lClass
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As New CTypVat
        lClass.FillObjectFromXml(lObjXmlElement)
        Return lClass
    End Function

End Class
