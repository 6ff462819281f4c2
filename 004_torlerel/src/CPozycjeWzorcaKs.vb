''' <summary>
''' Holds the lines of a CWzorzecKs template, read from tbPozycjeWzorcowKs by IdWzorca. Factories
''' build each CPozycjaWzorcaKs under the given parent, from a row Id or from an XML element.
''' </summary>
Public Class CPozycjeWzorcaKs
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CWzorzecKs)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdWzorca"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPozycjeWzorcowKs"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPozycjaWzorcaKs(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycjaWzorca As CPozycjaWzorcaKs = New CPozycjaWzorcaKs(lObjParent)
        lObjPozycjaWzorca.FillObjectFromXml(lObjXmlElement)
        Return lObjPozycjaWzorca
    End Function
    ''' <summary>
    ''' Lines come back by the Sort column ascending, so template order is set by that column and
    ''' not by row Id.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function
End Class
