''' <summary>
''' Maps rows of a comma-separated bank statement into CWbAutoFileRow objects with the same prepare,
''' validate, fill and classify steps as CWbAutoBankBSZb. This class differs in three ways. The row
''' date can come from the CWbAutoBankPocztowyZbRodzajDaty object given to the constructor, the main
''' account is taken from the end of field 15, and fees are found by looking Opis up among
''' descriptions registered in the constructor. Filling reads field positions unchecked, so it
''' depends on ValidateOrygFileRow having accepted the prepared row.
''' </summary>
Public Class CWbAutoBankPocztowyZb
    Inherits CBaseWbAuto

    Private Const V_CONST_LOSC_POL As Integer = 16

    ''' <summary>
    ''' Held by reference from the constructor and read on every FillFileRowFromOrygFileRow call, so
    ''' it must not be Nothing by then. Changes the caller makes to that object later still take
    ''' effect.
    ''' </summary>
    Private mvarRodzajDaty As CWbAutoBankPocztowyZbRodzajDaty

    Public Enum eFields
        Field_Typ_Operacji = 0
        Field_Data = 1
        Field_Kwota = 2
        Field_NrRachunkuGlownego = 15
        Field_Opis = 11
        ''' <summary>
        ''' Here the sender name sits at index 7 and the receiver at 8, the reverse of
        ''' CWbAutoBankBSZb.
        ''' </summary>
        Field_NazwaKontrahenta_Nadawca = 7
        Field_NazwaKontrahenta_Odbiorca = 8
    End Enum

    ''' <summary>
    ''' Chooses where a filled row's date comes from. Only InnaData replaces the file date, so None
    ''' and DataOperacjiWPliku behave alike.
    ''' </summary>
    Public Class CWbAutoBankPocztowyZbRodzajDaty

        Public Enum ERodzajDaty
            None = 0
            DataOperacjiWPliku = 1
            InnaData = 2
        End Enum

        Public RodzajDaty As ERodzajDaty = ERodzajDaty.None

        ''' <summary>
        ''' Set to the date part of the clock when this settings object is created, not when rows
        ''' are filled.
        ''' </summary>
        Public DataInna As Date = Now.Date

    End Class

    Sub New(lRodzajDaty As CWbAutoBankPocztowyZbRodzajDaty)

        mvarRodzajDaty = lRodzajDaty

        ' Each description is passed as the second argument with an empty first argument.
        ' IsProwizja looks Opis up in the cost collection through ExistInCollOpisyKoszty; this
        ' class never reads the income collection.
        CollOpisyKoszty.Add("", "opł. za rachunek")
        CollOpisyKoszty.Add("", "prow.zlec.stałe")
        CollOpisyKoszty.Add("", "spł.prow.zaległ.")

        CollOpisyPrzychody.Add("", "921 ODSETKI ZAPŁACONE")

    End Sub

    Public Overrides Function PrepareOrygFileRow(lStrOrygFileRow As String) As String

        Dim lStrRet As String = ""
        Dim lStr As String = ""
        Dim lInt, lIntA, lIntB As Integer

        lStr = lStrOrygFileRow
        lInt = 1

        ' Commas inside each quoted span become spaces, which keeps the string length so lInt
        ' stays correct, and an unmatched quote stops the scan. Unlike CWbAutoBankBSZb, pipes are
        ' left in place.
        Do
            lIntA = InStr(lInt, lStr, """")
            lInt = lIntA + 1
            If lIntA > 0 Then
                lIntB = InStr(lInt, lStr, """")
                If lIntB = 0 Then Exit Do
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

        ' Sixteen fields are required. The four checks below run independently and each adds its
        ' own error.
        If lStrArrRowFields.GetUpperBound(0) = 15 Then

            '<TypOperacji>

            If Not IsNumeric(lStrArrRowFields(eFields.Field_Typ_Operacji)) _
                Or Not Len(lStrArrRowFields(eFields.Field_Typ_Operacji)) = 3 _
                Or Not (Left(lStrArrRowFields(eFields.Field_Typ_Operacji), 1) = "1" _
                    Or Left(lStrArrRowFields(eFields.Field_Typ_Operacji), 1) = "2") _
            Then
                lBoolRes = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_Typ_Operacji + 1 & " brak wartości typu <Kod Operacji>!"))
            End If

            '<Data>

            If Not IsDate(Mid(lStrArrRowFields(eFields.Field_Data), 1, 4) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 5, 2) & "-" _
                          & Mid(lStrArrRowFields(eFields.Field_Data), 7, 2)) Then
                ' The date is checked even when DataInna will replace it, so a row with a
                ' malformed date is rejected in either mode.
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
                ' Right(...,26) reaches 26 characters only if the field has at least that many. A
                ' longer value passes, and its last 26 characters become the main account.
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

        ' A fee is a Wyplata with an empty target account, an Opis found among the cost
        ' descriptions and a source account equal to the main one. All four values come from
        ' FillFileRowFromOrygFileRow.
        If lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata _
            And lObjWbAutoFileRow.NrRachunkuDocelowego = "" _
            And ExistInCollOpisyKoszty(lObjWbAutoFileRow.Opis) _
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

            ' Digit 1 maps to Wplata with the sender name, and 2 to Wyplata with the receiver
            ' name. Other digits leave both properties untouched.
            Select Case Left(lStrArrRowFields(eFields.Field_Typ_Operacji), 1)

                Case "1"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lStrArrRowFields(eFields.Field_NazwaKontrahenta_Nadawca))
                Case "2"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lStrArrRowFields(eFields.Field_NazwaKontrahenta_Odbiorca))

            End Select

            ' InnaData puts the same DataInna on every row. Any other setting parses the date
            ' field from hyphen-joined characters 1–4, 5–6 and 7–8.
            Select Case mvarRodzajDaty.RodzajDaty

                Case CWbAutoBankPocztowyZbRodzajDaty.ERodzajDaty.InnaData
                    lObjWbAutoFileRow.Data = mvarRodzajDaty.DataInna

                Case Else
                    lObjWbAutoFileRow.Data = CDate(Mid(lStrArrRowFields(eFields.Field_Data), 1, 4) & "-" _
                                                  & Mid(lStrArrRowFields(eFields.Field_Data), 5, 2) & "-" _
                                                  & Mid(lStrArrRowFields(eFields.Field_Data), 7, 2))

            End Select

            ' Divided by 100, so an amount field of 250 becomes 2.5.
            lObjWbAutoFileRow.Kwota = CDec(lStrArrRowFields(eFields.Field_Kwota)) / 100

            lObjWbAutoFileRow.NrRachunkuGlownego = Right(lStrArrRowFields(eFields.Field_NrRachunkuGlownego), 26)

            ' Both types read the source from index 5 and the target from index 6, each cut to its
            ' last 26 characters.
            Select Case lObjWbAutoFileRow.Typ

                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lStrArrRowFields(5), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lStrArrRowFields(6), 26)

                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lStrArrRowFields(5), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lStrArrRowFields(6), 26)

            End Select

            lObjWbAutoFileRow.Opis = Trim(lStrArrRowFields(eFields.Field_Opis))

        Catch ex As Exception
            ' Failures from CDate, CDec or a missing index end up here as a failed CRet with the
            ' row number. Properties already assigned keep their values.
            lObjRet = New CRet(False, "Błąd w wierszu: " & lObjOrygFileRow.NrWiersza & ControlChars.CrLf & ex.Message)
        End Try

        Return lObjRet

    End Function

End Class
