''' <summary>
''' Reads Apator telemetry rows: the meter number in field 9 is resolved to building, premises and
''' meter ids in the database, and field 12 supplies the current reading.
''' </summary>
Public Class CImportFileOdczytyApatorTelemetria
	Inherits CBaseImportFileOdczyty
	Public Sub New(lStrFileName As String)

		ImportParams = New CImportOdczytyParams
		ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.APATOR_TELEMETRIA
		ImportParams.File = lStrFileName
	End Sub

	'Fil;Lok;Eksp;Mies;Rok;n/d;Pole7;Pole8;Miernik;Faza;Pole11;Stan;n/d;n/d


	Protected Overrides Function GetFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CImportFileOdczytyRow
		Dim lRet As New CImportFileOdczytyRow

		' Index 8 is the ninth field; the lookup returns a fresh row that replaces the one created
		' above.
		lRet = GetRowByNrMiernika(lOrgFileRow(8))
		lRet.StanAkt = mdlPvFunctions.PVToDecimal(lOrgFileRow(11), 4)

		Return lRet
	End Function

	Protected Overrides Function IsValidOrgFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CRet
		Dim lRet As New CRet
		' Upper bound 11 means 12 fields; a row of 11 fields has bound 10 and is rejected.
		If lOrgFileRow.GetUpperBound(0) < 11 Then
			Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 12 pól w wierszu!")
		ElseIf Not IsNumeric(lOrgFileRow(11)) Then
			Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 12 oczekiwano wartości odczytu.")
		End If

		Return lRet
	End Function

End Class
