' Maps rows of an imported readings file, already split into fields, to import rows, taking the
' meter number from the 12th field and the reading from the 14th. IsValidOrgFileRow checks the
' field count and the numeric reading that GetFileRow relies on when it indexes those fields.
Option Explicit On

Public Class CImportFileOdczytyApatorInkasentPc4NrMiernika
    Inherits CBaseImportFileOdczyty

    Public Sub New(ByVal lStrFileName As String)
        ImportParams = New CImportOdczytyParams
        ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.APATOR_INKASENT_PC4_NRMIERNIKA
        ImportParams.File = lStrFileName

    End Sub

    Protected Overrides Function GetFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CImportFileOdczytyRow
        Dim lRowCsv As New CImportFileOdczytyRow

        ' Index 11 is the 12th field; only the current reading is set on the row returned by
        ' GetRowByNrMiernika, parsed from index 13 with 4 passed to PVToDecimal.
        lRowCsv = GetRowByNrMiernika(lOrgFileRow(11))
        lRowCsv.StanAkt = PVToDecimal(lOrgFileRow(13), 4)

        Return lRowCsv
    End Function

    Protected Overrides Function IsValidOrgFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CRet
        Dim lRet As New CRet

        ' An upper bound below 13 means fewer than 14 fields, so a row split into 13 fields (upper
        ' bound 12) is rejected.
        If lOrgFileRow.GetUpperBound(0) < 13 Then
            Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 14 pól w wierszu!")
        End If
        If IsNumeric(lOrgFileRow(13)) = False Then
            Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 14 oczekiwano wartości odczytu.")
        End If
        Return lRet

    End Function

End Class
