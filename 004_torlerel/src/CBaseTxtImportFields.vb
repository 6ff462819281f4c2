''' <summary>
''' Keeps CBaseTxtImportField items in order and makes each item's Index match its list position, so
''' Remove and the name-based setter can find an item by its stored Index. Add stamps the next
''' position before appending. After every removal or replacement, the items from the affected
''' position onward are renumbered.
''' </summary>
Public Class CBaseTxtImportFields
    Inherits CollectionBase

    Default Public Overridable Property Item(ByVal Index As Integer) As CBaseTxtImportField
        Get
            ' Out-of-range positions give Nothing instead of throwing.
            If Index >= 0 And Index <= Me.List.Count - 1 Then
                Item = Me.List(Index)
            Else
                Item = Nothing
            End If
        End Get
        Set(ByVal Value As CBaseTxtImportField)
            Value.Index = Index
            Me.List(Index) = Value
        End Set
    End Property
    Default Public Overridable Property Item(ByVal Name As String) As CBaseTxtImportField
        Get
            Dim lObjItem As CBaseTxtImportField
            ' Linear search: the first item whose Name matches is returned, and Nothing when none
            ' does.
            For Each lObjItem In Me
                If lObjItem.Name = Name Then
                    Return lObjItem
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal Value As CBaseTxtImportField)
            ' Replaces the first item with a matching Name; if none matches, nothing changes.
            Dim lObjItem As CBaseTxtImportField
            For Each lObjItem In Me
                If lObjItem.Name = Name Then
                    Value.Index = lObjItem.Index
                    Me.List(lObjItem.Index) = Value
                    Exit For
                End If
            Next
        End Set
    End Property
    Public Function Add(ByVal lObjItem As CBaseTxtImportField) As Integer
        lObjItem.Index = Me.List.Count
        Dim lIntResult As Integer = Me.List.Add(lObjItem)
        Add = lIntResult
    End Function
    Public Sub Remove(ByVal lObjItem As CBaseTxtImportField)
        ' Removes whatever sits at the item's stored Index. Removing position 1 of four shifts the
        ' items at 2 and 3 down to 1 and 2, and OnRemoveComplete renumbers them.
        If lObjItem.Index >= 0 And lObjItem.Index <= Me.List.Count - 1 Then
            Me.List.RemoveAt(lObjItem.Index)
        End If
    End Sub
    Private Sub ReindexItems(Optional ByVal lIntStartIndex As Integer = 0)
        Dim lIntIndex As Integer
        For lIntIndex = lIntStartIndex To Me.List.Count - 1
            CType(Me.List(lIntIndex), CBaseTxtImportField).Index = lIntIndex
        Next
    End Sub
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        ReindexItems(index)
    End Sub
    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        ReindexItems(index)
    End Sub
End Class
