''' <summary>
''' Reads Hydrolink rows: the third field holds the number looked up among meter numbers in the
''' database, and the twelfth field holds the reading.
''' </summary>
Public Class CImportFileOdczytyHydrolinkNrNakladki
	Inherits CBaseImportFileOdczyty
	Public Sub New(lStrFileName As String)

		ImportParams = New CImportOdczytyParams
		ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.HYDROLINK_NRNAKLADKI
		ImportParams.File = lStrFileName
	End Sub

	Protected Overrides Function GetFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CImportFileOdczytyRow
		Dim lRet As New CImportFileOdczytyRow

		lRet = GetRowByNrMiernika(lOrgFileRow(2))
		' The reading comes from index 11, although the row must be far longer.
		lRet.StanAkt = mdlPvFunctions.PVToDecimal(lOrgFileRow(11), 4)

		Return lRet
	End Function

	Protected Overrides Function IsValidOrgFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CRet
		Dim lRet As New CRet
		' Rows shorter than 37 fields are rejected even though only indexes 2 and 11 are read.
		If lOrgFileRow.GetUpperBound(0) < 36 Then
			Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 37 pól w wierszu!")
		ElseIf Not IsNumeric(lOrgFileRow(11)) Then
			Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 12 oczekiwano wartości odczytu.")
		End If

		Return lRet

	End Function
End Class
