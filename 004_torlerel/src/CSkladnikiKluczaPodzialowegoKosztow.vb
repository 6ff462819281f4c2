''' <summary>
''' Holds the components of a cost allocation key, loaded from tbSkladnikiKluczyPodzialowychKosztow
''' through IdKluczaPodzialowegoKosztow. Items are built as CSkladnikKluczaPodzialowegoKosztow under
''' the given parent, from a row Id or from an XML element. ExistSkladnik checks whether a component
''' is already part of the key.
''' </summary>
Public Class CSkladnikiKluczaPodzialowegoKosztow
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CKluczPodzialowyKosztow)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdKluczaPodzialowegoKosztow"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbSkladnikiKluczyPodzialowychKosztow"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CSkladnikKluczaPodzialowegoKosztow(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjSkladnikKluczaPodzialowegoKosztow As CSkladnikKluczaPodzialowegoKosztow = New CSkladnikKluczaPodzialowegoKosztow(lObjParent)
        lObjSkladnikKluczaPodzialowegoKosztow.FillObjectFromXml(lObjXmlElement)
        Return lObjSkladnikKluczaPodzialowegoKosztow
    End Function
    ''' <summary>
    ''' Compares Skladnik.Id values, so any CSkladnik carrying the same Id matches. It stops at the
    ''' first hit and returns False for an empty key.
    ''' </summary>
    Friend Function ExistSkladnik(ByVal lObjItem As CSkladnik) As Boolean
        Dim lObjSkladnikiKluczyPodzialowychKosztow As CSkladnikKluczaPodzialowegoKosztow = Nothing
        For Each lObjSkladnikiKluczyPodzialowychKosztow In Me
            If lObjSkladnikiKluczyPodzialowychKosztow.Skladnik.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
End Class
