''' <summary>
''' A typed CollectionBase list of CReportTextField. Add returns the new item's index, and the
''' indexer reads or replaces the entry at that position.
''' </summary>
Public Class CReportTextFields
    Inherits CollectionBase

    Public Function Add(ByVal lObjItem As CReportTextField) As Integer

        Return List.Add(lObjItem)

    End Function

    Default Public Property Item(ByVal Index As Integer) As CReportTextField
        Get
            Return CType(List(Index), CReportTextField)
        End Get
        Set(ByVal Value As CReportTextField)
            Dim lReportTextField As CReportTextField = Value
            List(Index) = lReportTextField
        End Set
    End Property


End Class
