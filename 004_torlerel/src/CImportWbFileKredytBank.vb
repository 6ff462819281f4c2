''' <summary>
''' Kredyt Bank mass-payment file SPM 1: comma-separated rows, each starting with its record type.
''' An "01" row names the main account in field 3. Each "02" row is an incoming payment: field 2 the
''' date yyyyMMdd, 3 the amount in grosze, 4 the payer's account, 5 the payer, 6 the virtual account
''' paid to (the identifier) and 8 the title.
''' </summary>
Public Class CImportWbFileKredytBank
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub

    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet
        Dim lObjResult As New CRet
        Dim lStrRow As String = ""
        Dim lArrCells() As String
        Dim lObjWbFileRow As CImportWbFileRow
        Dim lObjRet As CRet
        Dim lIntRow As Integer
        Dim lIntStart As Integer
        Dim lIntEnd As Integer
        Dim lIntSearch As Integer
        Dim lStrNrRachunkuGlownego As String = ""

        Try
            mvarFileRows = New Collection

            For lIntRow = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(lIntRow)

                ' Commas inside quotes become spaces, so that a text field stays one field.
                lIntSearch = 1
                Do
                    lIntStart = InStr(lIntSearch, lStrRow, """")
                    lIntSearch = lIntStart + 1
                    If lIntStart > 0 Then
                        lIntEnd = InStr(lIntSearch, lStrRow, """")
                        If lIntEnd = 0 Then Exit Do
                        lIntSearch = lIntEnd + 1
                        lStrRow = Mid(lStrRow, 1, lIntStart - 1) & Mid(lStrRow, lIntStart, lIntEnd - lIntStart + 1).Replace(",", " ") & Mid(lStrRow, lIntEnd + 1)
                    End If
                Loop While lIntStart > 0
                lArrCells = Split(lStrRow.Replace("""", ""), ",")

                Select Case Left(lStrRow, 2)
                    Case "01"
                        If lArrCells.GetLength(0) >= 4 Then lStrNrRachunkuGlownego = Right(Trim(lArrCells(3)), 26)

                    Case "02"
                        If lArrCells.GetLength(0) < 9 Then Throw New Exception("Wiersz " & lIntRow + 1 & ". Niezgodna ilość pól w wierszu. Oczekiwano 9 pól!")

                        lObjWbFileRow = New CImportWbFileRow
                        Try
                            lObjWbFileRow.DataDokumentu = CDate(Mid(lArrCells(2), 1, 4) & "-" & Mid(lArrCells(2), 5, 2) & "-" & Mid(lArrCells(2), 7, 2))
                        Catch ex As Exception
                            Throw New Exception("Wiersz " & lIntRow + 1 & ". Błędna data wpłaty!")
                        End Try
                        ' The statement takes the date of the last payment.
                        mvarData = lObjWbFileRow.DataDokumentu

                        lObjWbFileRow.NrRachunkuGlownego = lStrNrRachunkuGlownego
                        lObjWbFileRow.Kwota = PVToDecimal(lArrCells(3), 2) / 100
                        lObjWbFileRow.NrRachunkuWplacajacego = Right(Trim(lArrCells(4)), 26)
                        lObjWbFileRow.Wplacajacy = Trim(lArrCells(5))
                        lObjWbFileRow.Identyfikator = Right(Trim(lArrCells(6)), 26)
                        lObjWbFileRow.Opis = Left(lObjWbFileRow.Wplacajacy & "; " & Trim(lArrCells(8)), 150)

                        lObjRet = IsValidFileRow(lObjWbFileRow)
                        If lObjRet.BResult Then
                            mvarFileRows.Add(lObjWbFileRow)
                        Else
                            InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lIntRow + 1 & "; Rachunek=" & Trim(lArrCells(6)) & "; Kwota=" & lObjWbFileRow.Kwota & "; Opis=" & lObjWbFileRow.Opis))
                        End If
                End Select
            Next

        Catch ex As Exception
            lObjResult = New CRet(False, ex.Message)
        End Try

        Return lObjResult
    End Function

    ''' <summary>
    ''' A payment counts with a positive amount and a full 26-digit virtual account.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lBResult As Boolean = True

        If lObjFileRow.Kwota <= 0 Then lBResult = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then lBResult = False

        Return New CRet(lBResult)
    End Function

End Class
