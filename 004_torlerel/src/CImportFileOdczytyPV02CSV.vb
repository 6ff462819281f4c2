''' <summary>
''' Imports meter readings from a CSV layout in which field 1 is the meter number and field 3 the
''' reading. The constructor fixes the PV02CSV format and the file name in the base parameters.
''' Validation requires at least four fields and a numeric reading, and GetFileRow then builds the
''' reading row by meter number. The class is sealed.
''' </summary>
Public NotInheritable Class CImportFileOdczytyPV02CSV
    Inherits CBaseImportFileOdczyty

#Region " Methods "
    Public Sub New(ByVal lStrFileName As String)
        MyBase.ImportParams = New CImportOdczytyParams

        MyBase.ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.PV02CSV
        MyBase.ImportParams.File = lStrFileName
    End Sub

    Protected Overloads Overrides Function GetFileRow(lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CImportFileOdczytyRow
        Dim lObjNewFileRow As CImportFileOdczytyRow

        lObjNewFileRow = New CImportFileOdczytyRow()

        ' The meter number in field 1 selects the row to fill.
        lObjNewFileRow = GetRowByNrMiernika(lOrgFileRow(1))
        ' The reading in field 3 is converted with four decimal places.
        lObjNewFileRow.StanAkt = PVToDecimal(lOrgFileRow(3), 4)

        Return lObjNewFileRow
    End Function

    Protected Overloads Overrides Function IsValidOrgFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CRet
        Dim lRet As CRet

        lRet = New CRet

        'sprawdzenie czy plik ma odpowiednią ilość kolumn
        If lOrgFileRow.GetUpperBound(0) < 3 Then
            ' An upper bound of 3 is the minimum, which means four fields, so a three-field row is
            ' refused.
            Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 4 pola w wierszu!")
        ElseIf Not IsNumeric(lOrgFileRow(3)) Then
            Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 3 oczekiwano wartości odczytu w m3.")
        Else
            Return lRet
        End If
    End Function
#End Region

End Class
