''' <summary>
''' Reads Metrona rows: field 8 holds the meter number resolved through the database, and field 10
''' holds a reading that is scaled down by 1000.
''' </summary>
Public Class CImportFileOdczytyMetronaTypO1
	Inherits CBaseImportFileOdczyty

	Public Sub New(lStrFileName As String)

		ImportParams = New CImportOdczytyParams
		ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.METRONA_TYP_O1
		ImportParams.File = lStrFileName

	End Sub


	Protected Overrides Function GetFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CImportFileOdczytyRow
		Dim lRet As New CImportFileOdczytyRow

		lRet = GetRowByNrMiernika(lOrgFileRow(7))
		' The raw value is divided by 1000 and converted again through its string form; e.g.
		' "12345" becomes 12.345.
		lRet.StanAkt = mdlPvFunctions.PVToDecimal(CStr(mdlPvFunctions.PVToDecimal(lOrgFileRow(9), 4) / 1000), 4)

		Return lRet
	End Function

	Protected Overrides Function IsValidOrgFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CRet
		Dim lRet As New CRet
		' Bound 9 means at least 10 fields.
		If lOrgFileRow.GetUpperBound(0) < 9 Then
			Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 10 pól w wierszu!")
		ElseIf Not IsNumeric(lOrgFileRow(9)) Then
			Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 10 oczekiwano wartości odczytu.")
		End If

		Return lRet
	End Function
End Class
