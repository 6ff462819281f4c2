''' <summary>
''' Reads Ista rows: field 7 holds the meter number resolved through the database, and field 9 holds
''' the reading.
''' </summary>
Public Class CImportFileOdczytyIsta01
	Inherits CBaseImportFileOdczyty
	Public Sub New(lStrFileName As String)

		ImportParams = New CImportOdczytyParams
		ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.ISTA_01
		ImportParams.File = lStrFileName

	End Sub

	Protected Overrides Function GetFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CImportFileOdczytyRow
		Dim lRet As New CImportFileOdczytyRow

		' Index 6 is the seventh field and index 8 the ninth.
		lRet = GetRowByNrMiernika(lOrgFileRow(6))
		lRet.StanAkt = mdlPvFunctions.PVToDecimal(lOrgFileRow(8), 4)

		Return lRet
	End Function

	Protected Overrides Function IsValidOrgFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CRet
		Dim lRet As New CRet
		' Bound 8 means at least 9 fields.
		If lOrgFileRow.GetUpperBound(0) < 8 Then
			Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 9 pól w wierszu!")
		ElseIf Not IsNumeric(lOrgFileRow(8)) Then
			Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 9 oczekiwano wartości odczytu.")
		End If

		Return lRet
	End Function
End Class
