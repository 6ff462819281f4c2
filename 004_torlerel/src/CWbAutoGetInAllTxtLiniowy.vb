' Parses a line-based text export of incoming transfers to virtual accounts, read as ISO-8859-2,
' into CWbAutoFileRow objects. PrepareOrygFileRow turns space-separated quoted values into one
' comma-separated line. ValidateOrygFileRow checks that line and FillFileRowFromOrygFileRow maps
' it by the eFields positions. Every mapped row is an incoming payment, and IsProwizja never
' reports a commission.
Imports torlerel.CWbAutoFileRow
Imports torlerel.CWbAutoOrygFileRow

Public Class CWbAutoGetInAllTxtLiniowy
    Inherits CBaseWbAuto

    ''' <summary>
    ''' Count shown in the error message. Validation accepts 11 or more fields.
    ''' </summary>
    Private Const V_CONST_LOSC_POL As Integer = 11

    Public Sub New()

        MyBase.New

    End Sub

    ''' <summary>
    ''' Zero-based positions in the comma-joined line. Positions 3, 4 and 6 are not read.
    ''' </summary>
    Enum eFields
        Field_NrRachunkuNadawcy = 0
        Field_NrRachunkuWirt = 1
        Field_NrRachunkuGlownego = 2
        Field_Data = 5
        Field_Kwota = 7
        Field_NazwaKontrahenta_Nadawca = 8
        Field_NazwaKontrahenta_Odbiorca = 9
        Field_Opis = 10
    End Enum

    'zwraca wybrane kodowanie pliku źródłowego
    Protected Overrides Function GetCodePage() As eCodePage

        Return eCodePage.ISO_8859_2

    End Function

    'przygotowuje wiersz pliku źródłowego do parsowania
    Public Overrides Function PrepareOrygFileRow(lStrOrygFileRow As String) As String

        Dim L As String
        Dim I As Integer
        Dim P As Integer
        Dim K As Integer

        Dim StrResult As String

        StrResult = ""
        L = ""
        I = 0
        P = 0
        K = 0

        'ewentualna podmiana znaków różnych
        L = lStrOrygFileRow

        ' Source commas are dropped first, so the only commas left are the separators inserted
        ' below.
        L = L.Replace(",", "")

        ' Each pass deletes pairs of spaces outright instead of shrinking them. An even run
        ' vanishes and an odd run leaves one space, so three spaces between words become one.
        Do While InStr(L, "  ") > 0
            L = L.Replace("  ", "")
        Loop

        ' Quote-space-quote marks the boundary between two values. It is collapsed to two quotes
        ' and then to a comma before the remaining quotes and pipes are removed, so "12345" "ABC"
        ' becomes 12345,ABC.
        L = L.Replace(""" """, """""")
        L = L.Replace("""""", ",")
        L = L.Replace("""", "")
        L = L.Replace("|", "")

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

        ' Upper bound 10 means at least 11 fields. Both the main account and the virtual account
        ' must be at least 26 characters long.
        If StrElements.GetUpperBound(0) >= 10 Then


            If Not IsDate(StrElements(eFields.Field_Data)) Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_Data + 1) & " brak wartości typu <Data>!"))
            End If

            If Not IsNumeric(StrElements(eFields.Field_Kwota).Replace(".", ",")) Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_Kwota + 1) & " brak wartości typu <Kwota>!"))
            End If

            If Not Len(Right(StrElements(eFields.Field_NrRachunkuGlownego), 26)) = 26 Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_NrRachunkuGlownego + 1) & " brak pełnego numeru rachunku głównego!"))
            End If

            If Not Len(Right(StrElements(eFields.Field_NrRachunkuWirt), 26)) = 26 Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_NrRachunkuWirt + 1) & " brak numeru rachunku wirtualnego!"))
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


            ' Every row is taken as an incoming payment from the sender account to the virtual
            ' account.
            lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata

            lObjWbAutoFileRow.NazwaKontrahenta = Trim(StrElements(eFields.Field_NazwaKontrahenta_Nadawca))
            lObjWbAutoFileRow.Data = CDate(StrElements(eFields.Field_Data))
            ' The dot becomes a comma before CDec. The value is stored as parsed, without taking
            ' its absolute value.
            lObjWbAutoFileRow.Kwota = CDec(StrElements(eFields.Field_Kwota).Replace(".", ","))
            lObjWbAutoFileRow.NrRachunkuGlownego = Right(StrElements(eFields.Field_NrRachunkuGlownego), 26)
            lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(StrElements(eFields.Field_NrRachunkuNadawcy), 26)
            lObjWbAutoFileRow.NrRachunkuDocelowego = Right(StrElements(eFields.Field_NrRachunkuWirt), 26)
            lObjWbAutoFileRow.Opis = Trim(StrElements(eFields.Field_Opis))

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
