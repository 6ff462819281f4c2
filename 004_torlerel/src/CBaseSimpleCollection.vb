'CBaseSimpleCollection.vb - akcje dla kolekcji obiektow bazodanowych

Option Explicit On

''' <summary>
''' In-memory counterpart of CBaseDbCollection for CObject items: it keeps each item's Index equal
''' to its list position, but has no parent, database, XML or deletion tracking.
''' </summary>
Public MustInherit Class CBaseSimpleCollection
    Inherits CollectionBase


#Region "Ctor"
    Friend Sub New()
    End Sub
#End Region

    Private mvarMoveItem As Boolean = False

#Region "Filling"
    'wypełnienie elementu ListViewItem
    Protected Overridable Sub PVFillListVItem(ByRef lObjListVItem As ListViewItem, ByVal lObjItem As CObject)
    End Sub

    Protected Overridable Sub AfterAdd(ByVal e As CObject)
    End Sub

    'nazwa kolekcji jako element XMLowy
    Protected Overridable Function InnerName() As String
        Return ToString()
    End Function
#End Region

#Region "Items"
    Public Function Add(ByVal lObjItem As CObject) As Integer
        ' Index is set to the current count before appending, so it matches the new position.
        lObjItem.Index = List.Count

        Add = List.Add(lObjItem)

        AfterAdd(lObjItem)
    End Function

    Public Sub Remove(ByVal lObjItem As CObject)
        ' Removal goes by the stored Index, not by reference; an out-of-range Index is ignored,
        ' and OnRemoveComplete renumbers the rest.
        If (lObjItem.Index >= 0) And _
            (lObjItem.Index <= (List.Count - 1)) Then
            List.RemoveAt(lObjItem.Index)
        End If
    End Sub

    'zamiana indeksow
    Private Sub ReindexItems(Optional ByVal lIntStartIndex As Integer = 0)
        ' Renumbers from lIntStartIndex to the end; earlier positions are not affected by a
        ' removal or replacement at that index.
        Dim lIntIndex As Integer

        'Przenumerowanie indexow zachowanie kolejnosci listy
        For lIntIndex = lIntStartIndex To List.Count - 1
            CType(List.Item(lIntIndex), CObject).Index = lIntIndex
        Next lIntIndex
    End Sub

    'przesun kod elementu w gore
    Friend Sub MoveItemUp(ByVal lObjItem As CObject)
        mvarMoveItem = True

        Try
            ' Item 0 stays in place; after RemoveAt the moved item still holds its old Index, so
            ' it is reinserted one place higher, for example from 3 to 2.
            If ((lObjItem.Index > 0)) And _
                ((lObjItem.Index <= (List.Count - 1))) Then
                List.RemoveAt(lObjItem.Index)
                List.Insert(lObjItem.Index - 1, lObjItem)

                ' Insert does not renumber, so the whole list is renumbered here.
                ReindexItems()
            End If
        Catch ex As Exception
        End Try

        mvarMoveItem = False
    End Sub

    'przesun kod elementu w dol
    Friend Sub MoveItemDown(ByVal lObjItem As CObject)
        mvarMoveItem = True

        Try
            ' The last item cannot move down; it is reinserted one past its old Index, for example
            ' from 1 to 2.
            If (lObjItem.Index >= 0) And _
                    ((lObjItem.Index < (List.Count - 1))) Then
                List.RemoveAt(lObjItem.Index)
                List.Insert(lObjItem.Index + 1, lObjItem)

                ReindexItems()
            End If
        Catch ex As Exception
        End Try


        mvarMoveItem = False
    End Sub

    Default Public Overridable Property Item(ByVal Index As Integer) As CObject
        Get
            ' An out-of-range index yields Nothing instead of an exception.
            If (Index >= 0) And _
                (Index <= (List.Count - 1)) Then
                Return List.Item(Index)
            End If
            Return Nothing
        End Get
        Set(ByVal lObjItem As CObject)
            ' The item takes this Index, and OnSetComplete renumbers from here onward.
            lObjItem.Index = Index
            List.Item(Index) = lObjItem
        End Set
    End Property

    'ostatni element listy
    Public ReadOnly Property LastItem() As CObject
        Get
            If List.Count > 0 Then
                Return List.Item(List.Count - 1)
            End If
            Return Nothing
        End Get
    End Property

    'pierwszy element listy
    Public ReadOnly Property FirstItem() As CObject
        Get
            If List.Count > 0 Then
                Return List.Item(0)
            End If
            Return Nothing
        End Get
    End Property
#End Region

#Region "Kolekcja"
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        ' Example: removing position 0 from three items renumbers the remaining two to 0 and 1.
        ReindexItems(index)
    End Sub

    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        ReindexItems(index)
    End Sub
#End Region

#Region "Fill Objects"
    Public Sub FillListV(ByRef lObjLstV As ListView, Optional ByVal lIntImageIndex As Integer = 0)
        lObjLstV.SuspendLayout()
        lObjLstV.Items.Clear()

        Dim lListVItem As ListViewItem
        Dim lObjItem As CObject

        'wypełnienie danymi tej listy
        For Each lObjItem In List
            lListVItem = New ListViewItem
            PVFillListVItem(lListVItem, lObjItem)
            lObjLstV.Items.Add(lListVItem)
            ' With a state image list the image goes to StateImageIndex, otherwise to ImageIndex.
            If Not (lObjLstV.StateImageList Is Nothing) Then
                lListVItem.StateImageIndex = lIntImageIndex
            Else
                lListVItem.ImageIndex = lIntImageIndex
            End If
        Next lObjItem


        lObjLstV.ResumeLayout()
    End Sub
#End Region

End Class
