Public Class CImportFileOdczytyFila
    Inherits CBaseImportFileOdczyty


    Public Sub New(ByVal lStrFileName As String)
        ImportParams = New CImportOdczytyParams
        ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.FILA_NRMIERNIKA
        ImportParams.File = lStrFileName
    End Sub

    ''' <summary>
    ''' Takes the meter number from the fifth column and the reading from the sixth. Dots are turned
    ''' into commas before the reading is converted.
    ''' </summary>
    Protected Overrides Function GetFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CImportFileOdczytyRow
        Dim lObjRow As New CImportFileOdczytyRow
        lObjRow = GetRowByNrMiernika(lOrgFileRow(4))
        lObjRow.StanAkt = PVToDecimal(lOrgFileRow(5).Replace(".", ","), 4)
        Return lObjRow

    End Function

    ''' <summary>
    ''' If both checks fail, the reading-column message replaces the field-count one, so only the
    ''' last failure is reported.
    ''' </summary>
    Protected Overrides Function IsValidOrgFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As OperationResult
        Dim lObjRet As New OperationResult
        If lOrgFileRow.GetUpperBound(0) < 6 Then
            lObjRet = New OperationResult(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 6 pól w wierszu!")
        End If
        If Not IsNumeric(lOrgFileRow(5).Replace(".", ",")) Then
            lObjRet = New OperationResult(False, "Wiersz: " & lIntNrWiersza & ". W polu 6 oczekiwano wartości odczytu.")
        End If
        Return lObjRet

    End Function
End Class
