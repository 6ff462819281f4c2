''' <summary>
''' Sub-lines share tbRaportyKs with their parent lines, linked by the IdParent column.
''' </summary>
Public Class CPozycjeRaportuKs
    Inherits CBasePozycjeRaportu

    Friend Sub New(lObjParent As CPozycjaRaportuKs)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRaportyKs"
    End Function

    ''' <summary>
    ''' Creates a new line under the given parent, then loads its values for the given id through
    ''' Fill.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPozycjaRaportuKs(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function

    ''' <summary>
    ''' Same as the id overload, but the new line takes its values from the XML element rather than
    ''' the table.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPozycjaRaportuKs(lObjParent)
        GetDbObjectItem.FillObjectFromXml(lObjXmlElement)
    End Function

End Class
