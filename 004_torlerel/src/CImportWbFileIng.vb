''' <summary>
''' ING Bank Śląski transaction export: semicolon-separated rows, text in quotes. Header rows name
''' the account; each transaction row starts with the transaction date (yyyy-MM-dd) and has the
''' booking date in field 1, the counterparty in 2, the title in 3, the counterparty's account in 4
''' and the signed amount in 8. The account is an ordinary one, so rows carry no identifier and the
''' payer is found by the account the money came from.
''' </summary>
Public Class CImportWbFileIng
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
        mvarSeparator = ";"
    End Sub

    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet
        Dim lObjResult As New CRet
        Dim lStrRow As String = ""
        Dim lArrCells() As String
        Dim lStrCell As String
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

                ' Separators inside quotes become spaces, so that a text field stays one field.
                lIntSearch = 1
                Do
                    lIntStart = InStr(lIntSearch, lStrRow, """")
                    lIntSearch = lIntStart + 1
                    If lIntStart > 0 Then
                        lIntEnd = InStr(lIntSearch, lStrRow, """")
                        If lIntEnd = 0 Then Exit Do
                        lIntSearch = lIntEnd + 1
                        lStrRow = Mid(lStrRow, 1, lIntStart - 1) & Mid(lStrRow, lIntStart, lIntEnd - lIntStart + 1).Replace(mvarSeparator, " ") & Mid(lStrRow, lIntEnd + 1)
                    End If
                Loop While lIntStart > 0
                lArrCells = Split(lStrRow.Replace("""", ""), mvarSeparator)

                If lArrCells.GetLength(0) >= 9 AndAlso lArrCells(0) Like "####-##-##" Then

                    ' Blocked amounts are not booked yet: they have no booking date and no amount.
                    If Trim(lArrCells(1)) <> "" AndAlso Trim(lArrCells(8)) <> "" Then
                        lObjWbFileRow = New CImportWbFileRow

                        lObjWbFileRow.DataDokumentu = CDate(Trim(lArrCells(1)))
                        ' The statement takes the latest booking date of the file.
                        If lObjWbFileRow.DataDokumentu > mvarData Then mvarData = lObjWbFileRow.DataDokumentu

                        lObjWbFileRow.NrRachunkuGlownego = lStrNrRachunkuGlownego
                        lObjWbFileRow.NrRachunkuWplacajacego = Right(lArrCells(4).Replace("'", "").Replace(" ", ""), 26)
                        lObjWbFileRow.Kwota = PVToDecimal(lArrCells(8), 2)
                        If lObjWbFileRow.Kwota > 0 Then
                            lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                        Else
                            lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                            lObjWbFileRow.Kwota = -lObjWbFileRow.Kwota
                        End If
                        lObjWbFileRow.Wplacajacy = Trim(lArrCells(2))
                        lObjWbFileRow.Opis = Left(lObjWbFileRow.Wplacajacy & "; " & Trim(lArrCells(3)), 150)
                        Do While InStr(lObjWbFileRow.Opis, "  ") > 0
                            lObjWbFileRow.Opis = lObjWbFileRow.Opis.Replace("  ", " ")
                        Loop

                        lObjRet = IsValidFileRow(lObjWbFileRow)
                        If lObjRet.BResult Then
                            mvarFileRows.Add(lObjWbFileRow)
                        Else
                            InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lIntRow + 1 & "; Kwota=" & lObjWbFileRow.Kwota & "; Nr rach. głównego=" & lObjWbFileRow.NrRachunkuGlownego & "; Opis=" & lObjWbFileRow.Opis))
                        End If
                    End If

                ElseIf lStrNrRachunkuGlownego = "" Then
                    ' The first 26-digit number in the header is the account of the statement.
                    For Each lStrCell In lArrCells
                        lStrCell = lStrCell.Replace("'", "").Replace(" ", "")
                        If lStrCell Like New String("#"c, 26) Then
                            lStrNrRachunkuGlownego = lStrCell
                            Exit For
                        End If
                    Next
                End If
            Next

            If mvarData = Date.MinValue Then Throw New Exception("Brak transakcji w pliku!")

        Catch ex As Exception
            lObjResult = New CRet(False, ex.Message)
        End Try

        Return lObjResult
    End Function

    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lBResult As Boolean = True

        ' The sign went into TypOperacji; a zero amount is no transaction.
        If lObjFileRow.Kwota = 0 Then lBResult = False

        Return New CRet(lBResult)
    End Function

End Class
