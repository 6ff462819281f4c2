''' <summary>
''' Maps semicolon-separated statement rows with exactly 20 fields to incoming and outgoing payment
''' records for the inherited import. The constructor switches the inherited line-end character to a
''' bare line feed. CreateZapisy first removes every matched pair of double quotes along with the
''' semicolons between them, then splits each row. The first row must have 20 fields, its field 1
''' becomes the statement date used for every record, and the last row is never mapped. Rows that
''' pass IsValidFileRow go to mvarFileRows and the rest go to InfoList as warnings.
''' </summary>
Public Class CImportWbFileBSWiszniceEkspOperCsv
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)

        mvarLineEndChar = vbLf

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

        Dim liStartCudzyPierwszy As Integer = 0
        Dim liStartCudzyDrugi As Integer = 0

        Try

            mvarFileRows = New Collection


            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(i)

                ' Each pass takes the first quote and the next one after it, drops both and
                ' deletes the semicolons between them; for example a;"b;c";d gives a;bc;d. Each
                ' pass removes two quotes, so the loop ends. A lone unmatched quote stops it and
                ' stays in the row.
                Do While InStr(lStrRow, """") > 0
                    liStartCudzyPierwszy = InStr(lStrRow, """")
                    ' liStartCudzyDrugi is an offset counted from just after the first quote,
                    ' which is why the tail starts at liStartCudzyPierwszy + liStartCudzyDrugi +
                    ' 1.
                    liStartCudzyDrugi = InStr(Mid(lStrRow, liStartCudzyPierwszy + 1), """")

                    If liStartCudzyPierwszy > 0 And liStartCudzyDrugi > 0 Then
                        lStrRow = Left(lStrRow, liStartCudzyPierwszy - 1) & Mid(lStrRow, liStartCudzyPierwszy + 1, liStartCudzyDrugi - 1).Replace(";", "") & Mid(lStrRow, liStartCudzyPierwszy + liStartCudzyDrugi + 1)
                    Else
                        Exit Do
                    End If
                Loop

                lFileRows(i) = lStrRow

            Next i


            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(i)

                lStrRowSplit = Split(lStrRow, ";")


                If i = 0 Then
                    'Sprawdzam datę wyciagu
                    If lStrRowSplit.GetLength(0) = 20 Then
                        mvarData = lStrRowSplit(1)
                    Else
                        Throw New Exception("Niezgodna ilość pól w wierszu. Oczekiwano 20 pól!")
                    End If
                End If

                ' The last row is skipped. The first row, after supplying the date, is mapped like
                ' the others if it has 20 fields.
                If Not i = lFileRows.GetUpperBound(0) Then

                    If lStrRowSplit.GetLength(0) = 20 Then
                        lObjFileRow = New CImportWbFileRow

                        ' Every record takes the statement date from the first row, not a date of
                        ' its own.
                        lObjFileRow.DataDokumentu = mvarData

                        ' Only 'W' (outgoing) and 'M' (incoming) set the type and both accounts.
                        ' Any other code leaves them as a new CImportWbFileRow has them.
                        Select Case lStrRowSplit(2)
                            Case "W"
                                lObjFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                                lObjFileRow.NrRachunkuGlownego = Right(lStrRowSplit(3), 26)
                                lObjFileRow.NrRachunkuWplacajacego = Right(lStrRowSplit(4), 26)
                            Case "M"
                                lObjFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                                lObjFileRow.NrRachunkuGlownego = Right(lStrRowSplit(3), 26)
                                lObjFileRow.NrRachunkuWplacajacego = Right(lStrRowSplit(4), 26)
                        End Select

                        lObjFileRow.Kwota = PVToDecimal(lStrRowSplit(17), 2)

                        ' The four description fields 13 to 16 and the four name fields 9 to 12
                        ' are each joined without separators.
                        lObjFileRow.Opis = Trim(lStrRowSplit(13)) & Trim(lStrRowSplit(14)) & Trim(lStrRowSplit(15)) & Trim(lStrRowSplit(16))
                        lObjFileRow.Wplacajacy = Trim(lStrRowSplit(9)) & Trim(lStrRowSplit(10)) & Trim(lStrRowSplit(11)) & Trim(lStrRowSplit(12))


                        lObjFileRow.Opis = Left(lObjFileRow.Wplacajacy & "; " & lObjFileRow.Opis, 150)
                        ' Runs of spaces are collapsed after the cut to 150 characters, so Opis
                        ' can end up shorter. The loop repeats because one Replace turns four
                        ' spaces into two, not one.
                        Do While InStr(lObjFileRow.Opis, "  ") > 0
                            lObjFileRow.Opis = lObjFileRow.Opis.Replace("  ", " ")
                        Loop


                        lObjRet = IsValidFileRow(lObjFileRow)

                        If lObjRet.BResult = True Then
                            mvarFileRows.Add(lObjFileRow)
                        Else
                            ' The warning quotes field 15, one of the description parts, next to
                            ' the row number i + 1.
                            InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & (i + 1) & "; " & Trim(lStrRowSplit(15)) & "; Kwota=" & lObjFileRow.Kwota & "; Nr rach. głównego=" & lObjFileRow.NrRachunkuGlownego & "; Opis=" & lObjFileRow.Opis))
                        End If

                    End If
                End If
            Next i


        Catch ex As Exception
            CreateZapisy = New CRet(False, ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns the 26-character account under the given main account number whose tail equals
    ''' lStrID, with apostrophes doubled in the SQL text. An empty ID or any failure gives an empty
    ''' string.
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

        ' Only a zero amount is rejected; the sign and the identifier are not checked.
        If lObjFileRow.Kwota = 0 Then lBResult = False


        Return New CRet(lBResult)
    End Function


End Class
