' Reads Techem rows: field 14 holds the meter number resolved through the database, and field 28
' holds the reading.
Imports System.IO

Public Class CImportFileOdczytyTechemWwa
	Inherits CBaseImportFileOdczyty

	Public Sub New(lStrFileName As String)

		ImportParams = New CImportOdczytyParams
		ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.TECHEM_WWA
		ImportParams.File = lStrFileName

	End Sub

	Protected Overrides Function GetFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CImportFileOdczytyRow
		Dim lRet As New CImportFileOdczytyRow

		' Indexes 13 and 27 are the 14th and 28th fields.
		lRet = GetRowByNrMiernika(lOrgFileRow(13))
		lRet.StanAkt = mdlPvFunctions.PVToDecimal(lOrgFileRow(27), 4)

		Return lRet
	End Function

	Protected Overrides Function IsValidOrgFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CRet
		Dim lRet As New CRet
		' Bound 27 means at least 28 fields.
		If lOrgFileRow.GetUpperBound(0) < 27 Then
			Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 28 pól w wierszu!")
		ElseIf Not IsNumeric(lOrgFileRow(27)) Then
			Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 28 oczekiwano wartości odczytu.")
		End If

		Return lRet
	End Function

End Class
