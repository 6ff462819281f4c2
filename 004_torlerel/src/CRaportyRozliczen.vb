Imports System.Xml

''' <summary>
''' Settlement reports from tbRaportyRozliczen. Reports with the same Sort value are ordered by
''' Nazwa.
''' </summary>
Public Class CRaportyRozliczen
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRaportyRozliczen"
    End Function

    ''' <summary>
    ''' Builds an item for a database id by creating a CRaportRozliczenia bound to this collection's
    ''' Db and calling Fill with that id; the parent argument is not used.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRaportRozliczenia(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    ''' <summary>
    ''' Builds an item from an XML element instead; unlike the id overload, the object is created
    ''' without a CDb, and the parent is not used.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CRaportRozliczenia()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort, Nazwa"
    End Function
End Class
