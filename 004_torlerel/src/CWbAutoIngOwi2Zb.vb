' Parses a comma-separated export of incoming payments to virtual accounts, framed by tag lines
' that PominWiersz skips, into CWbAutoFileRow objects. PreFillObject loads the year's virtual
' accounts into mvarAllRachunkiWirtualne. PrepareOrygFileRow then looks up each row's virtual
' account there and appends the matching main account as a 21st field. ValidateOrygFileRow
' requires exactly 21 fields and FillFileRowFromOrygFileRow reads the appended one at position 20,
' so both expect a prepared row. Amounts are read as hundredths, and the four-part sender and
' description fields are joined with commas.
Imports torlerel.CWbAutoFileRow
Imports torlerel.CWbAutoOrygFileRow

Public Class CWbAutoIngOwi2Zb
    Inherits CBaseWbAuto

    ''' <summary>
    ''' Field count after PrepareOrygFileRow appends the main account: 20 fields from the file plus
    ''' one.
    ''' </summary>
    Private Const V_CONST_LOSC_POL As Integer = 21

    Public Sub New()

        MyBase.New

    End Sub

    ''' <summary>
    ''' Zero-based positions. Sender and description each span four consecutive fields.
    ''' Field_NrRachunkuGlownego is the field appended by PrepareOrygFileRow, not one read from the
    ''' file.
    ''' </summary>
    Enum eFields
        Field_NrRachunkuWirtualnego = 0
        Field_Kwota = 1
        Field_Data = 4

        Field_NrRachunkuZrodlowego = 8

        Field_Nadawca01 = 9
        Field_Nadawca02 = 10
        Field_Nadawca03 = 11
        Field_Nadawca04 = 12
        Field_Opis01 = 13
        Field_Opis02 = 14
        Field_Opis03 = 15
        Field_Opis04 = 16

        Field_NrRachunkuGlownego = 20
    End Enum

    'metoda wywoływana przed wczytaniem plików 
    Protected Overrides Function PreFillObject() As CRet

        Dim ObjRet As New CRet
        Dim ObjGlobalChanges As New CGlobalChanges

        If ObjRet.BResult Then
            Call OnStatus(0, "Wstępna analiza rachunków bankowych ... ")
            ' Fills mvarAllRachunkiWirtualne for year Rok with the current user's login.
            ' PrepareOrygFileRow's lookups depend on this collection, and the returned CRet
            ' replaces the initial one.
            ObjRet = ObjGlobalChanges.GlobalWbAutoFillCollRachunkiWirt(mvarAllRachunkiWirtualne, CShort(Rok), MdlMain.ObjApp.CurrentUser.Nazwa, MdlMain.ObjApp.CurrentUser.Haslo)

        End If

        PreFillObject = ObjRet

    End Function

    'zwraca wybrane kodowanie pliku źródłowego
    Protected Overrides Function GetCodePage() As eCodePage

        Return eCodePage.ISO_8859_2

    End Function

    'sprawdza czy dana linia wiersza z pliku ma być pominięta (dotyczy między innymi linii (nagłówków, stopki, itd.) zostawionych w orygianlnym pliku)
    Protected Overrides Function PominWiersz(lStrFileRow As String) As Boolean

        Dim BPominWiersz As Boolean

        BPominWiersz = False

        ' Empty lines and lines starting with the opening or closing SIMP2 tag are skipped.
        If lStrFileRow = "" Then
            BPominWiersz = True
        End If

        If Left(lStrFileRow, 7) = "<SIMP2>" Then
            BPominWiersz = True
        End If

        If Left(lStrFileRow, 8) = "</SIMP2>" Then
            BPominWiersz = True
        End If

        PominWiersz = BPominWiersz

    End Function

    'przygotowuje wiersz pliku źródłowego do parsowania
    Public Overrides Function PrepareOrygFileRow(lStrOrygFileRow As String) As String

        Dim L As String
        Dim I As Integer
        Dim P As Integer
        Dim K As Integer

        Dim StrResult As String


        Dim AStrElements() As String
        Dim StrRachunekGlowny As String
        Dim ObjWbAutoRachunekWirtualny As CWbAutoRachunekWirtualny

        ' Default main account. It is kept when the row is too short, when the first field has
        ' fewer than 26 characters, or when no virtual account matches.
        StrRachunekGlowny = "00000000000000000000000000"


        StrResult = ""
        L = ""
        I = 0
        P = 0
        K = 0

        'ewentualna podmiana znaków różnych
        L = lStrOrygFileRow

        'dla wartości w cudzysłowiu - znak przecinka - zamieniona na spacje
        I = 1
        ' Commas inside quoted spans become spaces, which keeps the length so K + 1 stays valid,
        ' and then all quotes are dropped.
        Do
            P = InStr(I, L, """")
            I = P + 1
            If P > 0 Then
                K = InStr(I, L, """")
                If K = 0 Then Exit Do
                I = K + 1
                L = Mid(L, 1, P - 1) & Mid(L, P, K - P + 1).Replace(",", " ") & Mid(L, K + 1)
            End If
        Loop Until P <= 0

        'usunięcie cudzysłowów
        L = L.Replace("""", "")

        '-------------------------------------------------------------------------------
        AStrElements = Split(L, ",")

        'sprawdzamy czy wystąpiła możliwość podstawienia właściwego rachunku głównego w miejsce rachunku wirtualnego
        If AStrElements.GetUpperBound(0) > eFields.Field_NrRachunkuWirtualnego Then

            ' The lookup uses the prepared row split on commas and needs at least two fields.
            If Len(Right(AStrElements(0), 26)) = 26 Then

                ' The lookup key is characters 3 to 22 of the first field, that is a 26-character
                ' number without its first two and last four characters.
                ObjWbAutoRachunekWirtualny = mvarAllRachunkiWirtualne.ItemBy20Cyfr(Mid(AStrElements(0), 3, 20))

                If Not IsNothing(ObjWbAutoRachunekWirtualny) Then
                    StrRachunekGlowny = ObjWbAutoRachunekWirtualny.NrRachunkuGlownego
                End If

            End If

        End If

        ' The append happens whether or not a match was found, so every prepared row gains exactly
        ' one field at the end.
        L = L & "," & StrRachunekGlowny


        '-------------------------------------------------------------------------------

        StrResult = L

        PrepareOrygFileRow = StrResult

    End Function

    'waliduje wiersz pliku źródłowego w stanie jego surowej postaci
    Public Overrides Function ValidateOrygFileRow(lStrOrygFileRow As String) As CRet

        Dim ObjRetBase As New CRet
        Dim BResult As Boolean
        Dim StrElements() As String

        BResult = True
        StrElements = Split(lStrOrygFileRow, ",")

        ' Exactly 21 fields are required, so a row lacking the appended field fails here. Extra
        ' fields are not accepted either.
        If StrElements.GetUpperBound(0) = 20 Then


            If Not IsDate(StrElements(eFields.Field_Data)) Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_Data + 1) & " brak wartości typu <Data>!"))
            End If

            ' The amount is tested as it stands, without swapping separators.
            If Not IsNumeric(StrElements(eFields.Field_Kwota)) Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_Kwota + 1) & " brak wartości typu <Kwota>!"))
            End If

            If Not Len(Right(StrElements(eFields.Field_NrRachunkuWirtualnego), 26)) = 26 Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_NrRachunkuWirtualnego + 1) & " brak pełnego numeru rachunku wirtualnego!"))
            End If

            If Not Len(Right(StrElements(eFields.Field_NrRachunkuGlownego), 26)) = 26 Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_NrRachunkuGlownego + 1) & " brak pełnego numeru rachunku głównego!"))
            End If

        Else
            BResult = False
            ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Niezgodna ilość pól w wierszu! Jest " & CStr(StrElements.GetUpperBound(0) + 1) & ", oczekiwano: " & CStr(V_CONST_LOSC_POL)))
        End If

        ValidateOrygFileRow = ObjRetBase
        ObjRetBase.BResult = BResult

    End Function

    'wypełnia obiekt danych z wiersza pliku oryginalnego
    Public Overrides Function FillFileRowFromOrygFileRow(lObjOrygFileRow As CWbAutoOrygFileRow, lObjWbAutoFileRow As CWbAutoFileRow) As CRet

        Dim ObjRetBase As New CRet

        Try
            Dim StrElements() As String

            StrElements = Split(lObjOrygFileRow.OrygFileRowText, ",")


            lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata


            ' The name starts with the first sender part and adds each further non-blank part
            ' after a comma. Parts A, blank, B, blank give A,B.
            lObjWbAutoFileRow.NazwaKontrahenta = Trim(StrElements(eFields.Field_Nadawca01))
            If Trim(StrElements(eFields.Field_Nadawca02)) <> "" Then lObjWbAutoFileRow.NazwaKontrahenta &= "," & Trim(StrElements(eFields.Field_Nadawca02))
            If Trim(StrElements(eFields.Field_Nadawca03)) <> "" Then lObjWbAutoFileRow.NazwaKontrahenta &= "," & Trim(StrElements(eFields.Field_Nadawca03))
            If Trim(StrElements(eFields.Field_Nadawca04)) <> "" Then lObjWbAutoFileRow.NazwaKontrahenta &= "," & Trim(StrElements(eFields.Field_Nadawca04))

            lObjWbAutoFileRow.Data = CDate(StrElements(CInt(eFields.Field_Data)))
            ' The amount is divided by 100, so 12345 becomes 123.45.
            lObjWbAutoFileRow.Kwota = CDec(StrElements(eFields.Field_Kwota)) / 100

            ' The main account comes from the field appended during preparation.
            lObjWbAutoFileRow.NrRachunkuGlownego = Right(StrElements(eFields.Field_NrRachunkuGlownego), 26)

            ' Typ was just set to incoming, so only the incoming branch runs. It takes the source
            ' from position 8 and the destination from the virtual account at position 0, each cut
            ' to its last 26 characters.
            Select Case lObjWbAutoFileRow.Typ
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(StrElements(eFields.Field_NrRachunkuZrodlowego), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(StrElements(eFields.Field_NrRachunkuWirtualnego), 26)
            End Select

            ' Description parts are joined the same way. A trimmed string compared with > "" is
            ' true only when it is not blank.
            lObjWbAutoFileRow.Opis = Trim(StrElements(eFields.Field_Opis01))
            If Trim(StrElements(eFields.Field_Opis02)) > "" Then lObjWbAutoFileRow.Opis &= "," & Trim(StrElements(eFields.Field_Opis02))
            If Trim(StrElements(eFields.Field_Opis03)) > "" Then lObjWbAutoFileRow.Opis &= "," & Trim(StrElements(eFields.Field_Opis03))
            If Trim(StrElements(eFields.Field_Opis04)) > "" Then lObjWbAutoFileRow.Opis &= "," & Trim(StrElements(eFields.Field_Opis04))

        Catch ex As Exception
            ObjRetBase = New CRet(False, "Błąd w wierszu: " & CStr(lObjOrygFileRow.NrWiersza) & vbCrLf & ex.Message)
        End Try

        FillFileRowFromOrygFileRow = ObjRetBase

    End Function

    ''' <summary>
    ''' No row of this format is reported as a commission.
    ''' </summary>
    Public Overrides Function IsProwizja(lObjWbAutoFileRow As CWbAutoFileRow) As Boolean
        Return False
    End Function

End Class
