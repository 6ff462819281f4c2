''' <summary>
''' Imports meter readings from a FILA-format file, with rows identified by meter number. The
''' constructor sets the format and file path. IsValidOrgFileRow requires at least six fields and a
''' numeric reading in field six. GetFileRow then finds the row for the meter number in field five
''' and stores the reading there.
''' </summary>
Public Class CImportFileOdczytyFila
    Inherits CBaseImportFileOdczyty


    Public Sub New(ByVal lStrFileName As String)
        ImportParams = New CImportOdczytyParams
        ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.FILA_NRMIERNIKA
        ImportParams.File = lStrFileName
    End Sub

    Protected Overrides Function GetFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CImportFileOdczytyRow
        Dim lObjRow As New CImportFileOdczytyRow
        lObjRow = GetRowByNrMiernika(lOrgFileRow(4))
        ' Dots become commas before parsing, so "123.4567" is read as "123,4567" with a comma
        ' decimal separator.
        lObjRow.StanAkt = PVToDecimal(lOrgFileRow(5).Replace(".", ","), 4)
        Return lObjRow

    End Function

    ''' <summary>
    ''' If the field-count check fails, its message is returned at once and the reading column is
    ''' not checked.
    ''' </summary>
    Protected Overrides Function IsValidOrgFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As OperationResult
        Dim lObjRet As New OperationResult
        ' The upper bound is one less than the field count, so a five-field row (upper bound 4) is
        ' rejected.
        If lOrgFileRow.GetUpperBound(0) < 5 Then
            lObjRet = New OperationResult(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 6 pól w wierszu!")
            Return lObjRet
        End If
        ' The same dot-to-comma replacement as in GetFileRow, so the check sees the text that will
        ' be parsed.
        If Not IsNumeric(lOrgFileRow(5).Replace(".", ",")) Then
            lObjRet = New OperationResult(False, "Wiersz: " & lIntNrWiersza & ". W polu 6 oczekiwano wartości odczytu.")
        End If
        Return lObjRet

    End Function
End Class
