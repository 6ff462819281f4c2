''' <summary>
''' Turns a bank statement file whose fields are each wrapped in double quotes and separated by
''' semicolons into CImportWbFileRow records. The first pass rewrites each row so that a plain
''' semicolon separates the fields. The second pass reads the statement date from the row at index 0
''' and maps every row of exactly 12 fields to a record. Every record is dated with the statement
''' date and has an empty main account number.
''' </summary>
Public Class CImportWbFileVideotelBSSztum
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub

    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet
        Dim lTmpRet As New CRet
        Dim lRowString As String = ""
        Dim lStrSpl() As String
        Dim lObjWbFileRow As CImportWbFileRow
        Dim lOResult As CRet
        Dim lLngCount As Int32
        Dim lTmpStr As String = ""
        Dim lLngPos1 As Int32 = 0
        Dim lLngPos2 As Int32 = 0
        Dim lStartPos As Int32 = 0

        Dim lStrIdentyfikator As String = ""
        Dim lBaseRBAuto As New CBaseRachunekWirtualny
        Dim intMatrixItem As Int32 = 0


        Try
            mvarFileRows = New Collection
            lLngCount = lFileRows.GetLowerBound(0)
            Do While lLngCount <= lFileRows.GetUpperBound(0)

                lRowString = lFileRows(lLngCount)
                ' Semicolons inside the text become spaces, so "a";"b;c" turns into "a" "b c".
                ' Dropping the outer quotes gives a" "b c, and the quote-space-quote separator
                ' then becomes a semicolon, giving a;b c.
                lRowString = lRowString.Replace(";", " ")

                lRowString = Mid(lRowString, 2)

                ' Guards against a negative length for Left when the row was empty or one
                ' character long.
                If Len(lRowString) > 0 Then
                    lRowString = Left(lRowString, Len(lRowString) - 1)
                Else
                    lRowString = ""
                End If

                lRowString = lRowString.Replace(""" """, ";")


                lFileRows(lLngCount) = lRowString

                lLngCount = lLngCount + 1
            Loop


            lLngCount = lFileRows.GetLowerBound(0)
            Do While lLngCount <= lFileRows.GetUpperBound(0)
                lRowString = lFileRows(lLngCount)
                lStrSpl = Split(lRowString, ";")
                If lLngCount = 0 Then
                    Try
                        ' Field 0 is read as day, month and year at character positions 1, 4 and
                        ' 7; any conversion failure, including an empty first row, becomes this
                        ' message.
                        mvarData = CDate(Mid(lStrSpl(0), 7, 4) & "-" & Mid(lStrSpl(0), 4, 2) & "-" & Mid(lStrSpl(0), 1, 2))
                    Catch ex As Exception
                        Throw New Exception("Błędna data wyciągu!")
                    End Try
                End If

                If lStrSpl.GetLength(0) = 12 Then
                    lObjWbFileRow = New CImportWbFileRow

                    lObjWbFileRow.DataDokumentu = mvarData

                    lObjWbFileRow.NrRachunkuGlownego = ""

                    lObjWbFileRow.NrRachunkuWplacajacego = Right(lStrSpl(1), 26)

                    ' A leading minus sign in field 5 marks a withdrawal; anything else is an
                    ' incoming payment.
                    Select Case Left(lStrSpl(5), 1)
                        Case "-"
                            lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                        Case Else
                            lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                    End Select

                    lObjWbFileRow.Identyfikator = Right(Trim(lStrSpl(10)), 26)

                    ' The amount keeps its sign and is not divided by 100, unlike the
                    ' comma-separated format.
                    lObjWbFileRow.Kwota = PVToDecimal(lStrSpl(5), 2)

                    lObjWbFileRow.Opis = Trim(lStrSpl(11))

                    lObjWbFileRow.Wplacajacy = Trim(lStrSpl(7))

                    ' IsValidFileRow here always returns True, so each 12-field row is added.
                    lOResult = IsValidFileRow(lObjWbFileRow)
                    If lOResult.BResult = True Then
                        mvarFileRows.Add(lObjWbFileRow)
                    Else
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lLngCount + 1 & "; " & Trim(lStrSpl(15)) & "; " & "Kwota=" & lObjWbFileRow.Kwota & "; " & "Nr rach. głównego=" & lObjWbFileRow.NrRachunkuGlownego & "; " & "Opis=" & lObjWbFileRow.Opis))
                    End If
                End If

                lLngCount = lLngCount + 1
            Loop

        Catch ex As Exception
            lTmpRet = New CRet(False, ex.Message)
        End Try

        Return lTmpRet

    End Function

    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lRet As Boolean = True

        Return New CRet(lRet)

    End Function

End Class
