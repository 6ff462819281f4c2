''' <summary>
''' Reads a semicolon-separated statement into CImportWbFileRow records in mvarFileRows. A first
''' pass removes quoted-span quotes together with any semicolons inside those spans and rewrites the
''' caller's array, so the second pass can split on ";" without quoted text adding fields. Every
''' data line must have exactly eight fields; any other count raises an error, except for a
''' two-field line just before the last element. Rows are kept only when IsValidFileRow sees a
''' positive amount and a 26-character identifier.
''' </summary>
Public Class CImportWbFilePbsBankLiniowyWirt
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
        Dim strNrRachunku As String = ""
        Dim strNrRachunkuStare As String = ""
        Dim lintIdxIn As Integer = 0
        Dim lintIdxOut As Integer = 0

        Try
            mvarFileRows = New Collection

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)

                ' Each round takes the first quote and the next one after it, e.g. a;"b;c";d
                ' becomes a;bc;d; an unmatched quote stops the loop.
                While InStr(strLineIn, """") > 0
                    lintIdxIn = InStr(strLineIn, """")
                    lintIdxOut = InStr(Mid(strLineIn, lintIdxIn + 1), """")

                    If lintIdxIn > 0 And lintIdxOut > 0 Then
                        ' lintIdxOut counts from the character after the opening quote, so the
                        ' span is lintIdxOut - 1 characters long and the remainder starts at
                        ' lintIdxIn + lintIdxOut + 1.
                        strLineIn = Left(strLineIn, lintIdxIn - 1) & Mid(strLineIn, lintIdxIn + 1, lintIdxOut - 1).Replace(";", "") & Mid(strLineIn, lintIdxIn + lintIdxOut + 1)
                    Else
                        Exit While
                    End If
                End While

                lFileRows(lintPoz) = strLineIn
            Next lintPoz

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)

                ' A line of two characters or fewer ends the parse, and any lines after it are
                ' ignored.
                If Len(strLineIn) <= 2 Then Exit For

                strLineIn = strLineIn.Replace("""", "")
                strParts = Split(strLineIn, ";")

                ' A two-field line in the second-to-last position is treated as a summary and ends
                ' parsing.
                If strParts.GetLength(0) = 2 And lintPoz = lFileRows.GetUpperBound(0) - 1 Then Exit For

                If strParts.GetLength(0) = 8 Then
                    Try
                        ' Every data line overwrites mvarData, so the date of the last parsed line
                        ' is the one that remains.
                        mvarData = CDate(strParts(1))
                    Catch ex As Exception
                        Throw New Exception("Błędna data wyciągu!")
                    End Try


                    objTmp = New CImportWbFileRow

                    objTmp.DataDokumentu = CDate(strParts(1))
                    objTmp.Identyfikator = Trim(strParts(3))
                    objTmp.Kwota = PVToDecimal(strParts(4), 2)
                    ' The ¦ character in the description is turned back into a comma.
                    objTmp.Opis = Trim(strParts(6)).Replace("¦", ",")
                    objTmp.Wplacajacy = Trim(strParts(5))

                    objRetVal = IsValidFileRow(objTmp)

                    If objRetVal.BResult Then
                        mvarFileRows.Add(objTmp)
                    End If
                Else
                    Throw New Exception("Błędny plik wyciągu! (nieprawidłowa ilość pól w wierszu)")
                End If
            Next lintPoz

        Catch ex As Exception
            objRet = New CRet(False, ex.Message)
        End Try

        Return objRet
    End Function

    ''' <summary>
    ''' Identyfikator is field 3 trimmed but not shortened, so it must be exactly 26 characters
    ''' long; the amount must also be positive.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim blnRetVal As Boolean = True

        If lObjFileRow.Kwota <= 0 Then blnRetVal = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then blnRetVal = False

        Return New CRet(blnRetVal)
    End Function
End Class
