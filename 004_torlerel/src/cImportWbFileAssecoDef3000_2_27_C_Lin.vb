''' <summary>
''' Turns semicolon-separated bank statement rows, read as ISO-8859-2, into incoming-payment records
''' for the inherited import. CreateZapisy makes three passes over the same array. First, semicolons
''' inside double-quoted spans become spaces. Next, all quotes are stripped. Last, each row is split
''' and mapped to a CImportWbFileRow. Each mapped row goes through IsValidFileRow: accepted rows
''' land in mvarFileRows, and rejected ones become a warning in InfoList. mvarFileRows is rebuilt on
''' every call, and any exception is reported through a failed CRet rather than thrown.
''' </summary>
Public Class CImportWbFileAssecoDef3000_2_27_C_Lin
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)


    End Sub

    Protected Overrides Function GetCodePage() As eCodePage
        Return eCodePage.ISO_8859_2
    End Function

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

        Try

            mvarFileRows = New Collection

            'Zmień średniki na spacje wewnątrz cudzysłowów
            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(i)

                ' Each search starts just past the last closing quote, so quoted spans are handled
                ' left to right, and an opening quote with no partner ends the scan for that row.
                ' Replacing ';' with ' ' keeps the row length unchanged, so positions found
                ' earlier stay valid; for example a;"b;c";d becomes a;"b c";d.
                lLongSearchLen = 1
                Do
                    liStartCudzy = InStr(lLongSearchLen, lStrRow, """")
                    lLongSearchLen = liStartCudzy + 1

                    If liStartCudzy > 0 Then
                        liEndCudzy = InStr(lLongSearchLen, lStrRow, """")
                        If liEndCudzy = 0 Then Exit Do
                        lLongSearchLen = liEndCudzy + 1
                        lStrRow = Mid(lStrRow, 1, liStartCudzy - 1) & Mid(lStrRow, liStartCudzy, liEndCudzy - liStartCudzy + 1).Replace(";", " ") & Mid(lStrRow, liEndCudzy + 1)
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

                lStrRowSplit = Split(lStrRow, ";")

                ' Rows with fewer than eight fields are skipped without any warning.
                If lStrRowSplit.GetUpperBound(0) >= 7 Then
                    lObjFileRow = New CImportWbFileRow

                    lObjFileRow.DataDokumentu = lStrRowSplit(1)
                    ' mvarData is overwritten by every mapped row, so after the loop it holds the
                    ' date of the last row with eight or more fields, whether or not that row
                    ' passed validation.
                    mvarData = lObjFileRow.DataDokumentu

                    lObjFileRow.NrRachunkuWplacajacego = ""
                    lObjFileRow.Kwota = PVToDecimal(lStrRowSplit(5), 2)
                    lObjFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                    ' Right keeps the whole field when it is shorter than 26 characters, and
                    ' IsValidFileRow then rejects such a row.
                    lObjFileRow.Identyfikator = Right(lStrRowSplit(4), 26)
                    lObjFileRow.Wplacajacy = Trim(lStrRowSplit(6))
                    lObjFileRow.Opis = Left(lObjFileRow.Wplacajacy & " " & Trim(lStrRowSplit(7)), 150)

                    lObjRet = IsValidFileRow(lObjFileRow)

                    If lObjRet.BResult = True Then
                        mvarFileRows.Add(lObjFileRow)
                    Else
                        ' The warning numbers the row as i + 1 and repeats field 4 in full, not
                        ' cut to 26 characters.
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & (i + 1) & "; " & Trim(lStrRowSplit(4)) & "; Kwota=" & lObjFileRow.Kwota & "; Nr rach. głównego=" & lObjFileRow.NrRachunkuGlownego & "; Opis=" & lObjFileRow.Opis))
                    End If

                End If
            Next i


        Catch ex As Exception
            ' Rows added to mvarFileRows before the exception stay there.
            CreateZapisy = New CRet(False, ex.Message)
        End Try

    End Function


    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet

        Dim lBResult As Boolean = True

        ' A row passes only with a non-zero amount and an identifier of exactly 26 characters.
        If lObjFileRow.Kwota = 0 Then lBResult = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then lBResult = False

        Return New CRet(lBResult)
    End Function

End Class
