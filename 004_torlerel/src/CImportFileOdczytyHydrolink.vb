''' <summary>
''' Imports meter readings from a Hydrolink-format file, with rows identified by meter number.
''' IsValidOrgFileRow requires at least 37 fields and a numeric reading in field twelve. GetFileRow
''' looks up the row by the meter number in field three (index 2) and stores the reading from index
''' 11.
''' </summary>
Public Class CImportFileOdczytyHydrolink
    Inherits CBaseImportFileOdczyty

    Public Sub New(ByVal lStrFileName As String)
        ImportParams = New CImportOdczytyParams
        ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.HYDROLINK_NRMIERNIKA
        ImportParams.File = lStrFileName
    End Sub

    Protected Overrides Function GetFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CImportFileOdczytyRow
        Dim lObjRow As New CImportFileOdczytyRow
        lObjRow = GetRowByNrMiernika(lOrgFileRow(2))
        ' The reading is parsed as it stands, with no dot-to-comma replacement.
        lObjRow.StanAkt = PVToDecimal(lOrgFileRow(11), 4)
        Return lObjRow

    End Function

    ''' <summary>
    ''' If the field-count check fails, its message is returned and the reading column is not checked.
    ''' </summary>
    Protected Overrides Function IsValidOrgFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As OperationResult
        Dim lObjRet As New OperationResult
        ' 37 fields give upper bound 36, so a 36-field row (upper bound 35) is rejected, even
        ' though only indexes 2 and 11 are read.
        If lOrgFileRow.GetUpperBound(0) < 36 Then
            lObjRet = New OperationResult(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 37 pól w wierszu!")
            Return lObjRet
        End If
        If Not IsNumeric(lOrgFileRow(11)) Then
            lObjRet = New OperationResult(False, "Wiersz: " & lIntNrWiersza & ". W polu 12 oczekiwano wartości odczytu.")
        End If
        Return lObjRet

    End Function
End Class
