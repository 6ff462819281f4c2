''' <summary>
''' Reads meter readings from a wide file format in which field 1 holds the meter number and field
''' 11 holds the reading. The constructor stores the file name with the HYDROLINK_NRMIERNIKA format
''' in the base import parameters. IsValidOrgFileRow must accept a row before GetFileRow, which
''' indexes the fields directly, can read it safely.
''' </summary>
Public Class CImportFileOdczytyHydrolinkNrMiernika
    Inherits CBaseImportFileOdczyty

#Region " Methods "
    Public Sub New(ByVal lStrFileName As String)
        MyBase.ImportParams = New CImportOdczytyParams
        MyBase.ImportParams.FormatPliku = CImportOdczytyParams.eFormatPliku.HYDROLINK_NRMIERNIKA
        MyBase.ImportParams.File = lStrFileName
    End Sub

    Protected Overloads Overrides Function GetFileRow(lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CImportFileOdczytyRow
        Dim lObjNewFileRow As CImportFileOdczytyRow

        lObjNewFileRow = New CImportFileOdczytyRow()

        ' The meter is resolved from the second field.
        lObjNewFileRow = GetRowByNrMiernika(lOrgFileRow(1))
        ' The reading is taken from field 11 as written, with no dot-to-comma rewrite.
        lObjNewFileRow.StanAkt = PVToDecimal(lOrgFileRow(11), 4)

        Return lObjNewFileRow
    End Function

    Protected Overloads Overrides Function IsValidOrgFileRow(ByVal lOrgFileRow() As String, ByVal lIntNrWiersza As Integer) As CRet
        Dim lRet As CRet

        lRet = New CRet

        'sprawdzenie czy plik ma odpowiednią ilość kolumn
        If lOrgFileRow.GetUpperBound(0) < 36 Then
            ' At least 37 fields are demanded (upper bound 36), even though only fields 1 and 11
            ' are read.
            Return New CRet(False, "Niezgodna ilość pól w wierszu nr " & lIntNrWiersza & "! Oczekiwano min. 37 pól w wierszu!")
        ElseIf Not IsNumeric(lOrgFileRow(11)) Then
            ' The message counts fields from one, so index 11 is reported as field 12.
            Return New CRet(False, "Wiersz: " & lIntNrWiersza & ". W polu 12 oczekiwano wartości odczytu.")
        Else
            Return lRet
        End If
    End Function
#End Region

End Class
