' Defines the concrete attribute class and the ordered collection of attributes that every element
' owns. The collection uses the same scheme as CXmlElements: each attribute's Index matches its
' list position, Add sets it and removal or replacement renumbers. Name lookup returns the first
' match, or Nothing when there is none. Serialization walks the collection in insertion order.
Namespace PVXML
''' <summary>
''' Concrete attribute type. It only forwards to the base constructors, since the abstract base
''' cannot be created directly.
''' </summary>
Public Class CXmlElementAttrib
    Inherits CBaseXmlElementAttrib

    Public Sub New(ByVal lStrAttribName As String)
        MyBase.New(lStrAttribName)
    End Sub

    Public Sub New(ByVal lStrAttribName As String, ByVal lStrValue As String)
        MyBase.New(lStrAttribName, lStrValue)
    End Sub
End Class

Public Class CXmlElementAttribs
    Inherits System.Collections.CollectionBase

    Public Function Add(ByVal Item As CXmlElementAttrib) As Integer
        ' The stored Index is the position after appending, which Remove later relies on.
        Item.Index = List.Count
        Return List.Add(Item)
    End Function

    Public Sub Remove(ByVal Item As CXmlElementAttrib)
        ' Removal goes by the attribute's stored Index, not by searching for it.
        If Item.Index >= 0 And Item.Index <= List.Count - 1 Then List.RemoveAt(Item.Index)
    End Sub

    Private Sub ReindexItems(Optional ByVal lIntStartIndex As Integer = 0)
        Dim i As Integer
        For i = lIntStartIndex To List.Count - 1
            CType(List(i), CXmlElementAttrib).Index = i
        Next
    End Sub

    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        ' Renumbers the attributes after the removed one so that each Index matches its position
        ' again.
        ReindexItems(index) 'Re-Indexiere alle Elemente ab dem Index des gelöschten Elements 
    End Sub

    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        ' A replaced attribute gets its Index here, since replacement does not go through Add.
        ReindexItems(index) 'Re-Indexiere
    End Sub

    Default Public Property Item(ByVal index As Integer) As CXmlElementAttrib
        Get
            Return CType(List(index), CXmlElementAttrib)
        End Get
        Set(ByVal Value As CXmlElementAttrib)
            List(index) = Value
        End Set
    End Property

    Default Public Property Item(ByVal name As String) As CXmlElementAttrib
        Get
            Dim objXmlElementAttrib As CXmlElementAttrib
            For Each objXmlElementAttrib In List
                If objXmlElementAttrib.Name = name Then
                    Return objXmlElementAttrib
                End If
            Next
            ' Returns Nothing when no attribute has the name.
            Return Nothing
        End Get
        Set(ByVal Value As CXmlElementAttrib)
            ' Replaces only the first attribute with that name. Nothing is added when no attribute
            ' matches.
            Dim mycXmlElementAttrib As CXmlElementAttrib
            For Each mycXmlElementAttrib In List
                If mycXmlElementAttrib.Name = name Then
                    List(mycXmlElementAttrib.Index) = Value
                    Exit For
                End If
            Next
        End Set
    End Property

End Class
End Namespace
