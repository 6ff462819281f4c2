''' <summary>
''' Turns the comma-separated rows of a bank statement file into CImportWbFileRow records for
''' CImportWbFile. CreateZapisy makes three passes: it blanks out commas inside double-quoted text,
''' strips all quotes, then splits rows on commas and maps fields by position. The row at index 0
''' also supplies the statement date, and the last row never becomes a record. Identifiers come from
''' a database lookup in GetNrRachunku, and rows failing IsValidFileRow go to InfoList instead.
''' </summary>
Public Class CImportWbFilePkoBpPelny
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
        Dim strMatrix() As String
        Dim intMatrixItem As Int32 = 0

        Try
            mvarFileRows = New Collection
            lLngCount = lFileRows.GetLowerBound(0)
            Do While lLngCount <= lFileRows.GetUpperBound(0)

                lRowString = lFileRows(lLngCount)
                lStartPos = 1
                ' Commas in each quoted segment become spaces, and since one character replaces
                ' one, the positions found by InStr stay valid. For 1,"a,b",c the quotes sit at 3
                ' and 7 and the row becomes 1,"a b",c. A quote without a closing partner ends the
                ' scan for that row.
                Do
                    lLngPos1 = InStr(lStartPos, lRowString, """")
                    lStartPos = lLngPos1 + 1
                    If lLngPos1 > 0 Then
                        lLngPos2 = InStr(lStartPos, lRowString, """")
                        If lLngPos2 = 0 Then Exit Do
                        lStartPos = lLngPos2 + 1

                        lRowString = Mid(lRowString, 1, lLngPos1 - 1) & Mid(lRowString, lLngPos1, lLngPos2 - lLngPos1 + 1).Replace(",", " ") & Mid(lRowString, lLngPos2 + 1)
                    End If
                    lFileRows(lLngCount) = lRowString
                Loop Until lLngPos1 <= 0

                lLngCount = lLngCount + 1
            Loop

            lLngCount = lFileRows.GetLowerBound(0)
            Do While lLngCount <= lFileRows.GetUpperBound(0)
                lRowString = lFileRows(lLngCount)
                lFileRows(lLngCount) = lRowString.Replace("""", "")
                lLngCount = lLngCount + 1
            Loop

            lLngCount = lFileRows.GetLowerBound(0)
            Do While lLngCount <= lFileRows.GetUpperBound(0)
                lRowString = lFileRows(lLngCount)
                lStrSpl = Split(lRowString, ",")
                ' Row 0 must have 16 or 17 fields, otherwise the whole parse fails; field 1 is
                ' read as eight digits in the order year, month, day.
                If lLngCount = 0 Then
                    If lStrSpl.GetLength(0) = 17 Or lStrSpl.GetLength(0) = 16 Then
                        mvarData = CDate(Mid(lStrSpl(1), 1, 4) & "-" & Mid(lStrSpl(1), 5, 2) & "-" & Mid(lStrSpl(1), 7, 2))
                    Else
                        Throw New Exception("Błędna data wyciągu!")
                    End If
                End If

                ' Rows with any other field count are silently skipped.
                If lLngCount <> lFileRows.GetUpperBound(0) Then
                    If lStrSpl.GetLength(0) = 17 Or lStrSpl.GetLength(0) = 16 Then
                        lObjWbFileRow = New CImportWbFileRow
                        lObjWbFileRow.DataDokumentu = Mid(lStrSpl(1), 1, 4) & "-" & Mid(lStrSpl(1), 5, 2) & "-" & Mid(lStrSpl(1), 7, 2)
                        lObjWbFileRow.NrRachunkuGlownego = lStrSpl(6).Replace("""", "")
                        lObjWbFileRow.NrRachunkuWplacajacego = Right(lStrSpl(5), 26)


                        ' A leading 1 in field 0 marks an incoming payment; any other first
                        ' character marks a withdrawal.
                        Select Case Left(lStrSpl(0), 1)
                            Case "1"
                                lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                            Case Else
                                lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                        End Select

                        ' Field 15 without its ID= prefix is matched against stored account
                        ' numbers that belong to the main account in field 6.
                        lObjWbFileRow.Identyfikator = GetNrRachunku(Trim(lStrSpl(15)).Replace("ID=", ""), lObjWbFileRow.NrRachunkuGlownego)

                        ' The value from PVToDecimal is divided by 100, so a returned 12345
                        ' becomes 123.45.
                        lObjWbFileRow.Kwota = PVToDecimal(lStrSpl(2), 2) / 100

                        ' Trimming the pipe-separated parts of field 11 and joining them with "; "
                        ' turns "a | b" into "a; b".
                        strMatrix = Split(Trim(lStrSpl(11)), "|")

                        For intMatrixItem = strMatrix.GetLowerBound(0) To strMatrix.GetUpperBound(0) Step 1
                            strMatrix(intMatrixItem) = Trim(strMatrix(intMatrixItem))
                        Next

                        lObjWbFileRow.Opis = Join(strMatrix, "; ")

                        lObjWbFileRow.Wplacajacy = Trim(lStrSpl(7))

                        strMatrix = Split(Trim(lStrSpl(7)), "|")

                        ' Only the first pipe-separated part of the payer field is prefixed, and
                        ' the combined text is cut to 150 characters.
                        lObjWbFileRow.Opis = Left(Trim(strMatrix(0)) & "; " & lObjWbFileRow.Opis, 150)

                        lOResult = IsValidFileRow(lObjWbFileRow)
                        If lOResult.BResult = True Then
                            mvarFileRows.Add(lObjWbFileRow)
                        Else
                            InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lLngCount + 1 & "; " & Trim(lStrSpl(15)) & "; " & "Kwota=" & lObjWbFileRow.Kwota & "; " & "Nr rach. głównego=" & lObjWbFileRow.NrRachunkuGlownego & "; " & "Opis=" & lObjWbFileRow.Opis))
                        End If
                    End If
                End If

                lLngCount = lLngCount + 1
            Loop

        Catch ex As Exception
            ' Any failure, including a bad statement date, ends the parse; records already added
            ' stay in mvarFileRows.
            lTmpRet = New CRet(False, ex.Message)
        End Try

        Return lTmpRet

    End Function

    Private Function GetNrRachunku(ByVal lStrID As String, lStrNrRachunkuGlownego As String) As String
        Dim lRet As String = ""

        Try
            If lStrID <> "" Then
                ' Looks for a 26-character number ending in the identifier, under a bank account
                ' whose NrRachunkuGl equals the main account; single quotes are doubled inside the
                ' literals. An empty identifier or any query error gives an empty string.
                lRet = Convert.ToString(ObjApp.Db.ExecuteScalar("SELECT tbRachunkiBankowePozycjiSlownika.NrRachunku " &
                                                                "FROM  tbRachunkiBankowePozycjiSlownika " &
                                                                "INNER JOIN tbRachunkiBankowe " &
                                                                "ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id " &
                                                                "WHERE (RIGHT(tbRachunkiBankowePozycjiSlownika.NrRachunku, " & Len(lStrID) & ") = '" & lStrID.Replace("'", "''") & "') AND (LEN(tbRachunkiBankowePozycjiSlownika.NrRachunku) = 26) AND (tbRachunkiBankowe.NrRachunkuGl = '" & lStrNrRachunkuGlownego.Replace("'", "''") & "')"))
            End If
        Catch ex As Exception
        End Try

        Return lRet
    End Function

    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lRet As Boolean = True

        ' Zero and negative amounts are rejected.
        If lObjFileRow.Kwota <= 0 Then
            lRet = False
        End If

        Return New CRet(lRet)

    End Function

End Class
