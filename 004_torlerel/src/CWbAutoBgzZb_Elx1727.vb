''' <summary>
''' Converts rows of a comma-separated bank statement into CWbAutoFileRow objects with the prepare,
''' validate, fill and classify overrides of CBaseWbAuto. PrepareOrygFileRow blanks commas inside
''' quotes so that later splits on commas yield 16 fields. Unlike CWbAutoBankBSZb and
''' CWbAutoBankPocztowyZb, it takes the main account from the end of field 6 and the target account
''' from field 15, and IsProwizja matches one exact description. FillFileRowFromOrygFileRow parses
''' without rechecking, so it expects a row that ValidateOrygFileRow accepted.
''' </summary>
Public Class CWbAutoBgzZb_Elx1727
    Inherits CBaseWbAuto

    Private Const V_CONST_LOSC_POL As Integer = 16

    Sub New()

    End Sub

    Public Enum eFields
        Field_Typ_Operacji = 0
        Field_Data = 1
        Field_Kwota = 2
        ''' <summary>
        ''' Index 6 holds the main account here. The counterpart accounts are read from the literal
        ''' indexes 5 and 15.
        ''' </summary>
        Field_NrRachunkuGlownego = 6
        Field_Opis = 11
        Field_NazwaKontrahenta_Nadawca = 7
        Field_NazwaKontrahenta_Odbiorca = 8
    End Enum

    Public Overrides Function PrepareOrygFileRow(lStrOrygFileRow As String) As String

        Dim lStrRet As String = ""
        Dim lStr As String = ""
        Dim lInt, lIntA, lIntB As Integer

        lStr = lStrOrygFileRow
        lInt = 1

        ' Commas inside each quoted span turn into spaces, which keeps the length and so the
        ' search position. Quotes are stripped only afterwards, because the scan needs them.
        Do
            lIntA = InStr(lInt, lStr, """")
            lInt = lIntA + 1
            If lIntA > 0 Then
                lIntB = InStr(lInt, lStr, """")
                lInt = lIntB + 1
                lStr = Mid(lStr, 1, lIntA - 1) & Mid(lStr, lIntA, lIntB - lIntA + 1).Replace(",", " ") & Mid(lStr, lIntB + 1)
            End If
        Loop While lIntA > 0

        lStr = lStr.Replace("""", "")

        lStrRet = lStr

        Return lStrRet

    End Function

    Public Overrides Function ValidateOrygFileRow(lStrOrygFileRow As String) As CRet

        Dim lObjRet As New CRet
        Dim lBoolRes As Boolean
        Dim lStrArrRowFields As String()
        lBoolRes = True

        lStrArrRowFields = Split(lStrOrygFileRow, ",")

        ' Exactly 16 comma-separated fields, an upper bound of 15, are needed before any field is
        ' checked.
        If lStrArrRowFields.GetUpperBound(0) = 15 Then

            '<TypOperacji>

            If Not IsNumeric(lStrArrRowFields(eFields.Field_Typ_Operacji)) _
                Or Not Len(lStrArrRowFields(eFields.Field_Typ_Operacji)) = 3 _
                Or Not (Left(lStrArrRowFields(eFields.Field_Typ_Operacji), 1) = "1" _
                    Or Left(lStrArrRowFields(eFields.Field_Typ_Operacji), 1) = "2") _
            Then
                ' Only first digits 1 and 2 pass, matching the two cases that set Typ when
                ' filling. Each failed check adds a separate error.
                lBoolRes = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_Typ_Operacji + 1 & " brak wartości typu <Kod Operacji>!"))
            End If

            '<Data>

            If Not IsDate(Mid(lStrArrRowFields(eFields.Field_Data), 1, 4) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 5, 2) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 7, 2)) Then
                ' The date field's characters 1–4, 5–6 and 7–8 are hyphen-joined and tested with
                ' IsDate, the same string CDate converts later.
                lBoolRes = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_Data + 1 & " brak wartości typu <Data>!"))
            End If

            '<Kwota>

            If Not IsNumeric(lStrArrRowFields(eFields.Field_Kwota)) Then
                lBoolRes = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_Kwota + 1 & " brak wartości typu <Kwota>!"))
            End If

            '<RachunekGlówny>

            If Not Len(Right(lStrArrRowFields(eFields.Field_NrRachunkuGlownego), 26)) = 26 Then
                ' The main account field must hold at least 26 characters, and filling keeps its
                ' last 26.
                lBoolRes = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & 3 & " brak pełnego numeru rachunku głównego!"))
            End If

        Else
            lBoolRes = False
            lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Niezgodna ilość pól w wierszu! Jest " & lStrArrRowFields.GetUpperBound(0) + 1 & ", oczekiwano: " & V_CONST_LOSC_POL))
        End If

        '-------------------------------------------------------------

        lObjRet.BResult = lBoolRes

        Return lObjRet

    End Function


    Public Overrides Function FillFileRowFromOrygFileRow(lObjOrygFileRow As CWbAutoOrygFileRow, lObjWbAutoFileRow As CWbAutoFileRow) As CRet

        Dim lObjRet As New CRet()

        Try

            Dim lStrArrRowFields As String() = Split(lObjOrygFileRow.OrygFileRowText, ",")

            ' Digit 1 means Wplata with the sender name from index 7, and digit 2 means Wyplata
            ' with the receiver from index 8. Other digits set neither property.
            Select Case Left(lStrArrRowFields(eFields.Field_Typ_Operacji), 1)

                Case "1"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lStrArrRowFields(eFields.Field_NazwaKontrahenta_Nadawca))
                Case "2"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lStrArrRowFields(eFields.Field_NazwaKontrahenta_Odbiorca))

            End Select

            lObjWbAutoFileRow.Data = CDate(Mid(lStrArrRowFields(eFields.Field_Data), 1, 4) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 5, 2) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 7, 2))

            ' The amount is divided by 100, so 12345 is stored as 123.45.
            lObjWbAutoFileRow.Kwota = CDec(lStrArrRowFields(eFields.Field_Kwota)) / 100

            lObjWbAutoFileRow.NrRachunkuGlownego = Right(lStrArrRowFields(eFields.Field_NrRachunkuGlownego), 26)

            Select Case lObjWbAutoFileRow.Typ

                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lStrArrRowFields(5), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lStrArrRowFields(15), 26)
                ' For both types the source is index 5 and the target is index 15, each cut to its
                ' last 26 characters.
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lStrArrRowFields(5), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lStrArrRowFields(15), 26)

            End Select

            lObjWbAutoFileRow.Opis = Trim(lStrArrRowFields(eFields.Field_Opis))

        Catch ex As Exception
            ' Failures are reported with the row number instead of being thrown. Properties set
            ' before the failure are not reset.
            lObjRet = New CRet(False, "Błąd w wierszu: " & lObjOrygFileRow.NrWiersza & ControlChars.CrLf & ex.Message)
        End Try

        Return lObjRet

    End Function

    Public Overrides Function IsProwizja(lObjWbAutoFileRow As CWbAutoFileRow) As Boolean

        Dim lBoolRet As Boolean = False

        ' A fee needs a Wyplata with an empty target account, the exact trimmed Opis prow.za kanał
        ' el, and a source account equal to the main account.
        If lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata _
            And lObjWbAutoFileRow.NrRachunkuDocelowego = "" _
            And lObjWbAutoFileRow.Opis = "prow.za kanał el" _
            And lObjWbAutoFileRow.NrRachunkuZrodlowego = lObjWbAutoFileRow.NrRachunkuGlownego _
            Then

            lBoolRet = True

        End If

        Return lBoolRet

    End Function

End Class
