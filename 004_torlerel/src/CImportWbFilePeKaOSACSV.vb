''' <summary>
''' Parses a semicolon-separated CSV statement with seven fields per line into CImportWbFileRow
''' records in mvarFileRows. A first pass removes quotes, and the semicolons inside quoted spans, so
''' each line splits into its real fields. The first line must have seven fields and sets mvarData
''' from its date. Payments and withdrawals are both kept: the sign of the amount chooses
''' TypOperacji, and Kwota stores the absolute value. Rows rejected by IsValidFileRow are logged to
''' InfoList, and any exception returns a failed CRet.
''' </summary>
Public Class CImportWbFilePeKaOSACSV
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

        Dim lintIdxIn As Integer = 0
        Dim lintIdxOut As Integer = 0
        Dim lintPoz10 As Integer = 0

        Try
            mvarFileRows = New Collection

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)

                ' Removes each quoted span's quotes and its inner semicolons, e.g. x;"A;B";y
                ' becomes x;AB;y; an unmatched quote stops the loop.
                While InStr(strLineIn, """") > 0
                    lintIdxIn = InStr(strLineIn, """")
                    lintIdxOut = InStr(Mid(strLineIn, lintIdxIn + 1), """")

                    If lintIdxIn > 0 And lintIdxOut > 0 Then
                        ' For "ab";x, lintIdxIn is 1 and lintIdxOut is 3, so Mid(strLineIn, 2, 2)
                        ' keeps ab, the rest starts at position 5, and the line becomes ab;x.
                        strLineIn = Left(strLineIn, lintIdxIn - 1) & Mid(strLineIn, lintIdxIn + 1, lintIdxOut - 1).Replace(";", "") & Mid(strLineIn, lintIdxIn + lintIdxOut + 1)
                    Else
                        Exit While
                    End If
                End While

                lFileRows(lintPoz) = strLineIn
            Next lintPoz

            For lintPoz = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                strLineIn = lFileRows(lintPoz)
                strParts = Split(strLineIn, ";")

                If lintPoz = 0 Then
                    ' The header is also parsed as data; its field 0 is read at positions 1-4, 6-7
                    ' and 9-10, and a wrong field count fails the import.
                    If strParts.GetLength(0) = 7 Then
                        mvarData = CDate(Mid(strParts(0), 1, 4) & "-" & Mid(strParts(0), 6, 2) & "-" & Mid(strParts(0), 9, 2))
                    Else
                        Throw New Exception("Niezgodna ilość pól w wierszu. Oczekiwano 7 pól!")
                    End If
                End If

                ' The last element is never parsed as a row.
                If lintPoz = lFileRows.GetUpperBound(0) Then Exit For

                ' Lines with any other field count are skipped without a note.
                If strParts.GetLength(0) = 7 Then
                    objTmp = New CImportWbFileRow

                    objTmp.DataDokumentu = CDate(Mid(strParts(0), 1, 4) & "-" & Mid(strParts(0), 6, 2) & "-" & Mid(strParts(0), 9, 2))
                    objTmp.NrRachunkuGlownego = Right(strParts(4), 26)
                    objTmp.NrRachunkuWplacajacego = Right(strParts(5), 26)
                    ' A positive amount marks a payment, while zero or a negative amount marks a
                    ' withdrawal.
                    If PVToDecimal(strParts(2), 2) > 0 Then objTmp.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata Else objTmp.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata

                    ' E.g. an amount that parses to -12.5 is stored as 12.5 with TypOperacji set
                    ' to Wyplata.
                    objTmp.Kwota = Math.Abs(PVToDecimal(strParts(2), 2))
                    objTmp.Identyfikator = Right(strParts(5), 26)
                    objTmp.Opis = Trim(strParts(6))
                    objTmp.Wplacajacy = Trim(strParts(3))

                    ' The payer name comes before the description, and the text is cut to 150
                    ' characters before the spaces are collapsed.
                    objTmp.Opis = Left(objTmp.Wplacajacy & "; " & objTmp.Opis, 150)
                    ' Repeating the replacement collapses every run of spaces; one pass alone
                    ' would turn three spaces into two.
                    While InStr(objTmp.Opis, "  ") > 0
                        objTmp.Opis = objTmp.Opis.Replace("  ", " ")
                    End While

                    objRetVal = IsValidFileRow(objTmp)

                    If objRetVal.BResult Then
                        mvarFileRows.Add(objTmp)
                    Else
                        ' The note gives the 1-based line number, field 5, the amount, the main
                        ' account and the description.
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & CStr(lintPoz + 1) & "; " & Trim(strParts(5)) & "; Kwota=" & CStr(objTmp.Kwota) & "; Nr rach. głównego=" & objTmp.NrRachunkuGlownego & "; Opis=" & objTmp.Opis))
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
    ''' Only a zero amount is rejected, and because Kwota is already absolute, both directions pass.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim blnRetVal As Boolean = True

        If lObjFileRow.Kwota = 0 Then blnRetVal = False

        Return New CRet(blnRetVal)
    End Function

End Class
