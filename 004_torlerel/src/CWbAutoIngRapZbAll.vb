' Turns one comma-separated bank statement format into incoming-payment rows for the CBaseWbAuto
' import. PreFillObject first loads the year's virtual accounts into mvarAllRachunkiWirtualne.
' PrepareOrygFileRow then turns commas inside quoted text into spaces, strips the quotes, and
' appends the main account number found for the row's virtual account. ValidateOrygFileRow checks
' that the prepared row has exactly 21 fields, a date, a numeric amount and two account fields of
' 26 characters, and FillFileRowFromOrygFileRow maps those fields onto a CWbAutoFileRow. The file
' is read as ISO 8859-2, and its SIMP2 wrapper lines are skipped.
Option Explicit On
Public Class CWbAutoIngRapZbAll
    Inherits CBaseWbAuto
    ''' <summary>
    ''' Validation passes only when the prepared row splits into this many fields, so a raw line
    ''' must hold 20 fields before PrepareOrygFileRow appends one.
    ''' </summary>
    Private Const V_CONST_LOSC_POL As Integer = 21 'była zmiana  , z 20 na 21, bo do prawidłowego sprawdzenia NrRach służy ostatnie pole
    ''' <summary>
    ''' Zero-based positions in the comma-split prepared row. The gaps (2, 3, 5 to 7, 17 to 19) are
    ''' columns this importer never reads, and validation messages add 1 to show the position to the
    ''' user.
    ''' </summary>
    Public Enum eFields
        Field_NrRachunkuWirtualnego = 0 '1 - Poz
        Field_Kwota = 1 '2 - Poz
        Field_Data = 4 '5 - Poz
        Field_NrRachunkuZrodlowego = 8 '9 - Poz
        Field_Nadawca01 = 9 '10 - Poz
        Field_Nadawca02 = 10 '11 - Poz
        Field_Nadawca03 = 11 '12 - Poz
        Field_Nadawca04 = 12 '13 - Poz
        Field_Opis01 = 13 '14 - Poz
        Field_Opis02 = 14 '15 - Poz
        Field_Opis03 = 15 '16 - Poz
        Field_Opis04 = 16 '17 - Poz
        ''' <summary>
        ''' Index 20 is the column appended by PrepareOrygFileRow, not one read from the file.
        ''' </summary>
        Field_NrRachunkuGlownego = 20 '21 - Poz
    End Enum

    ''' <summary>
    ''' Loads the virtual accounts for Rok using the current user's name and password.
    ''' PrepareOrygFileRow looks up every row in this collection, so a row can get its main account
    ''' number only after this has run.
    ''' </summary>
    Protected Overrides Function PreFillObject() As CRet
        Dim lRet As New CRet
        Dim lObjGlobalChanges As CGlobalChanges

        lObjGlobalChanges = New CGlobalChanges
        If lRet.BResult = True Then
            OnStatus(0, "Wstępna analiza rachunków bankowych ... ")
            'analiza rachunków wirtualnych
            lRet = lObjGlobalChanges.GlobalWbAutoFillCollRachunkiWirt(mvarAllRachunkiWirtualne, CShort(Rok), ObjApp.CurrentUser.Nazwa, ObjApp.CurrentUser.Haslo)
        End If
        Return lRet
    End Function

    Protected Overrides Function GetCodePage() As eCodePage
        Return eCodePage.ISO_8859_2
    End Function

    ''' <summary>
    ''' Returns True for blank lines and for lines starting with the SIMP2 opening or closing tag,
    ''' so only data lines go on to preparation and validation.
    ''' </summary>
    Protected Overrides Function PominWiersz(ByVal lStrFileRow As String) As Boolean
        Dim lBool As Boolean = False

        If lStrFileRow = "" Then lBool = True
        If Left$(lStrFileRow, 7) = "<SIMP2>" Then lBool = True
        If Left$(lStrFileRow, 8) = "</SIMP2>" Then lBool = True

        Return lBool
    End Function

    ''' <summary>
    ''' Rewrites a raw line so it can be split on commas safely, then appends the main account
    ''' number that matches its virtual account.
    ''' </summary>
    Public Overrides Function PrepareOrygFileRow(ByVal lStrOrygFileRow As String) As String
        Dim lStr01 As String = ""
        Dim lStrTemp As String = ""
        Dim lInt32 As Integer = 0
        Dim lInt32A As Integer = 0
        Dim lInt32B As Integer = 0

        lStrTemp = lStrOrygFileRow
        lInt32 = 1

        'zastąpienie przecinków
        Do
            ' Walks quote pairs from left to right, turning commas between an opening and a
            ' closing quote into spaces: a,"b,c",d becomes a,"b c",d. The replacement keeps the
            ' length, so positions after it stay valid.
            lInt32A = InStr(lInt32, lStrTemp, """")
            lInt32 = lInt32A + 1
            If lInt32A > 0 Then
                lInt32B = InStr(lInt32, lStrTemp, """")
                ' An unmatched opening quote ends the scan, and any commas after it stay as field
                ' separators.
                If lInt32B < 1 Then Exit Do
                lInt32 = lInt32B + 1
                lStrTemp = Mid$(lStrTemp, 1, lInt32A - 1) & _
                            Mid$(lStrTemp, lInt32A, lInt32B - lInt32A + 1).Replace(",", " ") & _
                            Mid$(lStrTemp, lInt32B + 1)
            End If
        Loop Until lInt32A < 1

        ' Quotes are removed only after the scan, so the example above ends as a,b c,d.
        lStrTemp = lStrTemp.Replace("""", "")

        '---------- Uzupełnienie pola z Nr rach. Głównym --------------
        Dim lArstr01() As String
        Dim lRachunekWirtualny As CWbAutoRachunekWirtualny
        ' Fallback used when no virtual account matches. It has 26 characters, so the length check
        ' on the last field in ValidateOrygFileRow still passes.
        Dim lStrNrRachunkuGlownego As String = "00000000000000000000000000"

        lArstr01 = Split(lStrTemp, ",")
        ' Needs at least two fields. Field 0 must hold at least 26 characters before its
        ' characters 3 to 22 are used as the 20-character key for ItemBy20Cyfr.
        If lArstr01.GetUpperBound(0) > 0 Then
            If Len(Right$(lArstr01(0), 26)) = 26 Then
                lRachunekWirtualny = mvarAllRachunkiWirtualne.ItemBy20Cyfr(Mid$(lArstr01(0), 3, 20))
                If Not IsNothing(lRachunekWirtualny) Then
                    lStrNrRachunkuGlownego = lRachunekWirtualny.NrRachunkuGlownego
                End If
            End If
        End If
        ' Appended even when the lookup failed, so every prepared row gains exactly one field.
        lStrTemp = lStrTemp & "," & lStrNrRachunkuGlownego

        '------------------- Koniec uzup. pola z Nr rach. Glownego --------------
        lStr01 = lStrTemp

        Return lStr01
    End Function

    ''' <summary>
    ''' Collects every problem found instead of stopping at the first, so one call reports all bad
    ''' fields; BResult is False if any check failed.
    ''' </summary>
    Public Overrides Function ValidateOrygFileRow(ByVal lStrOrygFileRow As String) As CRet
        Dim lRet As New CRet
        Dim lBool As Boolean = True 'zakładamy, że calosc OK
        Dim lArstr01() As String 'wszystkie Stringi z lStrOrygFileRow

        'Day Type Amount Info Transfer Posting  Value      Description 1   Description 2   OPS Acc  Currency Reforence From    To    Reverse Reference No Source Acc. Del 2  NrRach.Zrodl.       Pelna nazwa              Oddzial Realiz.   Data realiz.     Komunikat1                                            Komunikat2                                            Komunikat3                                            NrRachWirt.                NrRachGlowny

        lArstr01 = Split(lStrOrygFileRow, ",")
        ' GetUpperBound is the count minus one, so this requires exactly 21 fields. With any other
        ' count the field checks are skipped, which also avoids out-of-range indexing.
        If lArstr01.GetUpperBound(0) = V_CONST_LOSC_POL - 1 Then
            'ilość pól ok

            '---------------------------  sprawdzenie kluczowych pól -------------------
            '--------------------  walidacja daty z indeksami podanymi w Enum eFields ------------
            'Data
            If IsDate(lArstr01(eFields.Field_Data)) = False Then
                lBool = False
                lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_Data + 1 & " brak wartości typu <Data>!"))
            End If

            ' Kwota
            If IsNumeric(lArstr01(eFields.Field_Kwota)) = False Then
                lBool = False
                lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_Kwota + 1 & " brak wartości typu <Kwota>!"))
            End If

            'Nr Rach wirtualnego
            If Len(Right$(lArstr01(eFields.Field_NrRachunkuWirtualnego), 26)) <> 26 Then
                ' Reached only when the field has fewer than 26 characters; longer values pass
                ' because Right$ cuts them to 26.
                lBool = False
                lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_NrRachunkuWirtualnego + 1 & " brak pełnego numeru rachunku wirtualnego!"))
            End If

            'Nr Rach głównego
            If Len(Right$(lArstr01(eFields.Field_NrRachunkuGlownego), 26)) <> 26 Then
                lBool = False
                lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & eFields.Field_NrRachunkuGlownego + 1 & " brak pełnego numeru rachunku głównego!"))
            End If

        Else
            'cos jest nie tak, bo ilość pól nie zgadza sie
            lBool = False
            lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Niezgodna ilość pól w wierszu! Jest " & lArstr01.GetUpperBound(0) + 1 & ", oczekiwano: " & V_CONST_LOSC_POL))
        End If

        lRet.BResult = lBool

        Return lRet
    End Function

    ''' <summary>
    ''' Maps one validated row onto lObjWbAutoFileRow. Any exception, such as a failed cast or a
    ''' missing field, is caught and returned as a failed CRet that names the source row number.
    ''' </summary>
    Public Overrides Function FillFileRowFromOrygFileRow(ByVal lObjOrygFileRow As CWbAutoOrygFileRow, _
                                                         ByVal lObjWbAutoFileRow As CWbAutoFileRow) As CRet
        Dim lRet As New CRet
        Dim lArstr01() As String

        Try
            lArstr01 = Split(lObjOrygFileRow.OrygFileRowText, ",")

            ' Every row is treated as an incoming payment, so the Select Case below always takes
            ' the Wplata branch.
            lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
            lObjWbAutoFileRow.NazwaKontrahenta = Trim$(lArstr01(eFields.Field_Nadawca01))
            ' Up to four sender fields are joined with commas and blank ones are skipped: the
            ' parts A, blank, C, blank give A,C.
            If Trim$(lArstr01(eFields.Field_Nadawca02)) <> "" Then lObjWbAutoFileRow.NazwaKontrahenta &= "," & Trim$(lArstr01(eFields.Field_Nadawca02))
            If Trim$(lArstr01(eFields.Field_Nadawca03)) <> "" Then lObjWbAutoFileRow.NazwaKontrahenta &= "," & Trim$(lArstr01(eFields.Field_Nadawca03))
            If Trim$(lArstr01(eFields.Field_Nadawca04)) <> "" Then lObjWbAutoFileRow.NazwaKontrahenta &= "," & Trim$(lArstr01(eFields.Field_Nadawca04))

            lObjWbAutoFileRow.Data = CDate(lArstr01(eFields.Field_Data))
            ' The file gives amounts in hundredths, so a field of 12345 becomes 123.45.
            lObjWbAutoFileRow.Kwota = CDec(lArstr01(eFields.Field_Kwota)) / 100

            ' Only the last 26 characters are kept, which matches the length checked during
            ' validation.
            lObjWbAutoFileRow.NrRachunkuGlownego = Right$(lArstr01(eFields.Field_NrRachunkuGlownego), 26)

            Select Case lObjWbAutoFileRow.Typ
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    'nie dot
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right$(lArstr01(eFields.Field_NrRachunkuZrodlowego), 26)
                    'Transfer = 1
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right$(lArstr01(eFields.Field_NrRachunkuWirtualnego), 26)
            End Select

            lObjWbAutoFileRow.Opis = Trim$(lArstr01(eFields.Field_Opis01))
            ' Description parts are joined the same way as the sender parts; the test > "" after
            ' Trim$ means the part is not empty.
            If Trim$(lArstr01(eFields.Field_Opis02)) > "" Then lObjWbAutoFileRow.Opis &= "," & Trim$(lArstr01(eFields.Field_Opis02))
            If Trim$(lArstr01(eFields.Field_Opis03)) > "" Then lObjWbAutoFileRow.Opis &= "," & Trim$(lArstr01(eFields.Field_Opis03))
            If Trim$(lArstr01(eFields.Field_Opis04)) > "" Then lObjWbAutoFileRow.Opis &= "," & Trim$(lArstr01(eFields.Field_Opis04))

        Catch ex As Exception
            lRet = New CRet(False, "Błąd w wierszu: " & lObjOrygFileRow.NrWiersza & vbNewLine & ex.Message)
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Always returns False, so no row from this format counts as a commission.
    ''' </summary>
    Public Overrides Function IsProwizja(ByVal lObjWbAutoFileRow As CWbAutoFileRow) As Boolean
        Dim lBool As Boolean = False
        '100406 dodano - wzorowane na CWbAutoAliorChecklist

        Return lBool
    End Function
End Class
