''' <summary>
''' Report formula fields, reached by position or by name.
''' </summary>
Public Class CReportFormulaFields
    Inherits CollectionBase

    Public Function Add(ByVal lObjItem As CReportFormulaField) As Integer

        ' Returns the zero-based position the field lands at; names are not checked, so duplicates
        ' can be added and only the first is reachable by name.
        Return List.Add(lObjItem)

    End Function

    Default Public Property Item(ByVal Index As Integer) As CReportFormulaField
        Get
            ' Index must be 0 to Count - 1; the underlying list rejects others with
            ' ArgumentOutOfRangeException.
            Return CType(List(Index), CReportFormulaField)
        End Get
        Set(ByVal Value As CReportFormulaField)
            Dim lReportFormulaField As CReportFormulaField = Value
            List(Index) = lReportFormulaField
        End Set
    End Property

    ''' <summary>
    ''' Linear search that returns the first field with that name, or Nothing.
    ''' </summary>
    Default Public Property Item(ByVal lName As String) As CReportFormulaField
        Get
            For lCounter As Integer = 0 To List.Count - 1
                If CType(List(lCounter), CReportFormulaField).Name = lName Then
                    Return CType(List(lCounter), CReportFormulaField)
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal Value As CReportFormulaField)
            ' Unlike the getter, this replaces every field whose name matches, not only the first;
            ' when no name matches, nothing is stored and Value is dropped.
            For lCounter As Integer = 0 To List.Count - 1
                If CType(List(lCounter), CReportFormulaField).Name = lName Then
                    List(lCounter) = Value
                End If
            Next
        End Set
    End Property

End Class
