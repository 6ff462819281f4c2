''' <summary>
''' Wraps CBaseSimpleCollection with a default indexer that returns items cast to CWbAutoOrygFileRow
''' and writes values directly into Item.
''' </summary>
Public Class CWbAutoOrygFileRows
    Inherits CBaseSimpleCollection

    Default Public Overloads Property ItemByIndex(ByVal Index As Integer) As CWbAutoOrygFileRow
        Get
            ItemByIndex = CType(Me.Item(Index), CWbAutoOrygFileRow)
        End Get
        Set(ByVal Value As CWbAutoOrygFileRow)
            Me.Item(Index) = Value
        End Set
    End Property
End Class
