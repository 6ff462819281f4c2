''' <summary>
''' BS Sztum combined Elixir file: comma-separated rows of 16 fields holding every item of the
''' statement. Field 0 is the operation code (1.. withdrawal, 2.. deposit), 1 the date yyyyMMdd, 2
''' the amount in grosze, 5 the own account (a virtual one for tenants' payments), 6 the
''' counterparty's account, 7 the recipient, 8 the sender, 11 the description and 15 the main
''' account.
''' </summary>
Public Class CImportWbFileBSSztumElxZb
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

        Try
            mvarFileRows = New Collection

            For lIntRow = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(lIntRow)

                ' Commas inside quotes become spaces, then quotes go and the "|" line breaks of
                ' the text fields become spaces.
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
                lArrCells = Split(lStrRow.Replace("""", "").Replace("|", " "), ",")

                ' Rows of another length, such as the empty piece after the last line break, are
                ' not statement items.
                If lArrCells.GetLength(0) = 16 Then

                    lObjWbFileRow = New CImportWbFileRow

                    Select Case Left(lArrCells(0), 1)
                        Case "1"
                            lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                            lObjWbFileRow.Wplacajacy = Trim(lArrCells(7))
                        Case "2"
                            lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                            lObjWbFileRow.Wplacajacy = Trim(lArrCells(8))
                        Case Else
                            InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lIntRow + 1 & "; Nieznany kod operacji: " & lArrCells(0)))
                            Continue For
                    End Select

                    Try
                        lObjWbFileRow.DataDokumentu = CDate(Mid(lArrCells(1), 1, 4) & "-" & Mid(lArrCells(1), 5, 2) & "-" & Mid(lArrCells(1), 7, 2))
                    Catch ex As Exception
                        Throw New Exception("Wiersz " & lIntRow + 1 & ". Błędna data operacji!")
                    End Try
                    ' The statement takes the date of its last item.
                    mvarData = lObjWbFileRow.DataDokumentu

                    lObjWbFileRow.NrRachunkuGlownego = Left(Trim(lArrCells(15)), 26)
                    lObjWbFileRow.NrRachunkuWplacajacego = Right(Trim(lArrCells(6)), 26)
                    ' An item on a virtual account carries it as the identifier; items on the main
                    ' account have none.
                    If Right(Trim(lArrCells(5)), 26) <> lObjWbFileRow.NrRachunkuGlownego Then
                        lObjWbFileRow.Identyfikator = Right(Trim(lArrCells(5)), 26)
                    End If
                    lObjWbFileRow.Kwota = PVToDecimal(lArrCells(2), 2) / 100
                    lObjWbFileRow.Opis = Left(Trim(lArrCells(11)) & IIf(lObjWbFileRow.Wplacajacy = "", "", "; " & lObjWbFileRow.Wplacajacy), 150)

                    lObjRet = IsValidFileRow(lObjWbFileRow)
                    If lObjRet.BResult Then
                        mvarFileRows.Add(lObjWbFileRow)
                    Else
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lIntRow + 1 & "; Kwota=" & lObjWbFileRow.Kwota & "; Nr rach. głównego=" & lObjWbFileRow.NrRachunkuGlownego & "; Opis=" & lObjWbFileRow.Opis))
                    End If

                End If
            Next

        Catch ex As Exception
            lObjResult = New CRet(False, ex.Message)
        End Try

        Return lObjResult
    End Function

    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lBResult As Boolean = True

        ' The direction is in TypOperacji, so the amount must be positive.
        If lObjFileRow.Kwota <= 0 Then lBResult = False
        If Len(lObjFileRow.NrRachunkuGlownego) <> 26 Then lBResult = False

        Return New CRet(lBResult)
    End Function

    ''' <summary>
    ''' The bank's fees are withdrawals from the main account whose description starts with one of
    ''' the bank's fee texts.
    ''' </summary>
    Protected Overrides Function IsProwizja(ByVal lObjWbFileRow As CImportWbFileRow) As Boolean
        Return lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata _
            AndAlso lObjWbFileRow.Identyfikator = "" _
            AndAlso (lObjWbFileRow.Opis.StartsWith("PROW.OD OBR.K MA") _
                     OrElse lObjWbFileRow.Opis.StartsWith("PROW.OD OBR.WY WN") _
                     OrElse lObjWbFileRow.Opis.StartsWith("PROW.ZA OBSŁ.RACH."))
    End Function

End Class
