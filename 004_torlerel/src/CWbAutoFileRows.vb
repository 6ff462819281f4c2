''' <summary>
''' Typed view over CBaseSimpleCollection: the default indexer casts stored items to CWbAutoFileRow
''' on read and stores values unchanged on write.
''' </summary>
Public Class CWbAutoFileRows
    Inherits CBaseSimpleCollection

    Default Public Overloads Property ItemByIndex(ByVal Index As Integer) As CWbAutoFileRow
        Get
            ItemByIndex = CType(Me.Item(Index), CWbAutoFileRow)
        End Get
        Set(ByVal Value As CWbAutoFileRow)
            Me.Item(Index) = Value
        End Set
    End Property

End Class
