''' <summary>
''' Maps comma-separated statement rows, read as ISO-8859-2, to payment records whose direction
''' comes from the sign of the amount. CreateZapisy turns commas inside double-quoted spans into
''' spaces, strips all quotes and then splits each row on commas. Field 1 of the first row is the
''' statement date used for every record. The last row is never mapped, and only rows with 20 or
''' more fields become records. IsValidFileRow decides whether each record goes into mvarFileRows or
''' into InfoList as a warning.
''' </summary>
Public Class CImportWbFileIngOWI2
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

            'Zmień przecinki na spacje wewnątrz cudzysłowów
            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrRow = lFileRows(i)

                ' Spans are found left to right from just past the previous closing quote, and an
                ' unmatched opening quote ends the scan. Replacing ',' with ' ' keeps the length,
                ' so a,"b,c",d becomes a,"b c",d with positions intact.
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
                    If lStrRowSplit.GetLength(0) > 1 Then
                        mvarData = CDate(lStrRowSplit(1))
                    Else
                        Throw New Exception("Błędna data wyciągu!")
                    End If
                End If

                ' The last row is skipped whatever its field count.
                If i = lFileRows.GetUpperBound(0) Then
                    'Last record
                    Continue For
                End If

                ' The first row is also mapped if it has 20 or more fields, and then its field 1
                ' is read as the amount.
                If lStrRowSplit.GetLength(0) >= 20 Then
                    lObjFileRow = New CImportWbFileRow

                    lObjFileRow.DataDokumentu = mvarData
                    lObjFileRow.NrRachunkuWplacajacego = Right(lStrRowSplit(8), 26)

                    ' The amount is given in hundredths: a PVToDecimal result of -5000 gives Kwota
                    ' -50.00 and, below, an outgoing payment.
                    lObjFileRow.Kwota = PVToDecimal(lStrRowSplit(1), 2) / 100

                    ' Zero falls into the outgoing branch but is rejected later by IsValidFileRow.
                    If lObjFileRow.Kwota > 0 Then
                        lObjFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                    Else
                        lObjFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                    End If

                    ' The identifier is the last 26 characters of field 0. A shorter field stays
                    ' shorter and fails validation.
                    lObjFileRow.Identyfikator = Right(lStrRowSplit(0), 26)
                    lObjFileRow.Wplacajacy = (Trim(lStrRowSplit(9)) & " " & Trim(lStrRowSplit(10)))
                    ' Opis joins the payer name with fields 13 to 16, one space between each, cut
                    ' to 150 characters.
                    lObjFileRow.Opis = Left(lObjFileRow.Wplacajacy & " " & Trim(lStrRowSplit(13)) & " " & Trim(lStrRowSplit(14)) & " " & Trim(lStrRowSplit(15)) & " " & Trim(lStrRowSplit(16)), 150)

                    lObjRet = IsValidFileRow(lObjFileRow)

                    If lObjRet.BResult = True Then
                        mvarFileRows.Add(lObjFileRow)
                    Else
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & (i + 1) & "; " & Trim(lStrRowSplit(15)) & "; Kwota=" & lObjFileRow.Kwota & "; Nr rach. głównego=" & lObjFileRow.NrRachunkuGlownego & "; Opis=" & lObjFileRow.Opis))
                    End If

                End If
            Next i


        Catch ex As Exception
            CreateZapisy = New CRet(False, ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Finds the 26-character account ending in lStrID among accounts linked to the given main
    ''' account number, doubling apostrophes in the SQL text. It returns an empty string for an
    ''' empty ID, no match or any error.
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

        ' A row needs a non-zero amount and an identifier of exactly 26 characters.
        If lObjFileRow.Kwota = 0 Then lBResult = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then lBResult = False

        Return New CRet(lBResult)
    End Function

End Class
