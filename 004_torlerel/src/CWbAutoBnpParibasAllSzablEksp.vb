' Reads a comma-separated export of all operations on all company bank accounts and maps each row
' onto a CWbAutoFileRow. PrepareOrygFileRow turns commas inside quoted values into spaces and
' drops the quotes. After that, splitting on commas finds the fields at the eFields positions,
' which is how ValidateOrygFileRow and FillFileRowFromOrygFileRow read them. The sign of the
' amount decides between an incoming and an outgoing row. An IDEN_ID: prefix in the description
' carries a virtual account number. IsProwizja and IsPrzychod then classify mapped rows by
' comparing accounts and by the cost and income descriptions registered in the constructor.
Imports System.Text
Imports torlerel.CWbAutoFileRow
Imports torlerel.CWbAutoOrygFileRow

Public NotInheritable Class CWbAutoBnpParibasAllSzablEksp
    Inherits CBaseWbAuto

    ''' <summary>
    ''' Field count reported in the error message. The check itself only compares the upper bound
    ''' against 8.
    ''' </summary>
    Private Const V_CONST_LOSC_POL As Integer = 9

    ''' <summary>
    ''' After the base constructor, registers each fixed description under an empty key. IsProwizja
    ''' and IsPrzychod later test Opis against these through ExistInCollOpisyKoszty and
    ''' ExistInCollOpisyPrzychody.
    ''' </summary>
    Public Sub New()

        MyBase.New

        'koszty nadane do parsowania dla BNP_PARIBAS
        Me.CollOpisyKoszty.Add("", "J23 OPŁATA BANK INTERNET BIZNES PLANET")
        Me.CollOpisyKoszty.Add("", "J23 OPŁATA  INTERENT GOonline Biznes")
        Me.CollOpisyKoszty.Add("", "249 PROW-PRZEL KRAJOWY")

        'prowizja za przelew online
        Me.CollOpisyKoszty.Add("", "C38 Prowizja przelew ExpressElixir")

        'przychody nadane do parsowania dla BNP_PARIBAS
        Me.CollOpisyPrzychody.Add("", "921 ODSETKI ZAPŁACONE")

    End Sub

    ''' <summary>
    ''' Zero-based positions in the comma-split row, one lower than the numbers listed by
    ''' OpisFormatu. Sender and recipient names share position 5, and positions 6 and 7 are not
    ''' read.
    ''' </summary>
    Enum eFields
        Field_Typ_Operacji = 0
        Field_Data = 1
        Field_Kwota = 2
        Field_NrRachunkuKontrahenta = 3
        Field_NrRachunkuGlownego = 4

        Field_Opis = 8

        Field_NazwaKontrahenta_Nadawca = 5
        Field_NazwaKontrahenta_Odbiorca = 5
    End Enum

    'zwraca opis formatu pliku
    Public Overrides Function OpisFormatu() As String

        ' Builds the user-facing format description, each line ending in CRLF. The numbered list
        ' is one-based, so item 9 is Field_Opis = 8.
        Dim O As New System.Text.StringBuilder

        O.Append("Plik zawierający wszystkie operacje na wszystkich rachunkach bankowych ze wszystkich podmiotów." + vbCrLf)
        O.Append("Plik tekstowy (csv, txt)." + vbCrLf)
        O.Append("Strona kodowa: Windows-1250." + vbCrLf)
        O.Append("Separator danych (pól): , (przecinek)." + vbCrLf)
        O.Append("Bez nazw pól w nagłówku." + vbCrLf)
        O.Append("Pola tekstowe w cudzysłowach." + vbCrLf)
        O.Append("Separator dziesiętny kwot: . (kropka)." + vbCrLf)
        O.Append("Format daty: RRRR-MM-DD. Separator daty: - (myślnik)." + vbCrLf)
        O.Append("Lista pól:" + vbCrLf)
        O.Append("1. Kod operacji" + vbCrLf)
        O.Append("2. Data księgowania" + vbCrLf)
        O.Append("3. Kwota" + vbCrLf)
        O.Append("4. Rachunek kontrahenta" + vbCrLf)
        O.Append("5. Rachunek firmy" + vbCrLf)
        O.Append("6. Nazwa i adres kontrahenta" + vbCrLf)
        O.Append("7. Nazwa firmy" + vbCrLf)
        O.Append("8. Waluta kwoty bazowej" + vbCrLf)
        O.Append("9. Nazwa transakcji i opis (w przypadku wpłaty na rachunek wirtualny zaczyna się od frazy 'IDEN_ID:' i numeru rachunku wirtualnego)." + vbCrLf)
        O.Append("" + vbCrLf)

        Return O.ToString

    End Function

    'zwraca wybrane kodowanie pliku źródłowego
    Protected Overrides Function GetCodePage() As eCodePage

        Return eCodePage.WIN_1250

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

        'dla wartości w cudzysłowiu - znak przecinka - zamieniona na spacje
        I = 1
        ' Inside each pair of quotes, commas become spaces so that Split on "," later yields the
        ' same field count. For example "A, B",12.50 becomes A  B,12.50 once the quotes are
        ' removed. An unpaired quote ends the scan.
        Do
            ' P is the next opening quote searched from position I. When none is left, P is 0 and
            ' Loop Until ends the scan.
            P = InStr(I, L, """")
            I = P + 1
            If P > 0 Then
                K = InStr(I, L, """")
                If K = 0 Then Exit Do
                I = K + 1
                ' Only the quoted span, quotes included, has its commas replaced. A space is as
                ' long as a comma, so K + 1 still points just past the closing quote in the
                ' rebuilt string.
                L = Mid(L, 1, P - 1) & Mid(L, P, K - P + 1).Replace(",", " ") & Mid(L, K + 1)
            End If
        Loop Until P <= 0

        'usunięcie cudzysłowów
        L = L.Replace("""", "")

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

        ' Upper bound 8 means at least 9 fields. Rows with more fields are also accepted.
        If StrElements.GetUpperBound(0) >= 8 Then
            '!!!UWAGA!!! STARY FORMAT MA 10 a NOWY 9 POL - LISTE DOSTOSOWALAM DO OPERACJI NA STARYM NA NOWYM JE ROZBIJAL WG BIEZACYM Ilosc pol do danego formatu

            If Not IsDate(StrElements(1)) Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_Data + 1) & " brak wartości typu <Data>!"))
            End If

            ' The dot is turned into a comma before IsNumeric, so 12.50 is tested as 12,50.
            If Not IsNumeric(StrElements(eFields.Field_Kwota).Replace(".", ",")) Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_Kwota + 1) & " brak wartości typu <Kwota>!"))
            End If

            'zakłada się że pole z NrRachunkuGlownego zawiera 26-cio znakową końcówke numeru IBAN
            If Not Len(Right(StrElements(eFields.Field_NrRachunkuGlownego), 26)) = 26 Then
                BResult = False
                ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W polu " & CStr(eFields.Field_NrRachunkuGlownego + 1) & " brak pełnego numeru rachunku głównego!"))
            End If

        Else
            BResult = False
            ObjRetBase.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Niezgodna ilość pól w wierszu! Jest " & CStr(StrElements.GetUpperBound(0) + 1) & ", oczekiwano: " & CStr(V_CONST_LOSC_POL)))
        End If

        ' The CRet is returned as the same object whose BResult is set on the next line, so the
        ' caller sees that result.
        ValidateOrygFileRow = ObjRetBase
        ObjRetBase.BResult = BResult

    End Function

    'wypełnia obiekt danych z wiersza pliku oryginalnego
    Public Overrides Function FillFileRowFromOrygFileRow(lObjOrygFileRow As CWbAutoOrygFileRow, lObjWbAutoFileRow As CWbAutoFileRow) As CRet

        Dim ObjRetBase As New CRet

        Try
            Dim StrElements() As String

            ' Splits the stored row text on commas, which relies on quoted commas already having
            ' been replaced by spaces.
            StrElements = Split(lObjOrygFileRow.OrygFileRowText, ",")

            Dim DecKwotaTmp As Decimal

            ' Commas become dots before PVToDecimal is called with 2 as its second argument. The
            ' signed value is kept so its sign can choose the row type, while Kwota stores only
            ' the magnitude.
            DecKwotaTmp = PVToDecimal(StrElements(eFields.Field_Kwota).Replace(",", "."), 2)

            ' A positive amount marks an incoming row and a negative one an outgoing row. Both
            ' take the counterparty name from position 5 with pipe characters removed. An amount
            ' of exactly zero matches neither case, so Typ and NazwaKontrahenta keep whatever the
            ' row object already held.
            Select Case DecKwotaTmp
                Case Is > 0
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(StrElements(eFields.Field_NazwaKontrahenta_Nadawca)).Replace("|", "")
                Case Is < 0
                    lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NazwaKontrahenta = Trim(StrElements(eFields.Field_NazwaKontrahenta_Nadawca)).Replace("|", "")
            End Select

            lObjWbAutoFileRow.Data = CDate(StrElements(eFields.Field_Data))
            lObjWbAutoFileRow.Kwota = System.Math.Abs(DecKwotaTmp)
            ' Keeps the last 26 characters, so a 28-character value loses its first two
            ' characters.
            lObjWbAutoFileRow.NrRachunkuGlownego = Right(StrElements(eFields.Field_NrRachunkuGlownego), 26)

            ' For incoming rows the counterparty account is the source. The destination is the
            ' virtual number after IDEN_ID: when that prefix is present, otherwise the company
            ' account. For outgoing rows the company account is the source and the counterparty
            ' account the destination.
            Select Case lObjWbAutoFileRow.Typ
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(StrElements(eFields.Field_NrRachunkuKontrahenta), 26)
                    If Left(StrElements(eFields.Field_Opis), Len("IDEN_ID:")) = "IDEN_ID:" Then
                        ' Takes the 26 characters right after the 8-character prefix, that is
                        ' characters 9 to 34.
                        lObjWbAutoFileRow.NrRachunkuDocelowego = Mid(StrElements(eFields.Field_Opis), Len("IDEN_ID:") + 1, 26)
                    Else
                        lObjWbAutoFileRow.NrRachunkuDocelowego = Right(StrElements(eFields.Field_NrRachunkuGlownego), 26)
                    End If
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjWbAutoFileRow.NrRachunkuZrodlowego = Right(StrElements(eFields.Field_NrRachunkuGlownego), 26)
                    lObjWbAutoFileRow.NrRachunkuDocelowego = Right(StrElements(eFields.Field_NrRachunkuKontrahenta), 26)
            End Select

            'OPIS:
            If Left(StrElements(eFields.Field_Opis), Len("IDEN_ID:")) = "IDEN_ID:" Then
                lObjWbAutoFileRow.Opis = Trim(Mid(StrElements(eFields.Field_Opis), Len("IDEN_ID:") + 27))
            ElseIf Trim(StrElements(eFields.Field_Opis)) <> "" Then
                lObjWbAutoFileRow.Opis = Trim(StrElements(eFields.Field_Opis))
            Else
                lObjWbAutoFileRow.Opis = Trim(StrElements(eFields.Field_Typ_Operacji))
            End If

        Catch ex As Exception
            ObjRetBase = New CRet(False, "Błąd w wierszu: " & CStr(lObjOrygFileRow.NrWiersza) & vbCrLf & ex.Message)
        End Try

        FillFileRowFromOrygFileRow = ObjRetBase

    End Function

    Public Overrides Function IsProwizja(lObjWbAutoFileRow As CWbAutoFileRow) As Boolean

        Dim BResult As Boolean = False

        ' A commission is an outgoing row with no counterparty account, paid from the company
        ' account, whose description is a registered cost. VB And evaluates all four conditions.
        If lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata And lObjWbAutoFileRow.NrRachunkuDocelowego = "" And lObjWbAutoFileRow.NrRachunkuZrodlowego = lObjWbAutoFileRow.NrRachunkuGlownego And ExistInCollOpisyKoszty(lObjWbAutoFileRow.Opis) Then
            BResult = True
        End If

        IsProwizja = BResult

    End Function

    Public Overrides Function IsPrzychod(lObjWbAutoFileRow As CWbAutoFileRow) As Boolean

        Dim BResult As Boolean = False

        ' Income needs an incoming row credited to the company account, so without an IDEN_ID:
        ' prefix. It must also have no counterparty account and a registered income description.
        If lObjWbAutoFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata And lObjWbAutoFileRow.NrRachunkuDocelowego = lObjWbAutoFileRow.NrRachunkuGlownego And lObjWbAutoFileRow.NrRachunkuZrodlowego = "" And ExistInCollOpisyPrzychody(lObjWbAutoFileRow.Opis) Then
            BResult = True
        End If

        IsPrzychod = BResult

    End Function

End Class
