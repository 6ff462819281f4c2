''' <summary>
''' Parses a statement in which every line is wrapped in quotes and fields are separated by
''' quote-comma-quote, producing CImportWbFileRow records in mvarFileRows. The first line supplies
''' the main account number and the statement date, and both are stamped on every payment row.
''' Middle lines with exactly twelve fields and a numeric amount become rows, and IsValidFileRow
''' keeps only those with a positive amount and a 26-character identifier. Any exception, including
''' the header errors, becomes a failed CRet that carries its message.
''' </summary>
Public Class CImportWbFileMilleniumSch04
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

        Try
            mvarFileRows = New Collection

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)

                ' A line shorter than two characters once trimmed ends the whole parse, so any
                ' lines after it are ignored.
                If Len(Trim(strLineIn)) < 2 Then Exit For

                ' Trimming and then dropping the first and last characters removes the outer
                ' quotes, so the split yields bare values; e.g. "a","b" becomes a","b and then
                ' splits into a and b.
                strLineIn = Mid(Trim(strLineIn), 2, Len(Trim(strLineIn)) - 2)
                strParts = Split(strLineIn, """,""")

                ' Index 0 is the header, and the last array element falls into the empty ElseIf,
                ' so only the lines between them can become rows.
                If lintPoz = 0 Then
                    If strParts.GetLength(0) >= 5 Then
                        ' Keeps the last 26 characters, so any prefix in front of the account
                        ' number is dropped.
                        strNrRachunku = Right(Trim(strParts(0)), 26)

                        Try
                            ' Characters 1-4, 6-7 and 9-10 are rejoined with dashes, so any
                            ' separators at positions 5 and 8 are accepted.
                            mvarData = CDate(Mid(strParts(4), 1, 4) & "-" & Mid(strParts(4), 6, 2) & "-" & Mid(strParts(4), 9, 2))
                        Catch ex As Exception
                            Throw New Exception("Błędna data wyciągu!")
                        End Try
                    Else
                        Throw New Exception("Błędny pierwszy wiersz wyciągu!")
                    End If
                ElseIf lintPoz = lFileRows.GetUpperBound(0) Then
                Else
                    ' Lines with another field count or a non-numeric amount are dropped without
                    ' any InfoList entry.
                    If strParts.GetLength(0) = 12 AndAlso IsNumeric(strParts(5)) Then
                        objTmp = New CImportWbFileRow
                        objTmp.NrRachunkuGlownego = strNrRachunku
                        objTmp.NrRachunkuWplacajacego = Right(Trim(strParts(8)), 26)
                        objTmp.DataDokumentu = mvarData
                        objTmp.Identyfikator = Right(Trim(strParts(11)), 26)
                        objTmp.Kwota = PVToDecimal(strParts(5), 2)
                        objTmp.Opis = Left(Trim(strParts(9)) & ";" & Trim(strParts(10)), 150)
                        objTmp.Wplacajacy = Trim(strParts(9))

                        objRetVal = IsValidFileRow(objTmp)

                        If objRetVal.BResult Then
                            mvarFileRows.Add(objTmp)
                        End If
                    End If
                End If
            Next lintPoz

        Catch ex As Exception
            objRet = New CRet(False, ex.Message)
        End Try

        Return objRet
    End Function

    ''' <summary>
    ''' Because Identyfikator is cut to at most 26 characters, the length test rejects only shorter
    ''' values; the amount must also be positive.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim blnRetVal As Boolean = True

        If lObjFileRow.Kwota <= 0 Then blnRetVal = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then blnRetVal = False

        Return New CRet(blnRetVal)
    End Function

End Class
