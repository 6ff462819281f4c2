''' <summary>
''' Maps lines of a comma-separated statement export onto CWbAutoFileRow objects for CBaseWbAuto,
''' where the first digit of the operation code chooses between incoming and outgoing payments.
''' PrepareOrygFileRow protects quoted commas before splitting. ValidateOrygFileRow checks field
''' count, code, date, amount and main account, and FillFileRowFromOrygFileRow copies the fields.
''' The constructor fills CollOpisyKoszty with fee descriptions, which IsProwizja consults through
''' ExistInCollOpisyKoszty.
''' </summary>
Public Class CWbAutoPkoBpAllSWRK
    Inherits CBaseWbAuto

    ''' <summary>
    ''' Minimum field count; lines with more fields still pass, and field 15 is read as the last
    ''' expected one.
    ''' </summary>
    Private Const V_CONST_LOSC_POL = 16

    ''' <summary>
    ''' Zero-based field indices; messages add 1 to give one-based field numbers.
    ''' </summary>
    Public Enum eFields
        Field_Typ_Operacji = 0
        Field_Data = 1
        Field_Kwota = 2
        Field_NrRachunkuGlownego = 6
        Field_Opis = 11
        Field_NazwaKontrahenta_Nadawca = 7
        Field_NazwaKontrahenta_Odbiorca = 8
    End Enum

    ''' <summary>
    ''' Turns commas inside each pair of double quotes into spaces and then removes every quote, so
    ''' a quoted value containing commas stays one field after Split. The replacement keeps the
    ''' length, so the positions already found stay valid.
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

    Public Overrides Function ValidateOrygFileRow(lStrOrygFileRow As String) As CRet

        Dim lObjRet As New CRet
        Dim lBValid As Boolean = True
        Dim lArrFields() As String

        lArrFields = Split(lStrOrygFileRow, ",")

        If lArrFields.GetUpperBound(0) >= V_CONST_LOSC_POL - 1 Then

            ' The operation code must be a three-character number starting with 1 or 2, the digit
            ' that FillFileRowFromOrygFileRow uses to pick the direction.
            If Not IsNumeric(lArrFields(0)) Or Not (Len(lArrFields(0)) = 3) Or (Not Left(lArrFields(0), 1) = "1" And Not Left(lArrFields(0), 1) = "2") Then
                lBValid = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CWbAutoPkoBpAllSWRK.eFields.Field_Typ_Operacji + 1 & " brak wartości typu <Kod Operacji>!"))
            End If

            ' The first eight characters of field 1 are read as yyyymmdd.
            If Not IsDate(CStr(Mid(lArrFields(1), 1, 4) + "-" + Mid(lArrFields(1), 5, 2) + "-" + Mid(lArrFields(1), 7, 2))) Then
                lBValid = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CWbAutoPkoBpAllSWRK.eFields.Field_Data + 1 & " brak wartości typu <Data>!"))
            End If

            If Not IsNumeric(lArrFields(2)) Then
                lBValid = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CWbAutoPkoBpAllSWRK.eFields.Field_Kwota + 1 & " brak wartości typu <Kwota>!"))
            End If

            ' Passes only when field 6 has at least 26 characters, since Right returns at most
            ' that many.
            If Not (Len(Right(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_NrRachunkuGlownego)), CLng(26))) = 26) Then
                lBValid = False
                lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CWbAutoPkoBpAllSWRK.eFields.Field_NrRachunkuGlownego + 1 & " brak pełnego numeru rachunku głównego!"))
            End If

        Else
            lBValid = False
            lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Niezgodna ilość pól w wierszu! Jest " & lArrFields.GetUpperBound(0) + 1 & ", oczekiwano: " & V_CONST_LOSC_POL))
        End If

        lObjRet.BResult = lBValid
        ValidateOrygFileRow = lObjRet

    End Function

    ''' <summary>
    ''' Any exception, such as a bad date, is caught and returned with the line number NrWiersza;
    ''' fields set before it stay on lObjWbAutoFileRow.
    ''' </summary>
    Public Overrides Function FillFileRowFromOrygFileRow(ByVal lObjOrygFileRow As CWbAutoOrygFileRow, _
                                                         ByVal lObjWbAutoFileRow As CWbAutoFileRow) As CRet

        Dim lObjRet As New CRet
        Dim lArrFields() As String

        Try

            lArrFields = Split(lObjOrygFileRow.OrygFileRowText, ",")
            ' Code 1xx gives an incoming payment named after field 7, and code 2xx an outgoing one
            ' named after field 8. Pipe characters are removed from names and the description. Any
            ' other first digit leaves Typ and NazwaKontrahenta as they were.
            Dim lStrTyp As String = Left(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_Typ_Operacji)), 1)

            Select Case lStrTyp
                Case "1"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_NazwaKontrahenta_Nadawca))).Replace("|", "")
                Case "2"
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_NazwaKontrahenta_Odbiorca))).Replace("|", "")
            End Select

            lObjWbAutoFileRow.Data = CDate(Mid(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_Data)), 1, 4) + "-" + Mid(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_Data)), 5, 2) + "-" + Mid(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_Data)), 7, 2))
            ' Field 2 holds hundredths, for example "12345" gives 123.45.
            lObjWbAutoFileRow.Kwota = CDec(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_Kwota))) / 100 ' cent
            lObjWbAutoFileRow.NrRachunkuGlownego = Right(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_NrRachunkuGlownego)), 26)

            Select Case lObjWbAutoFileRow.Typ
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    ' For outgoing payments the main account is the source, and field 5
                    ' (Field_NazwaKontrahenta_Nadawca minus 2) is the target.
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_NrRachunkuGlownego)), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_NazwaKontrahenta_Nadawca) - 2), 26)
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    ' For incoming payments field 5 is the source and field 15 is the target.
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_NazwaKontrahenta_Nadawca) - 2), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(lArrFields(V_CONST_LOSC_POL - 1), 26)
            End Select

            lObjWbAutoFileRow.Opis = Trim(lArrFields(CInt(CWbAutoPkoBpAllSWRK.eFields.Field_Opis))).Replace("|", "")

        Catch ex As Exception
            lObjRet = New CRet(False, "Błąd w wierszu: " & lObjOrygFileRow.NrWiersza & vbCrLf & ex.Message)
        End Try

        FillFileRowFromOrygFileRow = lObjRet

    End Function


    Sub New()

        ' Each fee description is passed as the second argument with an empty first one;
        ' IsProwizja looks up a row's Opis through ExistInCollOpisyKoszty.
        CollOpisyKoszty.Add("", "OPL.ZA OP.SWRK")
        CollOpisyKoszty.Add("", "OPŁ.ZA OP.SWRK")
        CollOpisyKoszty.Add("", "OPL.PRZ.ZEW.DO")
        CollOpisyKoszty.Add("", "OPŁ.PRZ.ZEW.ZD")
        CollOpisyKoszty.Add("", "PROW.ZA PRZEL.")
        CollOpisyKoszty.Add("", "OPŁ.KOD Z KARTY KODÓW")
        CollOpisyKoszty.Add("", "OPŁ.PRZ.ZEW.DO")
        CollOpisyKoszty.Add("", "OPŁATA ZA PROWADZENIE RACHUNKU")
        CollOpisyKoszty.Add("", "ABON.IPKO.BIZ")
        CollOpisyKoszty.Add("", "OPŁ.ZA OPER. SWRK - AU")

    End Sub

    ''' <summary>
    ''' A fee is an outgoing payment with an empty target and a source equal to the main account.
    ''' Rows filled above always meet the source test, so in practice the target field and a listed
    ''' description decide.
    ''' </summary>
    Public Overrides Function IsProwizja(lObjWbAutoFileRow As CWbAutoFileRow) As Boolean

        Dim lBRet As Boolean = False

        If lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata And _
           lObjWbAutoFileRow.NrRachunkuDocelowego = "" And _
           lObjWbAutoFileRow.NrRachunkuZrodlowego = lObjWbAutoFileRow.NrRachunkuGlownego And _
           ExistInCollOpisyKoszty(lObjWbAutoFileRow.Opis) Then
            lBRet = True
        End If

        IsProwizja = lBRet

    End Function
End Class
