' Turns another comma-separated bank statement format, read as Windows-1250, into incoming-payment
' rows for the CBaseWbAuto import. PreFillObject loads the year's virtual accounts.
' PrepareOrygFileRow turns commas inside quotes into spaces and appends the main account number
' found for the virtual account in field 6. ValidateOrygFileRow requires 19 fields and checks the
' date, the amount and the account lengths, and FillFileRowFromOrygFileRow copies the fields into
' a CWbAutoFileRow. Lines that are blank or start with 999 are skipped, and dates arrive as eight
' characters that are rebuilt with hyphens before parsing.
Option Explicit On
Public Class CWbAutoSantanderZb
    Inherits CBaseWbAuto
    ''' <summary>
    ''' Field count of the prepared row. The raw line must split into 18 fields, because
    ''' PrepareOrygFileRow adds the 19th.
    ''' </summary>
    Private Const V_CONST_LOSC_POL As Integer = 19
    ''' <summary>
    ''' Zero-based positions in the prepared row, shown plus 1 in messages. Field 18 is the appended
    ''' main account, not a column of the file.
    ''' </summary>
    Public Enum eFields
        Field_NrRachunkuWirtualnego = 6 'l.p. 1 z pliku *.epp
        Field_Kwota = 2 'szer. 18
        Field_Data = 1 ' 8 znaków - data księgowania i waluty
        Field_NrRachunkuZrodlowego = 5
        Field_Nadawca = 7 ' maksymalnie 37 znaków alfanumerycznych
        Field_Opis = 11 ' maksymalnie 30 znaków alfanumerycznych
        Field_NrRachunkuGlownego = 18 '20 y (y=0 gdy rachunek pk, y=1 gdy rachunek vat
    End Enum

    ''' <summary>
    ''' Fills mvarAllRachunkiWirtualne for Rok with the current user's credentials. Rows are matched
    ''' against this collection in PrepareOrygFileRow, so it must be loaded before any row is
    ''' prepared.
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
        Return eCodePage.WIN_1250
    End Function

    ''' <summary>
    ''' Skips blank lines and lines starting with 999, so they are never prepared, validated or
    ''' filled.
    ''' </summary>
    Protected Overrides Function PominWiersz(ByVal lStrFileRow As String) As Boolean
        Dim lBool As Boolean = False

        If lStrFileRow = "" Then lBool = True
        If Left$(lStrFileRow, 3) = "999" Then lBool = True

        Return lBool
    End Function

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
            ' Commas inside each quoted pair become spaces without changing the length, and an
            ' unmatched opening quote stops the scan.
            lInt32A = InStr(lInt32, lStrTemp, """")
            lInt32 = lInt32A + 1
            If lInt32A > 0 Then
                lInt32B = InStr(lInt32, lStrTemp, """")
                If lInt32B < 1 Then Exit Do
                lInt32 = lInt32B + 1
                lStrTemp = Mid$(lStrTemp, 1, lInt32A - 1) & _
                            Mid$(lStrTemp, lInt32A, lInt32B - lInt32A + 1).Replace(",", " ") & _
                            Mid$(lStrTemp, lInt32B + 1)
            End If
        Loop Until lInt32A < 1

        lStrTemp = lStrTemp.Replace("""", "")

        '---------- Uzupełnienie pola z Nr rach. Głównym --------------
        Dim lArstr01() As String
        Dim lRachunekWirtualny As CWbAutoRachunekWirtualny
        ' Fallback of 26 characters, so a row whose virtual account is unknown still passes the
        ' main-account length check.
        Dim lStrNrRachunkuGlownego As String = "00000000000000000000000000"

        lArstr01 = Split(lStrTemp, ",")
        ' Requires at least eight fields so that index 6 exists. The lookup key is characters 3 to
        ' 22 of that field, and it is used only when the field has at least 26 characters.
        If lArstr01.GetUpperBound(0) > 6 Then
            If Len(Right$(lArstr01(6), 26)) = 26 Then '6 to pozycja nr rach. wirtualnego
                lRachunekWirtualny = mvarAllRachunkiWirtualne.ItemBy20Cyfr(Mid$(lArstr01(6), 3, 20))
                If Not IsNothing(lRachunekWirtualny) Then
                    lStrNrRachunkuGlownego = lRachunekWirtualny.NrRachunkuGlownego
                End If
            End If
        End If
        ' Always appended, so a raw line of 18 fields becomes the 19 fields that
        ' ValidateOrygFileRow expects.
        lStrTemp = lStrTemp & "," & lStrNrRachunkuGlownego
        '------------------- Koniec uzup. pola z Nr rach. Glownego --------------

        lStr01 = lStrTemp

        Return lStr01
    End Function

    ''' <summary>
    ''' Adds one error item per failed check and sets BResult from the combined result.
    ''' </summary>
    Public Overrides Function ValidateOrygFileRow(ByVal lStrOrygFileRow As String) As CRet
        Dim lRet As New CRet
        Dim lBool As Boolean = True 'zakładamy, że calosc OK
        Dim lArstr01() As String 'wszystkie Stringi z lStrOrygFileRow

        'Nr 0   Data 1  Kwota 2 Kier 3 - wpłata Wpłata   Nr rachunku Źródło 5     Nr rachunku Docelowy(odbiorcy) 6     Nadawca 7        Pełna nazwa nadawcy 8                                              Ksiegowanie 9    Waluta 10  Tryb )) 6   Opis płatnosci 11       Rach. Główny 12                RWT 13     data zapłaty 14 data wczytania 15 rodzaj płatności 16  zlecenie nr 17 ramowe nr 18 koszt 19 ) RID 21

        lArstr01 = Split(lStrOrygFileRow, ",")
        ' Exactly 19 fields are required. Otherwise only the count error is reported, and the
        ' per-field checks, which index up to 18, are skipped.
        If lArstr01.GetUpperBound(0) = V_CONST_LOSC_POL - 1 Then
            'ilość pól ok

            '---------------------------  sprawdzenie kluczowych pól -------------------
            '--------------------  walidacja daty z indeksami podanymi w Enum eFields ------------
            'Data realizacji
            If Not IsDate(Mid$(lArstr01(eFields.Field_Data), 1, 4) & "-" & Mid$(lArstr01(eFields.Field_Data), 5, 2) & "-" & Mid$(lArstr01(eFields.Field_Data), 7, 2)) Then
                ' The eight-character field is read as four, two and two characters joined by
                ' hyphens; any value that does not form a valid date this way ends up here.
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
                ' Fails only when the field is shorter than 26 characters, because Right$ cuts
                ' longer values to 26.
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
    ''' Copies one validated row into lObjWbAutoFileRow. Exceptions are caught and returned as a
    ''' failed CRet that carries the row number.
    ''' </summary>
    Public Overrides Function FillFileRowFromOrygFileRow(ByVal lObjOrygFileRow As CWbAutoOrygFileRow, _
                                                         ByVal lObjWbAutoFileRow As CWbAutoFileRow) As CRet
        Dim lRet As New CRet
        Dim lArstr01() As String

        Try
            lArstr01 = Split(lObjOrygFileRow.OrygFileRowText, ",")

            ' The type is fixed to incoming payment, so the Select Case always takes the Wplata
            ' branch.
            lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
            lObjWbAutoFileRow.NazwaKontrahenta = Trim$(lArstr01(eFields.Field_Nadawca))

            ' Uses the same four-two-two split as validation, so rows that passed IsDate convert
            ' here.
            lObjWbAutoFileRow.Data = CDate(Mid$(lArstr01(eFields.Field_Data), 1, 4) & "-" & Mid$(lArstr01(eFields.Field_Data), 5, 2) & "-" & Mid$(lArstr01(eFields.Field_Data), 7, 2))
            ' The amount is in hundredths, so 5000 becomes 50.00.
            lObjWbAutoFileRow.Kwota = CDec(lArstr01(eFields.Field_Kwota)) / 100

            ' Keeps the last 26 characters of the appended main account.
            lObjWbAutoFileRow.NrRachunkuGlownego = Right$(lArstr01(eFields.Field_NrRachunkuGlownego), 26)

            Select Case lObjWbAutoFileRow.Typ
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    'nie dot
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right$(lArstr01(eFields.Field_NrRachunkuZrodlowego), 26)
                    'Transfer = 1
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right$(lArstr01(eFields.Field_NrRachunkuWirtualnego), 26)
            End Select


            ' A single trimmed description field, with no parts joined to it.
            lObjWbAutoFileRow.Opis = Trim$(lArstr01(eFields.Field_Opis))

        Catch ex As Exception
            lRet = New CRet(False, "Błąd w wierszu: " & lObjOrygFileRow.NrWiersza & vbNewLine & ex.Message)
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Returns False for every row, so no row counts as a commission.
    ''' </summary>
    Public Overrides Function IsProwizja(ByVal lObjWbAutoFileRow As CWbAutoFileRow) As Boolean
        Dim lBool As Boolean = False

        Return lBool
    End Function
End Class
