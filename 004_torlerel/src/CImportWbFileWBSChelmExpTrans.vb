''' <summary>
''' Parses a semicolon-separated, LF-terminated UTF-8 bank statement into import rows. CreateZapisy
''' makes three passes over the raw lines. First it blanks separators inside quoted segments, then
''' it strips all quotes, and finally it splits each line into fields. The operation date comes only
''' from the first line and is stamped on every row. Valid rows go into mvarFileRows, and rejected
''' ones are reported to InfoList. IsValidFileRow drops zero amounts, IsProwizja recognises bank fee
''' entries, and GetNrRachunku resolves a full account number from a suffix through the database.
''' </summary>
Public Class CImportWbFileWBSChelmExpTrans
    Inherits CImportWbFile
    ''' <summary>
    ''' The values are zero-based indexes into the split line, not column numbers.
    ''' </summary>
    Public Enum EFields
        Data = 1
        TypOperacji = 2
        NrRachunkuGlownego = 3
        NrRachunkuPrzeciw = 4
        NrRachunkuWirt = 16
        Kwota = 17
    End Enum
    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)

        ' The separator set here is also the one blanked inside quotes and used by Split.
        mvarSeparator = ";"
        mvarLineEndChar = vbLf
    End Sub

    Protected Overrides Function GetCodePage() As CImportWbFile.eCodePage
        Return CImportWbFile.eCodePage.UTF_8
    End Function

    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet
        Dim lRet As CRet
        Dim lStrRow As String
        Dim lArrRow() As String
        Dim lObjCRow As CImportWbFileRow
        Dim lObjRet As CRet
        Dim lIntRow As Integer
        Dim lStrNrRachunkuKs As String
        Dim lIntCharPos As Integer
        Dim lIntCharPos2 As Integer
        Dim lIntStartFindCharPos As Integer
        Dim lObjRachunekWirtualny As CBaseRachunekWirtualny
        Dim lIntIndex As Integer

        lRet = New CRet
        lStrRow = ""
        lStrNrRachunkuKs = ""
        lIntCharPos = 0
        lIntCharPos2 = 0
        lIntStartFindCharPos = 0
        lObjRachunekWirtualny = New CBaseRachunekWirtualny
        lIntIndex = 0

        Try
            mvarFileRows = New Collection

            'usuwamy separatory wewnątrz pola
            For lIntRow = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(lIntRow)
                lIntStartFindCharPos = 1
                ' Each pass finds the next pair of quotes and replaces separators between them
                ' with spaces, so a line like a;"x;y";b becomes a;"x y";b and splits into three
                ' fields; an unpaired quote ends the search.
                Do
                    lIntCharPos = InStr(lIntStartFindCharPos, lStrRow, """")
                    lIntStartFindCharPos = lIntCharPos + 1
                    If lIntCharPos > 0 Then
                        lIntCharPos2 = InStr(lIntStartFindCharPos, lStrRow, """")
                        If lIntCharPos2 = 0 Then Exit Do
                        lIntStartFindCharPos = lIntCharPos2 + 1
                        lStrRow = Mid(lStrRow, 1, lIntCharPos - 1) & Mid(lStrRow, lIntCharPos, lIntCharPos2 - lIntCharPos + 1).Replace(mvarSeparator, " ") & Mid(lStrRow, lIntCharPos2 + 1)
                    End If
                    lFileRows(lIntRow) = lStrRow
                Loop While lIntCharPos > 0
            Next

            'usuniecie znaków cudzysłowu z paczki
            For lIntRow = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(lIntRow)
                ' Quotes can be removed only after the first pass, which needs them to find the
                ' quoted segments.
                lFileRows(lIntRow) = lStrRow.Replace(Chr(34), "")
            Next


            For lIntRow = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(lIntRow)
                lArrRow = Split(lStrRow, mvarSeparator)

                ' Only the first line is checked for the date; its field 1 must parse as a date,
                ' or an exception aborts the whole import through the Catch below.
                If lIntRow = 0 Then
                    If lArrRow.GetLength(0) > 1 AndAlso IsDate(lArrRow(1)) Then
                        mvarData = CDate(lArrRow(1))
                    Else
                        Throw New Exception("Wiersz " & lIntRow + 1 & ". W polu " & EFields.Data + 1 & " oczekiwano daty operacji!")
                    End If
                End If

                ' Lines with fewer than 20 fields, such as headers or trailers, are skipped
                ' without any warning.
                If lArrRow.GetLength(0) >= 20 Then
                    lObjCRow = New CImportWbFileRow

                    lObjCRow.DataDokumentu = mvarData
                    ' Right keeps the last 26 characters and returns shorter values unchanged.
                    lObjCRow.NrRachunkuGlownego = Right(lArrRow(EFields.NrRachunkuGlownego).Replace(Chr(34), ""), 26)
                    lObjCRow.Kwota = PVToDecimal(lArrRow(EFields.Kwota), 2)

                    ' Operation types other than "M" and "W" leave TypOperacji at its default.
                    Select Case lArrRow(EFields.TypOperacji)
                        Case "M" 'wplaty
                            lObjCRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata

                            ' A title such as "za:" followed by 26 digits, with any spaces,
                            ' collapses to 29 characters (3 + 26), and its last 26 digits become
                            ' the identifier.
                            If Left(lArrRow(16), 3) = "za:" And Len(lArrRow(16).Replace(" ", "")) = 29 And IsNumeric(Right(lArrRow(16).Replace(" ", ""), 26)) Then
                                lObjCRow.Identyfikator = Right(lArrRow(16).Replace(" ", ""), 26)
                            End If

                        Case "W" 'wyplaty
                            lObjCRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                    End Select

                    lObjCRow.NrRachunkuWplacajacego = Right(lArrRow(EFields.NrRachunkuPrzeciw), 26)
                    lObjCRow.Wplacajacy = Trim(lArrRow(9))
                    ' Fields 13 to 15 are joined with no space between them, and the whole
                    ' description is cut to 150 characters.
                    lObjCRow.Opis = Left(lObjCRow.Wplacajacy & " " & Trim(lArrRow(13)) & Trim(lArrRow(14)) & Trim(lArrRow(15)) & " " & Trim(lArrRow(16)), 150)

                    lObjRet = IsValidFileRow(lObjCRow)
                    If lObjRet.BResult = True Then
                        mvarFileRows.Add(lObjCRow)
                    Else
                        ' The reported row number is one-based (index + 1) and includes field 15
                        ' for context.
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lIntRow + 1 & "; " & Trim(lArrRow(15)) & "; Kwota=" & lObjCRow.Kwota & "; Nr rach. głównego=" & lObjCRow.NrRachunkuGlownego & "; Opis=" & lObjCRow.Opis))
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure stops processing and returns the message, while rows already added stay
            ' in mvarFileRows.
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Finds a 26-character account whose trailing characters equal lStrID and whose bank account
    ''' has the given main number. An empty ID, no match or a database error all yield an empty
    ''' string, because exceptions are swallowed.
    ''' </summary>
    Private Function GetNrRachunku(ByVal lStrID As String, ByVal lStrNrRachunkuGlownego As String) As String
        Dim lStrNrRachunku As String

        lStrNrRachunku = ""

        Try
            If lStrID <> "" Then
                lStrNrRachunku = Convert.ToString(ObjApp.Db.ExecuteScalar("SELECT tbRachunkiBankowePozycjiSlownika.NrRachunku FROM  tbRachunkiBankowePozycjiSlownika " & _
                                                                          "INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id " & _
                                                                          "WHERE (RIGHT(tbRachunkiBankowePozycjiSlownika.NrRachunku, " & Len(lStrID) & ") = '" & Replace(lStrID, "'", "''") & "') " & _
                                                                          "AND (LEN(tbRachunkiBankowePozycjiSlownika.NrRachunku) = 26) AND (tbRachunkiBankowe.NrRachunkuGl = '" & Replace(lStrNrRachunkuGlownego, "'", "''") & "')"))
            End If
        Catch ex As Exception
        End Try

        Return lStrNrRachunku
    End Function

    ''' <summary>
    ''' Only a zero amount makes a row invalid.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lBlnResult As Boolean

        lBlnResult = True

        If lObjFileRow.Kwota = 0 Then lBlnResult = False

        Return New CRet(lBlnResult)
    End Function

    ''' <summary>
    ''' A fee is a withdrawal with no counterparty account whose description contains the fee phrase
    ''' anywhere.
    ''' </summary>
    Protected Overrides Function IsProwizja(ByVal lObjWbFileRow As CImportWbFileRow) As Boolean
        Dim lBlnResult As Boolean

        lBlnResult = False

        If lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata And
            lObjWbFileRow.NrRachunkuWplacajacego = "" And
            lObjWbFileRow.Opis.LastIndexOf("prow.za prow.rach.") <> -1 Then
            lBlnResult = True
        End If

        Return lBlnResult
    End Function
End Class
