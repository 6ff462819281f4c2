''' <summary>
''' Default indexer over CBaseSimpleCollection that reads items back as CWbAutoPozycjaWyciagu
''' through CType and writes them straight into the base Item.
''' </summary>
Public Class CWbAutoPozycjeWyciagu
    Inherits CBaseSimpleCollection

    Default Public Overloads Property ItemByIndex(ByVal Index As Integer) As CWbAutoPozycjaWyciagu
        Get
            ItemByIndex = CType(Me.Item(Index), CWbAutoPozycjaWyciagu)
        End Get
        Set(ByVal Value As CWbAutoPozycjaWyciagu)
            Me.Item(Index) = Value
        End Set
    End Property
End Class
