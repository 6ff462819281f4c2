''' <summary>
''' A typed CollectionBase list of CReportTableParameter. Add returns the new item's index, and the
''' indexer casts on read and replaces the entry at that index on write.
''' </summary>
Public Class CReportTableParameters
    Inherits CollectionBase

    Public Function Add(ByVal lObjItem As CReportTableParameter) As Integer

        Return List.Add(lObjItem)

    End Function

    Default Public Property Item(ByVal Index As Integer) As CReportTableParameter
        Get
            Return CType(List(Index), CReportTableParameter)
        End Get
        Set(ByVal Value As CReportTableParameter)
            Dim lReportTableParameter As CReportTableParameter = Value
            List(Index) = lReportTableParameter
        End Set
    End Property


End Class
