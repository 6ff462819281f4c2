''' <summary>
''' A typed CollectionBase list of CReportTable. Add returns the new index, and the indexer reads or
''' replaces the entry at a position.
''' </summary>
Public Class CReportTables
    Inherits CollectionBase

    Public Function Add(ByVal lObjItem As CReportTable) As Integer

        Return List.Add(lObjItem)

    End Function

    Default Public Property Item(ByVal Index As Integer) As CReportTable
        Get
            Return CType(List(Index), CReportTable)
        End Get
        Set(ByVal Value As CReportTable)
            Dim lReportTable As CReportTable = Value
            List(Index) = lReportTable
        End Set
    End Property

End Class
