''' <summary>
''' Converts a pipe-separated statement into CImportWbFileRow records in mvarFileRows, using three
''' passes over the caller's array, which is rewritten in place. The first pass turns commas inside
''' double-quoted spans into spaces, the second strips all double quotes, and the third splits each
''' line on "|". The first line's date becomes mvarData, the last line is never parsed as a row, and
''' lines with at least 17 fields become rows filtered by IsValidFileRow. Rejected rows are reported
''' in InfoList instead of being kept. An exception ends the parse with a failed CRet, and rows
''' added before it stay in mvarFileRows.
''' </summary>
Public Class CImportWbFileNordea01
    Inherits CImportWbFile

    Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub

    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet
        Dim objRet As New CRet
        Dim strLineIn As String = ""
        Dim strParts() As String
        Dim objTmp As CImportWbFileRow
        Dim objRetVal As CRet
        Dim lintPoz As Integer
        Dim strTmpDate As String = ""
        Dim lintFromIdx As Integer = 0
        Dim lintPoz2 As Integer = 0
        Dim lintPoz3 As Integer = 0
        Dim objBankRachunek As New CBaseRachunekWirtualny

        Dim lintPoz10 As Integer = 0

        Try
            mvarFileRows = New Collection

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)
                lintFromIdx = 1
                ' Each round finds the next opening quote from lintFromIdx and its closing quote,
                ' then blanks the commas between them; the length does not change, so the indexes
                ' stay valid. E.g. a|"x,y"|b becomes a|"x y"|b.
                Do
                    lintPoz2 = InStr(lintFromIdx, strLineIn, """")

                    lintFromIdx = lintPoz2 + 1

                    If lintPoz2 > 0 Then
                        lintPoz3 = InStr(lintFromIdx, strLineIn, """")
                        ' An unmatched opening quote ends the scan for this line and leaves the
                        ' rest of the line unchanged.
                        If lintPoz3 = 0 Then Exit Do
                        lintFromIdx = lintPoz3 + 1
                        strLineIn = Mid(strLineIn, 1, lintPoz2 - 1) & Mid(strLineIn, lintPoz2, lintPoz3 - lintPoz2 + 1).Replace(",", " ") & Mid(strLineIn, lintPoz3 + 1)
                    End If
                    ' Writing back into lFileRows means the caller's array holds the rewritten
                    ' text afterwards.
                    lFileRows(lintPoz) = strLineIn

                Loop While lintPoz2 > 0
            Next

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)

                ' Quotes can only be removed after the comma pass, because that pass locates the
                ' quoted spans by them.
                lFileRows(lintPoz) = strLineIn.Replace("""", "")
            Next

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)
                strParts = Split(strLineIn, "|")

                If lintPoz = 0 Then
                    Try
                        ' Only the first line sets mvarData; a bad date there stops the whole
                        ' import.
                        mvarData = CDate(Mid(strParts(0), 1, 4) & "-" & Mid(strParts(0), 6, 2) & "-" & Mid(strParts(0), 9, 2))
                    Catch ex As Exception
                        Throw New Exception("Błędna wartość w polu nr 1!")
                    End Try
                End If

                ' The last element is treated as a trailer; exiting here also means a one-line
                ' file yields no rows.
                If lintPoz = lFileRows.GetUpperBound(0) Then Exit For

                If strParts.GetLength(0) >= 17 Then
                    objTmp = New CImportWbFileRow

                    ' Each row takes its own date from field 0, and an unparsable value fails the
                    ' entire import.
                    objTmp.DataDokumentu = CDate(Mid(strParts(0), 1, 4) & "-" & Mid(strParts(0), 6, 2) & "-" & Mid(strParts(0), 9, 2))
                    objTmp.NrRachunkuGlownego = strParts(2).Replace("""", "")
                    ' Dashes are removed before the last 26 characters are taken, while
                    ' Identyfikator keeps them, so the two values can differ.
                    objTmp.NrRachunkuWplacajacego = Right(Trim(strParts(9).Replace("-", "")), 26)
                    objTmp.Identyfikator = Right(Trim(strParts(9)), 26)
                    objTmp.Kwota = PVToDecimal(strParts(3), 2)

                    If objTmp.Kwota > 0 Then
                        objTmp.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                    Else
                        objTmp.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                        ' Negating the amount stores it as positive, so IsValidFileRow rejects
                        ' only zero amounts for this format.
                        objTmp.Kwota = objTmp.Kwota * -1
                    End If

                    objTmp.Opis = Trim(strParts(5))
                    objTmp.Wplacajacy = Trim(strParts(11))
                    objTmp.Opis = Left(objTmp.Opis, 150)

                    objRetVal = IsValidFileRow(objTmp)

                    If objRetVal.BResult Then
                        mvarFileRows.Add(objTmp)
                    Else
                        ' The note gives the 1-based line number, field 15, the amount, the main
                        ' account and the description, so a rejected entry can be found in the
                        ' file.
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & CStr(lintPoz + 1) & "; " & Trim(strParts(15)) & "; Kwota=" & CStr(objTmp.Kwota) & "; Nr rach. głównego=" & objTmp.NrRachunkuGlownego & "; Opis=" & objTmp.Opis))
                    End If
                End If
            Next lintPoz

        Catch ex As Exception
            objRet = New CRet(False, ex.Message)
        End Try

        Return objRet
    End Function

    Private Function GetNrRachunku(ByVal lStrID As String, ByVal lStrNrRachunkuGlownego As String) As String
        Dim strRetVal As String = ""

        Try
            If lStrID <> "" Then
                strRetVal = Convert.ToString(ObjApp.Db.ExecuteScalar("SELECT tbRachunkiBankowePozycjiSlownika.NrRachunku " & _
                                    "FROM  tbRachunkiBankowePozycjiSlownika " & _
                                    "INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id " & _
                                    "WHERE (RIGHT(tbRachunkiBankowePozycjiSlownika.NrRachunku, " & Len(lStrID) & ") = '" & Replace(lStrID, "'", "''") & "') " & _
                                    "AND (LEN(tbRachunkiBankowePozycjiSlownika.NrRachunku) = 26) " & _
                                    "AND (tbRachunkiBankowe.NrRachunkuGl = '" & Replace(lStrNrRachunkuGlownego, "'", "''") & "')"))
            End If
        Catch ex As Exception

        End Try

        Return strRetVal
    End Function

    ''' <summary>
    ''' Only a positive amount is required here; the identifier length is not checked.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim blnRetVal As Boolean = True

        If lObjFileRow.Kwota <= 0 Then blnRetVal = False

        Return New CRet(blnRetVal)
    End Function

End Class
