''' <summary>
''' Turns rows of a comma-separated bank statement into CWbAutoFileRow objects through three
''' overrides of CBaseWbAuto. PrepareOrygFileRow first blanks commas inside quoted text and strips
''' quotes and pipes. After that, ValidateOrygFileRow and FillFileRowFromOrygFileRow can both split
''' on every comma and find 16 fields at the eFields positions. Filling parses those positions
''' without rechecking them, so it relies on validation having passed. IsProwizja then classifies a
''' filled row by its type, the start of its description and its accounts.
''' </summary>
Public Class CWbAutoBankBSZb
    Inherits CBaseWbAuto

    Private Const V_CONST_LOSC_POL As Integer = 16

    Sub New()
    End Sub

    Public Enum eFields
        Field_Typ_Operacji = 0
        Field_Data = 1
        Field_Kwota = 2
        Field_NrRachunkuGlownego = 15
        Field_Opis = 11
        Field_NazwaKontrahenta_Nadawca = 8
        Field_NazwaKontrahenta_Odbiorca = 7
    End Enum

    Public Overrides Function PrepareOrygFileRow(lStrOrygFileRow As String) As String

        Dim lStrRet As String = ""
        Dim lStr As String = ""
        Dim lInt, lIntA, lIntB As Integer

        lStr = lStrOrygFileRow
        lInt = 1

        ' Each pass finds the next opening quote from lInt and its partner, then turns the commas
        ' between them into spaces. That swap keeps the string length, so lInt stays valid for the
        ' next search. Example: a,"X, Y",b becomes a,"X  Y",b, and after quote removal a,X  Y,b.
        Do
            lIntA = InStr(lInt, lStr, """")
            lInt = lIntA + 1
            If lIntA > 0 Then
                lIntB = InStr(lInt, lStr, """")
                ' A quote with no partner ends the scan, and commas after it remain field
                ' separators.
                If lIntB = 0 Then Exit Do
                lInt = lIntB + 1
                lStr = Mid(lStr, 1, lIntA - 1) & Mid(lStr, lIntA, lIntB - lIntA + 1).Replace(",", " ") & Mid(lStr, lIntB + 1)
            End If
        Loop While lIntA > 0

        ' Quotes are removed only after the scan, because the scan needs them to find quoted
        ' spans.
        lStr = lStr.Replace("""", "")
        lStr = lStr.Replace("|", " ")

        lStrRet = lStr

        Return lStrRet

    End Function

    Public Overrides Function ValidateOrygFileRow(lStrOrygFileRow As String) As CRet

        Dim lObjRet As New CRet
        Dim lBoolRes As Boolean
        Dim lStrArrRowFields As String()
        lBoolRes = True

        lStrArrRowFields = Split(lStrOrygFileRow, ",")

        ' An upper bound of 15 means exactly 16 fields. Any other count skips the field checks and
        ' reports only the count.
        If lStrArrRowFields.GetUpperBound(0) = 15 Then

            '<TypOperacji>

            If Not IsNumeric(lStrArrRowFields(eFields.Field_Typ_Operacji)) _
                Or Not Len(lStrArrRowFields(eFields.Field_Typ_Operacji)) = 3 _
                Or Not (Left(lStrArrRowFields(eFields.Field_Typ_Operacji), 1) = "1" _
                    Or Left(lStrArrRowFields(eFields.Field_Typ_Operacji), 1) = "2") _
            Then
                ' The operation code must be numeric, exactly three characters long and start with
                ' 1 or 2, the only digits filling maps to a row type. Each failed check adds its
                ' own error, so one row can report several.
                lBoolRes = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_Typ_Operacji + 1 & " brak wartości typu <Kod Operacji>!"))
            End If

            '<Data>

            If Not IsDate(Mid(lStrArrRowFields(eFields.Field_Data), 1, 4) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 5, 2) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 7, 2)) Then
                ' Characters 1–4, 5–6 and 7–8 of the date field are joined with hyphens before
                ' IsDate, the same string CDate parses later.
                lBoolRes = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_Data + 1 & " brak wartości typu <Data>!"))
            End If

            '<Kwota>

            If Not IsNumeric(lStrArrRowFields(eFields.Field_Kwota)) Then
                ' This only checks that the amount is numeric. Filling divides it by 100, so 12345
                ' becomes 123.45.
                lBoolRes = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_Kwota + 1 & " brak wartości typu <Kwota>!"))
            End If

            '<RachunekGlówny>

            If Not Len(Left(lStrArrRowFields(eFields.Field_NrRachunkuGlownego), 26)) = 26 Then
                ' Left(...,26) has length 26 only if the field holds at least 26 characters.
                ' Longer values pass and are cut to their first 26 when filled.
                lBoolRes = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & 16 & " brak pełnego numeru rachunku głównego!"))
            End If

        Else
            lBoolRes = False
            lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Niezgodna ilość pól w wierszu! Jest " & lStrArrRowFields.GetUpperBound(0) + 1 & ", oczekiwano: " & V_CONST_LOSC_POL))
        End If

        '-------------------------------------------------------------

        lObjRet.BResult = lBoolRes

        Return lObjRet

    End Function

    Public Overrides Function IsProwizja(lObjWbAutoFileRow As CWbAutoFileRow) As Boolean

        Dim lBoolRet As Boolean = False

        ' A fee is a Wyplata whose Opis starts with one of the three literal prefixes and whose
        ' source account equals the main account. Both accounts are set by
        ' FillFileRowFromOrygFileRow, so this check must run after it.
        If lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata _
            And (Left(lObjWbAutoFileRow.Opis, Len("PROW.OD OBR.K MA")) = "PROW.OD OBR.K MA" _
                 Or Left(lObjWbAutoFileRow.Opis, Len("PROW.OD OBR.WY WN")) = "PROW.OD OBR.WY WN" _
                 Or Left(lObjWbAutoFileRow.Opis, Len("PROW.ZA OBSŁ.RACH.")) = "PROW.ZA OBSŁ.RACH.") _
            And lObjWbAutoFileRow.NrRachunkuZrodlowego = lObjWbAutoFileRow.NrRachunkuGlownego _
            Then

            lBoolRet = True

        End If

        Return lBoolRet

    End Function

    Public Overrides Function FillFileRowFromOrygFileRow(lObjOrygFileRow As CWbAutoOrygFileRow, lObjWbAutoFileRow As CWbAutoFileRow) As CRet

        Dim lObjRet As New CRet()

        Try

            Dim lStrArrRowFields As String() = Split(lObjOrygFileRow.OrygFileRowText, ",")

            ' Digit 1 gives Wyplata with the counterpart name from index 7, and digit 2 gives
            ' Wplata with index 8. Any other digit leaves Typ and NazwaKontrahenta as they were.
            Select Case Left(lStrArrRowFields(eFields.Field_Typ_Operacji), 1)

                Case "1"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lStrArrRowFields(eFields.Field_NazwaKontrahenta_Odbiorca))
                Case "2"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lStrArrRowFields(eFields.Field_NazwaKontrahenta_Nadawca))

            End Select

            lObjWbAutoFileRow.Data = CDate(Mid(lStrArrRowFields(eFields.Field_Data), 1, 4) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 5, 2) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 7, 2))

            lObjWbAutoFileRow.Kwota = CDec(lStrArrRowFields(eFields.Field_Kwota)) / 100

            lObjWbAutoFileRow.NrRachunkuGlownego = Left(lStrArrRowFields(eFields.Field_NrRachunkuGlownego), 26)

            ' For a Wyplata, index 5 is the source and 6 the target; a Wplata swaps them. Each is
            ' cut to its last 26 characters.
            Select Case lObjWbAutoFileRow.Typ

                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lStrArrRowFields(5), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lStrArrRowFields(6), 26)
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lStrArrRowFields(6), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lStrArrRowFields(5), 26)

            End Select

            lObjWbAutoFileRow.Opis = Trim(lStrArrRowFields(eFields.Field_Opis))

        Catch ex As Exception
            ' Any parse or index failure becomes a failed CRet carrying the row number. Properties
            ' set before the failure stay on lObjWbAutoFileRow.
            lObjRet = New CRet(False, "Błąd w wierszu: " & lObjOrygFileRow.NrWiersza & ControlChars.CrLf & ex.Message)
        End Try

        Return lObjRet

    End Function

End Class
