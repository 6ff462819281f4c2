''' <summary>
''' Reads comma-separated statement rows and maps them to incoming or outgoing payment records for
''' the inherited import. CreateZapisy first turns commas inside double-quoted spans into spaces and
''' strips all quotes, then splits each row on commas. The first row must have 16 or 17 fields and
''' supplies the statement date in mvarData, and the last row is never mapped. Each mapped row
''' passes through IsValidFileRow and goes either into mvarFileRows or, when rejected, into InfoList
''' as a warning. GetNrRachunku looks up a full 26-character account number from its trailing
''' characters in the application database.
''' </summary>
Public Class CImportWbFileBSOleckoElixir
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub

    Protected Overrides Function CreateZapisy(lFileRows() As String) As CRet
        CreateZapisy = New CRet

        Dim lStrRow As String = ""
        Dim lStrRowSplit() As String
        Dim lObjFileRow As CImportWbFileRow
        Dim lObjRet As CRet
        Dim i As Integer

        Dim lStrNrRachunkuGlownego As String = ""

        Dim liStartCudzy As Integer = 0
        Dim liEndCudzy As Integer = 0
        Dim liStart As Integer = 0
        Dim lObjBaseRachunekWirtualny As New CBaseRachunekWirtualny
        Dim lLongSearchLen As Integer = 0

        Dim lStrOpisy() As String
        Dim iIndeksOpisu As Integer = 0

        Try

            mvarFileRows = New Collection

            'Zmień przecinki na spacje wewnątrz cudzysłowów
            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(i)

                ' Quoted spans are scanned left to right from just past the previous closing
                ' quote. Swapping ',' for ' ' keeps the length, so later positions stay valid; for
                ' example a,"b,c",d becomes a,"b c",d. An unmatched opening quote ends the scan
                ' for the row.
                lLongSearchLen = 1
                Do
                    liStartCudzy = InStr(lLongSearchLen, lStrRow, """")
                    lLongSearchLen = liStartCudzy + 1

                    If liStartCudzy > 0 Then
                        liEndCudzy = InStr(lLongSearchLen, lStrRow, """")
                        If liEndCudzy = 0 Then Exit Do
                        lLongSearchLen = liEndCudzy + 1
                        lStrRow = Mid(lStrRow, 1, liStartCudzy - 1) & Mid(lStrRow, liStartCudzy, liEndCudzy - liStartCudzy + 1).Replace(",", " ") & Mid(lStrRow, liEndCudzy + 1)
                    End If

                    lFileRows(i) = lStrRow
                Loop While liStartCudzy > 0

            Next i
            'Usuń cudzysłowy
            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(i)
                lFileRows(i) = lStrRow.Replace("""", "")
            Next i


            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(i)

                lStrRowSplit = Split(lStrRow, ",")

                If i = 0 Then
                    'Sprawdzam datę wyciagu
                    If lStrRowSplit.GetLength(0) = 17 Or lStrRowSplit.GetLength(0) = 16 Then
                        mvarData = CDate(Mid(lStrRowSplit(1), 1, 4) & "-" & Mid(lStrRowSplit(1), 5, 2) & "-" & Mid(lStrRowSplit(1), 7, 2))
                    Else
                        Throw New Exception("Błędna data wyciągu!")
                    End If
                End If

                ' The last row is skipped even when it has a record's field count. The first row,
                ' once its date is taken, is still mapped below like any other row.
                If i = lFileRows.GetUpperBound(0) Then
                    'Last record
                    Continue For
                End If

                If lStrRowSplit.GetLength(0) = 17 Or lStrRowSplit.GetLength(0) = 16 Then
                    lObjFileRow = New CImportWbFileRow

                    lObjFileRow.DataDokumentu = CDate(Mid(lStrRowSplit(1), 1, 4) & "-" & Mid(lStrRowSplit(1), 5, 2) & "-" & Mid(lStrRowSplit(1), 7, 2))

                    ' The main account is the first 26 characters of field 15.
                    lObjFileRow.NrRachunkuGlownego = Left(lStrRowSplit(15).Replace("""", ""), 26)

                    ' A leading '1' in field 0 marks an outgoing payment with an empty identifier.
                    ' Any other first character is treated as incoming.
                    Select Case Left(lStrRowSplit(0), 1)
                        Case "1" 'Wypłata
                            lObjFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                            lObjFileRow.NrRachunkuWplacajacego = Right(lStrRowSplit(6), 26)
                            lObjFileRow.Identyfikator = ""
                        Case Else
                            lObjFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                            lObjFileRow.NrRachunkuWplacajacego = Right(lStrRowSplit(6), 26)
                            ' The identifier is set only when field 5 differs from the main
                            ' account; otherwise it keeps the value a new CImportWbFileRow starts
                            ' with.
                            If lObjFileRow.NrRachunkuGlownego <> Right(Trim(lStrRowSplit(5)), 26) Then
                                lObjFileRow.Identyfikator = Right(Trim(lStrRowSplit(5)), 26)
                            End If
                    End Select

                    ' Field 2 carries the amount in hundredths: if PVToDecimal yields 12345, Kwota
                    ' becomes 123.45.
                    lObjFileRow.Kwota = PVToDecimal(lStrRowSplit(2), 2) / 100

                    ' Field 11 is split on '|' and each piece is trimmed, so 'ab | cd' ends up as
                    ' 'ab; cd' after the Join.
                    lStrOpisy = Split(Trim(lStrRowSplit(11)), "|")
                    For iIndeksOpisu = lStrOpisy.GetLowerBound(0) To lStrOpisy.GetUpperBound(0)
                        lStrOpisy(iIndeksOpisu) = Trim(lStrOpisy(iIndeksOpisu))
                    Next iIndeksOpisu

                    lObjFileRow.Opis = Join(lStrOpisy, "; ")

                    ' Wplacajacy keeps field 7 whole, '|' characters included, while only the
                    ' first '|' piece of field 7 is put in front of Opis. With field 7 'X|Y' and
                    ' the example above, Opis becomes 'X; ab; cd', cut to 150 characters.
                    lObjFileRow.Wplacajacy = Trim(lStrRowSplit(7))

                    lStrOpisy = Split(Trim(lStrRowSplit(7)), "|")
                    lObjFileRow.Opis = Left(Trim(lStrOpisy(0)) & "; " & lObjFileRow.Opis, 150)

                    lObjRet = IsValidFileRow(lObjFileRow)

                    If lObjRet.BResult = True Then
                        mvarFileRows.Add(lObjFileRow)
                    Else
                        ' The warning shows field 15, the main account column, next to the row
                        ' number i + 1.
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & (i + 1) & "; " & Trim(lStrRowSplit(15)) & "; Kwota=" & lObjFileRow.Kwota & "; Nr rach. głównego=" & lObjFileRow.NrRachunkuGlownego & "; Opis=" & lObjFileRow.Opis))
                    End If

                End If
            Next i


        Catch ex As Exception
            CreateZapisy = New CRet(False, ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Looks for a 26-character account whose last Len(lStrID) characters equal lStrID, among
    ''' accounts linked to the bank account with the given main number. Apostrophes in both inputs
    ''' are doubled before they go into the SQL text. An empty ID, an empty result or any error
    ''' gives an empty string.
    ''' </summary>
    Private Function GetNrRachunku(ByVal lStrID As String, ByVal lStrNrRachunkuGlownego As String) As String

        GetNrRachunku = ""

        Try
            If lStrID <> "" Then
                GetNrRachunku = Convert.ToString(MdlMain.ObjApp.Db.ExecuteScalar("SELECT tbRachunkiBankowePozycjiSlownika.NrRachunku FROM  tbRachunkiBankowePozycjiSlownika INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id WHERE (RIGHT(tbRachunkiBankowePozycjiSlownika.NrRachunku, " & Len(lStrID) & ") = '" & lStrID.Replace("'", "''") & "') AND (LEN(tbRachunkiBankowePozycjiSlownika.NrRachunku) = 26) AND (tbRachunkiBankowe.NrRachunkuGl = '" & Replace(lStrNrRachunkuGlownego, "'", "''") & "')"))
            End If
        Catch ex As Exception

        End Try
    End Function

    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet

        Dim lBResult As Boolean = True

        ' Zero and negative amounts are rejected. No identifier check applies here, so outgoing
        ' rows with an empty identifier can pass.
        If lObjFileRow.Kwota <= 0 Then lBResult = False


        Return New CRet(lBResult)
    End Function

End Class
