''' <summary>
''' BS Pruszcz Gdański mass-payment file in the ELIXIR-O layout: one comma-separated row per incoming
''' payment. Field 1 is the date yyyyMMdd, 2 the amount in grosze, 5 the payer's account, 6 the
''' virtual account paid to (the identifier), 7 the payer's name and address and 11 the title, both
''' in "|"-separated lines. The first row gives the statement date.
''' </summary>
Public Class CImportWbFileBSPruszczGdanskiMasowe
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub

    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet
        Dim lObjResult As New CRet
        Dim lStrRow As String = ""
        Dim lArrCells() As String
        Dim lArrOpis() As String
        Dim lObjWbFileRow As CImportWbFileRow
        Dim lObjRet As CRet
        Dim lIntRow As Integer
        Dim lIntStart As Integer
        Dim lIntEnd As Integer
        Dim lIntSearch As Integer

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

                If lIntRow = lFileRows.GetLowerBound(0) Then
                    Try
                        mvarData = CDate(Mid(lArrCells(1), 1, 4) & "-" & Mid(lArrCells(1), 5, 2) & "-" & Mid(lArrCells(1), 7, 2))
                    Catch ex As Exception
                        Throw New Exception("Błędna data wyciągu!")
                    End Try
                End If

                ' Shorter rows, such as the empty piece after the last line break, carry no payment.
                If lArrCells.GetLength(0) >= 12 Then

                    lObjWbFileRow = New CImportWbFileRow

                    lObjWbFileRow.DataDokumentu = CDate(Mid(lArrCells(1), 1, 4) & "-" & Mid(lArrCells(1), 5, 2) & "-" & Mid(lArrCells(1), 7, 2))
                    lObjWbFileRow.Kwota = PVToDecimal(lArrCells(2), 2) / 100
                    lObjWbFileRow.NrRachunkuWplacajacego = Right(Trim(lArrCells(5)), 26)
                    lObjWbFileRow.Identyfikator = Right(Trim(lArrCells(6)), 26)
                    lObjWbFileRow.Wplacajacy = Trim(lArrCells(7).Replace("|", " "))

                    ' The title lines that are not empty are joined with "; ", after the first line
                    ' of the payer's name.
                    lArrOpis = Split(lArrCells(11), "|").Select(Function(lStr) Trim(lStr)).Where(Function(lStr) lStr <> "").ToArray()
                    lObjWbFileRow.Opis = Left(Trim(Split(lArrCells(7), "|")(0)) & "; " & Join(lArrOpis, "; "), 150)

                    lObjRet = IsValidFileRow(lObjWbFileRow)
                    If lObjRet.BResult Then
                        mvarFileRows.Add(lObjWbFileRow)
                    Else
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lIntRow + 1 & "; Rachunek=" & Trim(lArrCells(6)) & "; Kwota=" & lObjWbFileRow.Kwota & "; Opis=" & lObjWbFileRow.Opis))
                    End If

                End If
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
