''' <summary>
''' Reads a comma-separated Raiffeisen file into CImportWbFileRow entries in three passes over the
''' caller's array, which is modified in place. The first pass turns commas inside double-quoted
''' segments into spaces, and the second removes every double quote. Only then does the third pass
''' split each row on commas. A row becomes an entry when it has at least 16 fields and field 1
''' holds a yyyyMMdd date; entries that fail IsValidFileRow are dropped without any InfoList
''' warning.
''' </summary>
Public Class CImportWbFileRaiffeisenPtk
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub

    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet

        Dim lRet As New CRet

        Dim lStrLine As String = ""
        Dim lStrColl() As String = Nothing

        Dim lFileRow As CImportWbFileRow = Nothing
        Dim lRetIsValidRow As CRet

        Dim lIntI As Integer = 0

        Dim lIntStart As Integer = 0
        Dim lIntEnd As Integer = 0
        Dim lIntTemp As Integer = 0


        Try
            mvarFileRows = New Collection

            For lIntI = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)

                lStrLine = lFileRows(lIntI)

                ' Trace for a,"b,c",d: the quotes sit at positions 3 and 7, and the slice from 3
                ' to 7 becomes "b c". The length is unchanged, so later positions stay valid; a
                ' quote with no partner stops the scan.
                lIntStart = 1
                Do
                    lIntEnd = InStr(lIntStart, lStrLine, """")
                    lIntStart = lIntEnd + 1

                    If lIntEnd > 0 Then
                        lIntTemp = InStr(lIntStart, lStrLine, """")
                        If lIntTemp = 0 Then Exit Do
                        lIntStart = lIntTemp + 1

                        lStrLine = Mid(lStrLine, 1, lIntEnd - 1) & Mid(lStrLine, lIntEnd, lIntTemp - lIntEnd + 1).Replace(",", " ") & Mid(lStrLine, lIntTemp + 1)

                    End If
                    lFileRows(lIntI) = lStrLine
                Loop While lIntEnd > 0

            Next


            ' Quotes are removed only after the commas inside them have been neutralized, so
            ' quoted text stays in one field.
            For lIntI = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrLine = lFileRows(lIntI)
                lFileRows(lIntI) = lStrLine.Replace("""", "")
            Next

            For lIntI = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrLine = lFileRows(lIntI)
                lStrColl = Split(lStrLine, ",")

                ' Rows with fewer than 16 fields, and rows whose field 1 is not a date, are
                ' skipped without error.
                If lStrColl.GetLength(0) >= 16 Then


                    If IsDate(Mid(lStrColl(1), 1, 4) & "-" & Mid(lStrColl(1), 5, 2) & "-" & Mid(lStrColl(1), 7, 2)) Then
                        ' mvarData is overwritten by each dated row, so it ends as the date of the
                        ' last such row, whether or not that row is kept.
                        mvarData = CDate(Mid(lStrColl(1), 1, 4) & "-" & Mid(lStrColl(1), 5, 2) & "-" & Mid(lStrColl(1), 7, 2))
                    lFileRow = New CImportWbFileRow
                    lFileRow.DataDokumentu = CDate(Mid(lStrColl(1), 1, 4) & "-" & Mid(lStrColl(1), 5, 2) & "-" & Mid(lStrColl(1), 7, 2))

                    lFileRow.NrRachunkuWplacajacego = Trim(lStrColl(5))
                    lFileRow.Identyfikator = Trim(lStrColl(6))
                    ' The amount from field 2 is divided by 100 after PVToDecimal. The identifier
                    ' is taken directly from field 6 with no lookup, so it must already be 26
                    ' characters to pass IsValidFileRow.
                    lFileRow.Kwota = PVToDecimal(lStrColl(2), 2) / 100
                    lFileRow.Opis = Trim(lStrColl(11))
                    lFileRow.Wplacajacy = Trim(lStrColl(7))

                    lRetIsValidRow = IsValidFileRow(lFileRow)
                    If lRetIsValidRow.BResult Then
                        mvarFileRows.Add(lFileRow)
                    End If
                    End If
                End If


            Next

        Catch lObjException As Exception
            lRet = New CRet(False, lObjException.Message)
        End Try

        Return lRet

    End Function
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet

        Dim lBIsValidRow As Boolean = True

        If lObjFileRow.Kwota <= 0 Then
            lBIsValidRow = False
        End If

        If Len(lObjFileRow.Identyfikator) <> 26 Then
            lBIsValidRow = False
        End If

        Return New CRet(lBIsValidRow)


    End Function

End Class
