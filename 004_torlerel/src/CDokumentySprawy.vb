''' <summary>
''' Keeps the document records of a CSprawa, stored in table tbDokumentySpraw and linked to their
''' parent through column IdSprawy. CBaseDbCollection reads TableName and ParentFieldName to load
''' and save the set. It calls the two GetDbObjectItem overloads to build a CDokumentSprawy for the
''' given parent, either from a database id or from an XML element.
''' </summary>
Public Class CDokumentySprawy
    Inherits CBaseDbCollection

    '********************************
    Friend Sub New(ByVal lObjParent As CSprawa)
        MyBase.New(lObjParent)
    End Sub
    '********************************

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            ParentFieldName = "IdSprawy"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbDokumentySpraw"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CDokumentSprawy(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim ObjDokument As New CDokumentSprawy(lObjParent)
        Call ObjDokument.FillObjectFromXml(lObjXmlElement)

        GetDbObjectItem = ObjDokument
    End Function

    Default Public Overloads Overridable Property Item(ByVal Index As Integer) As CDokumentSprawy
        Get
            Item = CType(List.Item(Index), CDokumentSprawy)
        End Get
        Set(ByVal Value As CDokumentSprawy)
            ' Assigning through the indexer re-points the item to this collection's parent and
            ' stores the slot number in its Index before it replaces the old entry.
            Value.Parent = Me.Parent
            Value.Index = Index
            List.Item(Index) = Value
        End Set
    End Property
End Class
