''' <summary>
''' Reads meter readings from a file in which each row names a meter in its first field and carries
''' the reading in its sixth field, possibly with a dot as the decimal mark. The constructor records
''' the file name and the FILA_NRMIERNIKA format in the base import parameters. IsValidOrgFileRow
''' checks the field count and the reading. GetFileRow turns an accepted row into a reading row by
''' meter number.
''' </summary>
Public Class CImportFileOdczytyFilaNrNakladki
    Inherits CBaseImportFileOdczyty

#Region " Methods "
    Public Sub New(ByVal lStrFileName As String)
        MyBase.ImportParams = New CImportOdczytyParams
        MyBase.ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.FILA_NRMIERNIKA
        MyBase.ImportParams.File = lStrFileName
    End Sub

    Protected Overloads Overrides Function GetFileRow(lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CImportFileOdczytyRow
        Dim lObjNewFileRow As CImportFileOdczytyRow

        lObjNewFileRow = New CImportFileOdczytyRow()

        ' The meter is looked up by field 0, and field 5 is indexed with no length check, so a row
        ' with fewer than six fields would raise an index error here.
        lObjNewFileRow = GetRowByNrMiernika(lOrgFileRow(0))
        ' The dot is turned into a comma before conversion, the same rewrite the validator
        ' applies, so "123.5" is checked and converted as "123,5".
        lObjNewFileRow.StanAkt = PVToDecimal(lOrgFileRow(5).Replace(".", ","), 4)

        Return lObjNewFileRow
    End Function

    Protected Overloads Overrides Function IsValidOrgFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CRet
        Dim lRet As CRet

        lRet = New CRet

        'sprawdzenie czy plik ma odpowiednią ilość kolumn
        If lOrgFileRow.GetUpperBound(0) < 5 Then
            ' An upper bound below 5 means fewer than six fields: a five-field row has upper bound
            ' 4 and is rejected.
            Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 6 pól w wierszu!")
        ElseIf Not IsNumeric(lOrgFileRow(5).Replace(".", ",")) Then
            ' IsNumeric is tested on the comma-rewritten text so that dot-decimal readings pass.
            Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 6 oczekiwano wartości odczytu.")
        Else
            Return lRet
        End If
    End Function
#End Region

End Class
