''' <summary>
''' Reads the program's own CSV layout, which already carries building, premises and meter ids, so
''' no database lookup is needed. Each row must have exactly 11 fields and belong to the current
''' register, and field 11 gives the reading.
''' </summary>
Public Class CImportFileOdczytyPV01CSV
	Inherits CBaseImportFileOdczyty
	Public Sub New(lStrFileName As String)

		ImportParams = New CImportOdczytyParams
		ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.PV01CSV
		ImportParams.File = lStrFileName

	End Sub

	Protected Overrides Function GetFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CImportFileOdczytyRow
		Dim lRet As New CImportFileOdczytyRow
		lRet.SymbolEw = lOrgFileRow(0)
		' Ids are assigned from text through implicit conversion; IsValidOrgFileRow has already
		' checked that these fields are numeric.
		lRet.IdBudynku = lOrgFileRow(1)
		lRet.IdLokalu = lOrgFileRow(2)
		lRet.IdMiernika = lOrgFileRow(4)
		lRet.StanAkt = mdlPvFunctions.PVToDecimal(lOrgFileRow(10), 4)
		Return lRet
	End Function

	Protected Overrides Function IsValidOrgFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CRet
		Dim lRet As New CRet

		' Exactly 11 fields are allowed, so a row with a trailing semicolon has 12 and is
		' rejected.
		If lOrgFileRow.GetUpperBound(0) <> 10 Then
			Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "!")
		ElseIf lOrgFileRow(0) <> ObjApp.Db.Ewidencja.Symbol Then
			Return New CRet(False, "Wiersz:" & lIntNrWiersza & ", Pole 1: wymagany symbol ewidencji! (" & ObjApp.Db.Ewidencja.Symbol & ")")
		ElseIf Not IsNumeric(lOrgFileRow(1)) Then
			Return New CRet(False, "Wiersz:" & lIntNrWiersza & ", Pole 2: wymagana liczba całkowita!")
		ElseIf Not IsNumeric(lOrgFileRow(2)) Then
			Return New CRet(False, "Wiersz:" & lIntNrWiersza & ", Pole 3: wymagana liczba całkowita!")
		ElseIf Not IsNumeric(lOrgFileRow(4)) Then
			Return New CRet(False, "Wiersz:" & lIntNrWiersza & ", Pole 5: wymagana liczba całkowita!")
		ElseIf Not IsNumeric(lOrgFileRow(10)) Then
			Return New CRet(False, "Wiersz:" & lIntNrWiersza & ", Pole 11: wymagana liczba!")
		Else
			Return lRet
		End If

	End Function
End Class
