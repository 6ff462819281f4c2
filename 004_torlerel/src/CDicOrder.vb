' ListView sorter that compares the text of one column, plus a small base object carrying an index
' and a tag.
Imports torlerel.CApp

Public Class CListVItemSorter
    Implements System.Collections.IComparer
    Private mvarColumnIndex As Integer = 0
    Sub New()
        MyBase.new()
    End Sub
    Sub New(ByVal lIntColumnIndex As Integer)
        Me.mvarColumnIndex = lIntColumnIndex
    End Sub
    ''' <summary>
    ''' When both texts start with a digit, both are left-padded with zeros to the same length, so
    ''' numbers order by value: "9" and "10" become "09" and "10". Otherwise both are right-padded,
    ''' so "ab" and "abc" compare as "ab0" and "abc". Empty text counts as non-numeric.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim lStr1 As String
        Dim lStr2 As String
        Dim max As Integer
        ' Both arguments must be ListViewItem objects with a subitem at the column index.
        lStr1 = CType(x, ListViewItem).SubItems(Me.mvarColumnIndex).Text
        lStr2 = CType(y, ListViewItem).SubItems(Me.mvarColumnIndex).Text
        max = Math.Max(lStr1.Length, lStr2.Length)
        If IsNumeric(Microsoft.VisualBasic.Left(lStr1, 1)) And IsNumeric(Microsoft.VisualBasic.Left(lStr2, 1)) Then
            Compare = String.Compare(lStr1.PadLeft(max, "0"c), lStr2.PadLeft(max, "0"c))
        Else
            Compare = String.Compare(lStr1.PadRight(max, "0"c), lStr2.PadRight(max, "0"c))
        End If
    End Function
    Public Property ColumnIndex() As Integer
        Get
            ColumnIndex = mvarColumnIndex
        End Get
        Set(ByVal lprop As Integer)
            mvarColumnIndex = lprop
        End Set
    End Property
End Class
Public Class CObject
    ''' <summary>
    ''' Holds -1 until an index is assigned.
    ''' </summary>
    Private mvarIndex As Integer = -1
    Private mvarTag As Object
    Friend Sub New()
    End Sub
    Public Property Index() As Integer
        Get
            Index = Me.mvarIndex
        End Get
        Set(ByVal lprop As Integer)
            Me.mvarIndex = lprop
        End Set
    End Property
    Public Property Tag() As Object
        Get
            Tag = mvarTag
        End Get
        Set(ByVal lprop As Object)
            mvarTag = lprop
        End Set
    End Property
    ''' <summary>
    ''' Returns an empty string unless a subclass overrides it.
    ''' </summary>
    Public Overridable Function ToText() As String
        ToText = ""
    End Function
End Class
