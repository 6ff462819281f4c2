''' <summary>
''' Parses a comma-separated statement with 16 or 17 fields per line into CImportWbFileRow records
''' in mvarFileRows. Commas inside quoted spans first become spaces, and then all quotes are
''' removed, rewriting the caller's array so that the split on "," yields the real fields. The first
''' line sets mvarData from a compact date in field 1, and the last line is never parsed as a row.
''' Each row's identifier is looked up by GetNrRachunku from the ID in field 15 and the main
''' account. IsValidFileRow keeps rows with a positive amount and a 26-character identifier, and the
''' rest are logged to InfoList.
''' </summary>
Public Class CImportWbFilePkoBp01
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
        Dim strTmpArray() As String
        Dim lintPoz4 As Integer = 0

        Try
            mvarFileRows = New Collection

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)
                lintFromIdx = 1
                ' Each round blanks the commas between the next pair of quotes without changing
                ' the length, so lintFromIdx stays valid; e.g. a,"x,y",b becomes a,"x y",b.
                Do
                    lintPoz2 = InStr(lintFromIdx, strLineIn, """")

                    lintFromIdx = lintPoz2 + 1

                    If lintPoz2 > 0 Then
                        lintPoz3 = InStr(lintFromIdx, strLineIn, """")
                        ' An unmatched opening quote ends the scan for this line.
                        If lintPoz3 = 0 Then Exit Do
                        lintFromIdx = lintPoz3 + 1
                        strLineIn = Mid(strLineIn, 1, lintPoz2 - 1) & Mid(strLineIn, lintPoz2, lintPoz3 - lintPoz2 + 1).Replace(",", " ") & Mid(strLineIn, lintPoz3 + 1)
                    End If
                    lFileRows(lintPoz) = strLineIn

                Loop While lintPoz2 > 0
            Next

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)

                ' Quotes are removed only after the comma pass, which needs them to find the
                ' quoted spans.
                lFileRows(lintPoz) = strLineIn.Replace("""", "")
            Next

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)
                strParts = Split(strLineIn, ",")

                If lintPoz = 0 Then
                    ' The header must have 16 or 17 fields; its date has no separators and is
                    ' split at positions 1-4, 5-6 and 7-8.
                    If strParts.GetLength(0) = 17 Or strParts.GetLength(0) = 16 Then
                        'strParts(1) = 20170130
                        mvarData = CDate(Mid(strParts(1), 1, 4) & "-" & Mid(strParts(1), 5, 2) & "-" & Mid(strParts(1), 7, 2))
                    Else
                        Throw New Exception("Błędna data wyciągu!")
                    End If
                End If

                ' The last element is never parsed as a row.
                If lintPoz = lFileRows.GetUpperBound(0) Then Exit For

                If strParts.GetLength(0) = 17 Or strParts.GetLength(0) = 16 Then
                    objTmp = New CImportWbFileRow

                    objTmp.DataDokumentu = CDate(Mid(strParts(1), 1, 4) & "-" & Mid(strParts(1), 5, 2) & "-" & Mid(strParts(1), 7, 2))
                    objTmp.NrRachunkuGlownego = strParts(6).Replace("""", "")
                    ' The ID= prefix is stripped before the lookup, and an empty ID gives an empty
                    ' identifier, which later fails the 26-character check.
                    objTmp.Identyfikator = GetNrRachunku(Trim(strParts(15)).Replace("ID=", ""), objTmp.NrRachunkuGlownego)
                    ' The parsed value of field 2 is divided by 100, e.g. a parsed 12345 becomes
                    ' 123.45.
                    objTmp.Kwota = PVToDecimal(strParts(2), 2) / 100
                    ' The pipe-separated parts of field 11 are trimmed one by one and rejoined
                    ' with "; ".
                    strTmpArray = Split(Trim(strParts(11)), "|")
                    For lintPoz4 = strTmpArray.GetLowerBound(0) To strTmpArray.GetUpperBound(0)
                        strTmpArray(lintPoz4) = Trim(strTmpArray(lintPoz4))
                    Next lintPoz4
                    objTmp.Opis = Join(strTmpArray, "; ")
                    objTmp.Wplacajacy = Trim(strParts(7))

                    ' Only the first pipe-separated part of field 7 is put in front of Opis, while
                    ' Wplacajacy keeps the whole field; the result is cut to 150 characters.
                    strTmpArray = Split(Trim(strParts(7)), "|")
                    objTmp.Opis = Left(Trim(strTmpArray(0)) & "; " & objTmp.Opis, 150)

                    objRetVal = IsValidFileRow(objTmp)

                    If objRetVal.BResult Then
                        mvarFileRows.Add(objTmp)
                    Else
                        ' The note gives the 1-based line number, the raw ID field, the amount,
                        ' the main account and the description.
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & CStr(lintPoz + 1) & "; " & Trim(strParts(15)) & "; Kwota=" & CStr(objTmp.Kwota) & "; Nr rach. głównego=" & objTmp.NrRachunkuGlownego & "; Opis=" & objTmp.Opis))
                    End If
                End If
            Next lintPoz

        Catch ex As Exception
            objRet = New CRet(False, ex.Message)
        End Try

        Return objRet
    End Function

    ''' <summary>
    ''' Finds a 26-character account in tbRachunkiBankowePozycjiSlownika whose last Len(lStrID)
    ''' characters equal the ID, limited to the given main account; e.g. ID 12345 matches an account
    ''' ending in 12345, and apostrophes are doubled inside the literals.
    ''' </summary>
    Private Function GetNrRachunku(ByVal lStrID As String, ByVal lStrNrRachunkuGlownego As String) As String
        Dim strRetVal As String = ""

        If lStrID = "" Then Return strRetVal

        ' No match converts to an empty string, and any exception is swallowed, so the caller gets
        ' "" in every failure case.
        Try
            strRetVal = Convert.ToString(ObjApp.Db.ExecuteScalar("SELECT tbRachunkiBankowePozycjiSlownika.NrRachunku " & _
                                    "FROM  tbRachunkiBankowePozycjiSlownika " & _
                                    "INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id " & _
                                    "WHERE (RIGHT(tbRachunkiBankowePozycjiSlownika.NrRachunku, " & Len(lStrID) & ") = '" & Replace(lStrID, "'", "''") & "') " & _
                                    "AND (LEN(tbRachunkiBankowePozycjiSlownika.NrRachunku) = 26) " & _
                                    "AND (tbRachunkiBankowe.NrRachunkuGl = '" & Replace(lStrNrRachunkuGlownego, "'", "''") & "')"))
        Catch ex As Exception

        End Try

        Return strRetVal
    End Function

    ''' <summary>
    ''' An empty or failed lookup gives a zero-length identifier, so this check rejects the row.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim blnRetVal As Boolean = True

        If lObjFileRow.Kwota <= 0 Then blnRetVal = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then blnRetVal = False

        Return New CRet(blnRetVal)
    End Function

End Class
