''' <summary>
''' Turns a comma-separated statement export into CWbAutoFileRow objects for CBaseWbAuto, where
''' lines starting "01" carry account numbers and lines starting "02" are the postings.
''' PrepareLoadedFileText rewrites the whole text: it normalises each line with PrepareOrygFileRow
''' and keeps only "02" lines, each extended with the main account number found through a matching
''' "01" line. ValidateOrygFileRow and FillFileRowFromOrygFileRow read that number from field 9 and
''' expect exactly ten fields. IsProwizja recognises bank fees by a fixed description.
''' </summary>
Public Class CWbAutoKredytBankSpm2
    Inherits CBaseWbAuto

    ''' <summary>
    ''' Exact field count that ValidateOrygFileRow accepts.
    ''' </summary>
    Private Const V_CONST_LOSC_POL As Integer = 10
    ''' <summary>
    ''' Position (1-based, for Mid) and length of the key cut from field 6 of a "02" line, i.e.
    ''' characters 11 to 14. The key is matched against field 2 of the "01" lines.
    ''' </summary>
    Private Const V_CONST_IDENT_POS As Integer = 11
    Private Const V_CONST_IDENT_LEN As Integer = 4

    ''' <summary>
    ''' Zero-based field indices; messages add 1, so Field_Data is reported as field 3.
    ''' </summary>
    Public Enum eFields
        Field_Data = 2
        Field_Kwota = 3
        Field_NrRachunkuGlownego = 9
        Field_Opis = 8
        Field_NazwaKontrahenta_Nadawca = 5
        Field_NazwaKontrahenta_Odbiorca = 7
    End Enum

    ''' <summary>
    ''' Turns commas inside each pair of double quotes into spaces, then removes all quotes, so
    ''' a,"b,c",d becomes a,b c,d. The swap keeps the length, so positions from InStr stay valid. An
    ''' unmatched quote ends the loop and is dropped with the others.
    ''' </summary>
    Public Overrides Function PrepareOrygFileRow(lStrOrygFileRow As String) As String

        Dim lStrRet As String = ""
        Dim lStrRowText As String = ""
        Dim lIntIndex As Integer = 0
        Dim lIntStartPos As Integer = 0
        Dim lIntEndPos As Integer = 0

        lStrRowText = lStrOrygFileRow

        lIntIndex = 1
        Do

            lIntStartPos = InStr(lIntIndex, lStrRowText, Chr(34))
            lIntIndex = lIntStartPos + 1
            If lIntStartPos > 0 Then
                lIntEndPos = InStr(lIntIndex, lStrRowText, Chr(34))
                If lIntEndPos = 0 Then Exit Do
                lIntIndex = lIntEndPos + 1
                lStrRowText = Mid(lStrRowText, 1, lIntStartPos - 1) + Mid(lStrRowText, lIntStartPos, lIntEndPos - lIntStartPos + 1).Replace(",", " ") + Mid(lStrRowText, lIntEndPos + 1)
            End If

        Loop While lIntStartPos > 0
        lStrRowText = lStrRowText.Replace(Chr(34), "")


        lStrRet = lStrRowText

        PrepareOrygFileRow = lStrRet

    End Function


    ''' <summary>
    ''' Replaces lStrFileText through ByRef with only the "02" lines, each followed by a comma, its
    ''' main account number and CRLF. The "01" lines serve as the lookup table, and all other lines
    ''' vanish.
    ''' </summary>
    Protected Overrides Function PrepareLoadedFileText(ByRef lStrFileText As String) As CRet

        Dim lObjRet As New CRet
        Dim lStrNewFileText As String = ""
        Dim lStrArr() As String = Nothing
        Dim lColl As New Collection
        Dim lCollPkpVat As New Collection
        Dim lArrStr() As String = Nothing
        Dim lArrStr2() As String = Nothing
        Dim lStr As String = ""
        Dim lStr2 As String = ""
        Dim lIntCnt As Integer = 0
        Dim lIntCnt2 As Integer = 0
        Dim lStrIdentyfikator2 As String = ""
        Dim lStrNrRachunkuGlownego As String = ""

        Try

            lIntCnt = 1

            lStrArr = Split(lStrFileText, vbCrLf)

            For lIntCnt2 = lStrArr.GetLowerBound(0) To lStrArr.GetUpperBound(0)

                lStr = PrepareOrygFileRow(lStrArr(lIntCnt2))

                Select Case Left(lStr, 2)

                    Case "01"

                        lColl.Add(lStr)

                    Case "02"

                        lCollPkpVat.Add(lStr)

                End Select

                lIntCnt = lIntCnt + 1

            Next

        Catch ex As Exception
            ' The failure is kept in lObjRet, yet the rebuild below still runs on the lines
            ' collected so far.
            lObjRet = New CRet(False, ex.Message)
        End Try

        For lIntCnt2 = 1 To lCollPkpVat.Count


            lStr = lCollPkpVat.Item(lIntCnt2)

            ' Twenty-six zeros stay as the number when no key can be cut or no "01" line matches.
            lStrNrRachunkuGlownego = "00000000000000000000000000"

            lArrStr = Split(lStr, ",")

            lStrIdentyfikator2 = ""
            ' A line with fewer than seven fields gives no key. So does a field 6 shorter than 11
            ' characters, since Mid then returns an empty string.
            If lArrStr.GetUpperBound(0) >= 6 Then lStrIdentyfikator2 = Mid(lArrStr(6), V_CONST_IDENT_POS, V_CONST_IDENT_LEN)

            If lStrIdentyfikator2 <> "" Then

                ' The first "01" line whose field 2 equals the key wins, and the last 26
                ' characters of its field 3 become the number.
                For Each lStr2 In lColl

                    lArrStr2 = Split(lStr2, ",")

                    If lArrStr2.GetUpperBound(0) >= 3 Then

                        If lArrStr2(2) = lStrIdentyfikator2 Then

                            lStrNrRachunkuGlownego = Right(lArrStr2(3), 26)
                            Exit For

                        End If

                    End If

                Next

            End If

            lStrNewFileText = lStrNewFileText & lStr & "," & lStrNrRachunkuGlownego & vbCrLf

        Next

        lStrFileText = lStrNewFileText
        PrepareLoadedFileText = lObjRet

    End Function

    ''' <summary>
    ''' Reports every failed check as a separate error item and sets BResult to False if any check
    ''' fails. A wrong field count is reported alone, because the other checks index fields that may
    ''' not exist.
    ''' </summary>
    Public Overrides Function ValidateOrygFileRow(lStrOrygFileRow As String) As CRet

        Dim lObjRet As New CRet
        Dim lBValid As Boolean = True
        Dim lArrFields() As String

        lArrFields = Split(lStrOrygFileRow, ",")

        If lArrFields.GetUpperBound(0) = V_CONST_LOSC_POL - 1 Then

            If Not IsDate(CStr(Mid(lArrFields(2), 1, 4) + "-" + Mid(lArrFields(2), 5, 2) + "-" + Mid(lArrFields(2), 7, 2))) Then
                lBValid = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CWbAutoKredytBankSpm2.eFields.Field_Data + 1 & " brak wartości typu <Data>!"))
            End If

            If Not IsNumeric(lArrFields(3)) Then
                lBValid = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CWbAutoKredytBankSpm2.eFields.Field_Kwota + 1 & " brak wartości typu <Kwota>!"))
            End If

            ' Right returns at most 26 characters, so this check passes only when field 9 has at
            ' least 26.
            If Not (Len(Right(lArrFields(CInt(CWbAutoKredytBankSpm2.eFields.Field_NrRachunkuGlownego)), CLng(26))) = 26) Then
                lBValid = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & V_CONST_LOSC_POL & " brak pełnego numeru rachunku głównego!"))
            End If

        Else
            lBValid = False
            lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Niezgodna ilość pól w wierszu! Jest " & lArrFields.GetUpperBound(0) + 1 & ", oczekiwano: " & V_CONST_LOSC_POL))
        End If

        lObjRet.BResult = lBValid
        ValidateOrygFileRow = lObjRet

    End Function

    ''' <summary>
    ''' Errors such as a missing field or a bad date are caught and returned with the line number
    ''' NrWiersza.
    ''' </summary>
    Public Overrides Function FillFileRowFromOrygFileRow(ByVal lObjOrygFileRow As CWbAutoOrygFileRow, _
                                                         ByVal lObjWbAutoFileRow As CWbAutoFileRow) As CRet

        Dim lObjRet As New CRet
        Dim lArrFields() As String

        Try

            lArrFields = Split(lObjOrygFileRow.OrygFileRowText, ",")
            ' With lStrTyp fixed to "1", the incoming-payment branch, which takes the sender name
            ' from field 5, is the one run.
            Dim lStrTyp As String = "1"

            Select Case lStrTyp
                Case "1"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lArrFields(CInt(CWbAutoKredytBankSpm2.eFields.Field_NazwaKontrahenta_Nadawca)))
                Case "2"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lArrFields(CInt(CWbAutoKredytBankSpm2.eFields.Field_NazwaKontrahenta_Odbiorca)))
            End Select

            lObjWbAutoFileRow.Data = CDate(Mid(lArrFields(CInt(CWbAutoKredytBankSpm2.eFields.Field_Data)), 1, 4) + "-" + Mid(lArrFields(CInt(CWbAutoKredytBankSpm2.eFields.Field_Data)), 5, 2) + "-" + Mid(lArrFields(CInt(CWbAutoKredytBankSpm2.eFields.Field_Data)), 7, 2))
            ' Hundredths: "12345" becomes 123.45.
            lObjWbAutoFileRow.Kwota = CDec(lArrFields(CInt(CWbAutoKredytBankSpm2.eFields.Field_Kwota))) / 100 ' cent
            lObjWbAutoFileRow.NrRachunkuGlownego = Right(lArrFields(CInt(CWbAutoKredytBankSpm2.eFields.Field_NrRachunkuGlownego)), 26)

            ' In both directions the accounts are the last 26 characters of fields 4 and 6.
            Select Case lObjWbAutoFileRow.Typ
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lArrFields(4), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lArrFields(6), 26)
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lArrFields(4), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lArrFields(6), 26)
            End Select

            lObjWbAutoFileRow.Opis = Trim(lArrFields(CInt(CWbAutoKredytBankSpm2.eFields.Field_Opis)))

        Catch ex As Exception
            lObjRet = New CRet(False, "Błąd w wierszu: " & lObjOrygFileRow.NrWiersza & vbCrLf & ex.Message)
        End Try

        FillFileRowFromOrygFileRow = lObjRet

    End Function

    ''' <summary>
    ''' A fee needs an outgoing payment, no target account, this exact description and a source
    ''' account equal to the main account.
    ''' </summary>
    Public Overrides Function IsProwizja(lObjWbAutoFileRow As CWbAutoFileRow) As Boolean

        Dim lBRet As Boolean = False

        If lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata And _
        lObjWbAutoFileRow.NrRachunkuDocelowego = "" And _
        lObjWbAutoFileRow.Opis = "prow.za kanał el" And _
        lObjWbAutoFileRow.NrRachunkuZrodlowego = lObjWbAutoFileRow.NrRachunkuGlownego Then
            lBRet = True
        End If

        IsProwizja = lBRet

    End Function

End Class
