''' <summary>
''' Reads the Apator telemetry layout keyed by the number in field 10 rather than field 9: that
''' number is matched against meter numbers in the database, and field 12 gives the reading.
''' </summary>
Public Class CImportFileOdczytyApatorTelemetriaNrNakladki
	Inherits CBaseImportFileOdczyty
	Public Sub New(lStrFileName As String)

		ImportParams = New CImportOdczytyParams
		ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.APATOR_TELEMETRIA_NRNAKLADKI
		ImportParams.File = lStrFileName

	End Sub


	Protected Overrides Function GetFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CImportFileOdczytyRow
		Dim lRet As New CImportFileOdczytyRow

		' Index 9 is the tenth field; the lookup result replaces the row created above.
		lRet = GetRowByNrMiernika(lOrgFileRow(9))
		lRet.StanAkt = mdlPvFunctions.PVToDecimal(lOrgFileRow(11), 4)

		Return lRet
	End Function

	Protected Overrides Function IsValidOrgFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CRet
		Dim lRet As New CRet
		' At least 12 fields are needed because the reading sits at index 11.
		If lOrgFileRow.GetUpperBound(0) < 11 Then
			Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 12 pól w wierszu!")
		ElseIf Not IsNumeric(lOrgFileRow(11)) Then
			Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 12 oczekiwano wartości odczytu.")
		End If

		Return lRet

	End Function
End Class
