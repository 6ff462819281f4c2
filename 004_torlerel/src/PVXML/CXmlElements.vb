' Keeps an element's children in insertion order. Each child's Index field always equals its list
' position: Add sets it directly, and removal or replacement renumbers the children from the
' affected position. Lookup by name is a linear search that returns the first match.
Namespace PVXML
Public Class CXmlElements
    Inherits System.Collections.CollectionBase
    Private mvarCurIndex As Integer = -1

    Public Function Add(ByVal Item As CBaseXmlElement) As Integer
        ' List.Add appends, so the current Count is the position the item is about to take.
        Item.Index = List.Count
        Return List.Add(Item)
    End Function

    Public Sub Remove(ByVal Item As CBaseXmlElement)
        ' Removal uses the item's stored Index rather than searching, so it depends on the
        ' renumbering below being current.
        If Item.Index >= 0 And Item.Index <= List.Count - 1 Then List.RemoveAt(Item.Index)
    End Sub

    ''' <summary>
    ''' Only the first child with that name is removed. The loop exits right away because the list
    ''' has just changed.
    ''' </summary>
    Public Sub Remove(ByVal ItemName As String)
        Dim objXmlElement As CBaseXmlElement
        For Each objXmlElement In List
            If objXmlElement.Name = ItemName Then
                Remove(objXmlElement)
                Exit For
            End If
        Next
    End Sub

    Private Sub ReindexItems(Optional ByVal lIntStartIndex As Integer = 0)
        Dim i As Integer
        For i = lIntStartIndex To List.Count - 1
            CType(List(i), CBaseXmlElement).Index = i
        Next
    End Sub

    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        ' After RemoveAt(2) in a list of five, the items formerly at 3 and 4 get Index 2 and 3.
        ReindexItems(index) 'Re-Indexiere alle Elemente ab dem Index des gelöschten Elements 
    End Sub

    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        ' Replacing an item does not go through Add, so the new item gets its Index here.
        ReindexItems(index) 'Re-Indexiere
    End Sub

    Default Public Property Item(ByVal index As Integer) As CBaseXmlElement
        Get
            Return CType(List(index), CBaseXmlElement)
        End Get
        Set(ByVal Value As CBaseXmlElement)
            List(index) = Value
        End Set
    End Property

    Default Public Property Item(ByVal name As String) As CBaseXmlElement
        Get
            Dim objXmlElement As CBaseXmlElement
            For Each objXmlElement In List
                If objXmlElement.Name = name Then
                    Return objXmlElement
                End If
            Next
            ' An unknown name gives Nothing, so callers that dereference the result must handle
            ' that case.
            Return Nothing
        End Get
        Set(ByVal Value As CBaseXmlElement)
            ' Replaces the first child with a matching name through its Index. If no child has
            ' that name, nothing happens.
            Dim mycXmlElement As CBaseXmlElement
            For Each mycXmlElement In List
                If mycXmlElement.Name = name Then
                    List(mycXmlElement.Index) = Value
                    Exit For
                End If
            Next
        End Set
    End Property

    Public Function Exist(ByVal name As String) As Boolean
        Try
            ' An unknown name makes Item return Nothing. The resulting NullReferenceException is
            ' caught and gives False, and a found child with an empty name also gives False.
            If Not Item(name).Name = "" Then Exist = True
        Catch ex As Exception
            Exist = False
        End Try
    End Function

    Public Function XMLString() As String
        Dim lStrXML As String = ""
        Dim objXmlElement As CBaseXmlElement
        For Each objXmlElement In Me
            ' Each child's XML is followed by CrLf.
            lStrXML = lStrXML & objXmlElement.XMLString() & vbCrLf
        Next
        Return lStrXML
    End Function
End Class
End Namespace
