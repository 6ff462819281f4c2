''' <summary>
''' Loads and holds one level of statement positions from tbPozycjeZestawienKs, filtered by a column
''' chosen from the parent's type name and ordered by Sort. Items are built from a row Id or from an
''' XML element. The collection's parent is always passed to the item constructor, so a loaded item
''' does not rebuild its parent from the row.
''' </summary>
Public Class CPozycjeZestawieniaKs
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CBaseDbObject)

        'zawsze przy inicjacji nowego obiektu
        MyBase.New(lObjParent)

    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPozycjeZestawienKs"
    End Function

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ' A position parent filters on IdParent, and a statement parent filters on
            ' IdZestawienia.
            Select Case TypeName(Me.Parent)
                Case "CPozycjaZestawieniaKs"
                    Return "IdParent"
                Case "CZestawienieKs"
                    Return "IdZestawienia"
            End Select
            ' Any other parent type yields an empty column name.
            Return ""
        End Get
    End Property

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPozycjaZestawieniaKs(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPozycjaZestawieniaKs(lObjParent)
        DirectCast(GetDbObjectItem, CPozycjaZestawieniaKs).FillObjectFromXml(lObjXmlElement)
    End Function

    ''' <summary>
    ''' Sort is set by SetSortFieldsFromIndex, so the load order follows the order last saved from
    ''' the collection positions.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

End Class
