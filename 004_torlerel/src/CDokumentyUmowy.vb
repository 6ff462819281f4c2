''' <summary>
''' Keeps the document records of a CUmowa, stored in table tbDokumentyUmow and linked to their
''' parent through column IdUmowy. CBaseDbCollection reads TableName and ParentFieldName to load and
''' save the set. It calls the two GetDbObjectItem overloads to build a CDokumentUmowy for the given
''' parent, either from a database id or from an XML element.
''' </summary>
Public Class CDokumentyUmowy
    Inherits CBaseDbCollection

    '********************************
    Friend Sub New(ByVal lObjParent As CUmowa)
        MyBase.New(lObjParent)
    End Sub
    '********************************

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            ParentFieldName = "IdUmowy"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbDokumentyUmow"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CDokumentUmowy(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim ObjDokument As New CDokumentUmowy(lObjParent)
        Call ObjDokument.FillObjectFromXml(lObjXmlElement)

        GetDbObjectItem = ObjDokument
    End Function

    Default Public Overloads Overridable Property Item(ByVal Index As Integer) As CDokumentUmowy
        Get
            Item = CType(List.Item(Index), CDokumentUmowy)
        End Get
        Set(ByVal Value As CDokumentUmowy)
            ' Assigning through the indexer re-points the item to this collection's parent and
            ' stores the slot number in its Index before it replaces the old entry.
            Value.Parent = Me.Parent
            Value.Index = Index
            List.Item(Index) = Value
        End Set
    End Property
End Class
