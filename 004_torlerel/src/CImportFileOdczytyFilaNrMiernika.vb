''' <summary>
''' Reads meter readings from rows of at least six fields, looking up each row by the meter number
''' in field five and setting its reading from field six.
''' </summary>
Public Class CImportFileOdczytyFilaNrMiernika
	Inherits CBaseImportFileOdczyty
	Public Sub New(lStrFileName As String)

		ImportParams = New CImportOdczytyParams
		ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.FILA_NRMIERNIKA
		ImportParams.File = lStrFileName

	End Sub


	Protected Overrides Function GetFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CImportFileOdczytyRow
		Dim lRet As New CImportFileOdczytyRow
		' The meter number is field 5 (index 4) and the reading is field 6 (index 5).
		lRet = GetRowByNrMiernika(lOrgFileRow(4))
		' Dots become commas, so 12.5 is handed to the parser as 12,5, the same form the validity
		' check tests.
		lRet.StanAkt = mdlPvFunctions.PVToDecimal(lOrgFileRow(5).Replace(".", ","), 4)

		Return lRet
	End Function

	Protected Overrides Function IsValidOrgFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CRet
		Dim lRet As New CRet
		' An upper bound below 5 means fewer than six fields, so indexes 4 and 5 read in
		' GetFileRow would be out of range.
		If lOrgFileRow.GetUpperBound(0) < 5 Then
			Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 6 pól w wierszu!")
		ElseIf Not IsNumeric(lOrgFileRow(5).Replace(".", ",")) Then
			Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 6 oczekiwano wartości odczytu.")
		End If

		Return lRet
	End Function
End Class
