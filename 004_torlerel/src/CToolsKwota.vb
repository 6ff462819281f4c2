''' <summary>
''' Converts between net, gross and VAT amounts rounded to two decimals, and writes amounts out in
''' Polish words.
''' </summary>
Public Class CToolsKwota

    Friend Function GetKwotaNetto(ByVal lKwotaBrutto As Decimal, ByVal lStawkaProc As Decimal) As Decimal

        Dim lKwotaNetto As Decimal = 0

        ' Gross is divided by 1 plus rate/100, formatted to two decimals and converted back. For
        ' example 123.00 at 23 gives 100.00. A rate of -100 makes the divisor zero and throws.
        lKwotaNetto = PVToDecimal(Format(lKwotaBrutto / (1 + lStawkaProc / 100), "### ### ##0.00"), 2)

        Return lKwotaNetto

    End Function

    Friend Function GetKwotaBrutto(ByVal lKwotaNetto As Decimal, ByVal lStawkaProc As Decimal) As Decimal

        Dim lKwotaBrutto As Decimal = 0

        ' For example 100.00 at 23 gives 123.00.
        lKwotaBrutto = PVToDecimal(Format(lKwotaNetto * (1 + lStawkaProc / 100), "### ### ##0.00"), 2)

        Return lKwotaBrutto

    End Function

    Friend Function GetKwotaVat(ByVal lKwota As Decimal, ByVal lStawkaProc As Decimal, ByVal lVatOd As CApp.eVatOd) As Decimal

        Dim lKwotaVat As Decimal = 0

        ' Any other eVatOd value leaves the result at 0.
        Select Case lVatOd
            Case CApp.eVatOd.Netto
                ' VAT on a net amount: 100.00 at 23 gives 23.00.
                lKwotaVat = PVToDecimal(Format(lKwota * (lStawkaProc / 100), "### ### ##0.00"), 2)
            Case CApp.eVatOd.Brutto
                ' rate/(100+rate) is the VAT share of a gross amount: 123.00 at 23 gives 123 ×
                ' 23/123 = 23.00.
                lKwotaVat = PVToDecimal(Format(lKwota * (lStawkaProc / (100 + lStawkaProc)), "### ### ##0.00"), 2)
        End Select

        Return lKwotaVat

    End Function

    ''' <summary>
    ''' The whole part is written in groups of thousands, then " zł i " and the cents as nn/100. For
    ''' example 1234567.89 gives "jeden mil. dwieście trzydzieści cztery tys. pięćset sześćdziesiąt
    ''' siedem zł i 89/100".
    ''' </summary>
    Public Function GetSlownie(ByVal lKwota As Decimal) As String

        '        w wersji 1.0
        'Data utworzenia 30.10.2001

        GetSlownie = ""

        Dim lCalkowita As Long

        ' Fix truncates and Abs drops the sign, which is added back as "minus" below.
        lCalkowita = CLng(Math.Abs(Fix(lKwota)))

        ' "zero" is written only when the whole amount is exactly 0.
        If lKwota = 0 Then
            GetSlownie = "zero"
        Else

            GetSlownie = GetSlownie & Ile(lCalkowita \ 1000000)

            If GetSlownie <> "" Then
                GetSlownie = GetSlownie & " mil. "
            End If

            ' Ile keeps only the last three digits, so 1234567 \ 1000 = 1234 yields the group 234.
            ' A group of 000 gives "" and no " tys." suffix.
            Dim lStrTysiace As String = Ile(lCalkowita \ 1000)

            GetSlownie = GetSlownie & lStrTysiace

            If lStrTysiace <> "" Then
                GetSlownie = GetSlownie & " tys. "
            End If

            GetSlownie = GetSlownie & Ile(lCalkowita \ 1)

            If GetSlownie <> "" Then
                GetSlownie = GetSlownie
            End If

        End If

        If lKwota < 0 Then
            GetSlownie = "minus " + GetSlownie
        End If

        ' Cents are the last two characters of the amount formatted to two decimals.
        GetSlownie = GetSlownie + " zł i " + Right(Format(lKwota, "0.00"), 2) + "/100"

    End Function

    ''' <summary>
    ''' Words for the last three digits of the whole value, or "" for zero.
    ''' </summary>
    Private Function Ile(ByVal lWartosc As Decimal) As String

        '        Ile - funkcja zwraca w sformatowany w sposob slowny, jedna trzecia liczby przekazanej jako argument.
        'Parametrami funkcji przekazywanymi przez wartosc sa:
        'lWartosc - wartosc liczby pelnej, dla ktorej konwertowana jest jej trzecia czesc wedlug kolejnosci jaka
        'trzecia reprezentuje (pelna liczba jest cyfra jednosci lub tysiecy lub milionow).
        'Zmienne lokalne:
        'slWartosc - zawiera sformatowany ciag zer i cyfr przekazanej jako argument wartosci
        'Nwrtosc - zawiera pojedyncza obecnie przetwarzany trzeci czesc liczby w postaci liczby calkowitej
        'Sprzypisuje zmiennej Nwrtosc trzecia czesc args1, nastepnie sprawdza wartosc zmiennej Nwartosc, jesli
        'jest to liczba miedzy 0 a 20 zwraca jej wartosc slowna, w przeciwnym razie przypisuje zmiennej Nwartosc
        'na kolejnych iteracjach miejsze dziesiatki, a nastepnie jednostki, za kazdym razem poddajac zmienna
        'konwersji slownej i dolaczajac wynik do wartosci zwracanej funkcji.

        Ile = ""
        Dim Nwartosc As Integer = 0

        If lWartosc = 0 Then Exit Function

        Dim slWartosc As String = Right(Format(Fix(lWartosc), "000"), 3)

        ' The hundreds digit plus "00", so "3" becomes 300. A zero digit gives 0, which has no
        ' word.
        Nwartosc = CInt(Left(slWartosc, 1) + "00")
        Ile = Trim(Ile & " " & LiczbaSlownie(Nwartosc))
        Nwartosc = CInt(Right(slWartosc, 2))

        ' 1 to 19 are single words and are looked up whole. Otherwise tens and units are looked up
        ' separately, so 245 gives "dwieście czterdzieści pięć".
        If Nwartosc > 0 And Nwartosc < 20 Then
            Ile = Trim(Ile & " " & LiczbaSlownie(Nwartosc))
        Else
            Nwartosc = CInt(Mid(slWartosc, 2, 1) + "0")
            Ile = Trim(Ile & " " & LiczbaSlownie(Nwartosc))
            Nwartosc = CInt(Right(slWartosc, 1))
            Ile = Trim(Ile & " " & LiczbaSlownie(Nwartosc))
        End If

    End Function

    ''' <summary>
    ''' Only 1 to 20, the tens and the hundreds have words. 0 and any other value give "", and the
    ''' trimming in Ile keeps this from adding spaces.
    ''' </summary>
    Private Function LiczbaSlownie(ByVal lWartosc As Integer) As String

        ' LiczbaSlownie - funkcja zwraca w postaci slownej podana liczbe.
        'Funkcja uzywana jest przez funkcje: Ile

        ' Parametrami funkcji przekazywanymi przez wartosc sa:
        'Lwartosc - liczba, ktora ma zostac zwrocona w postaci slownej.

        LiczbaSlownie = ""
        Select Case lWartosc
            Case 1
                LiczbaSlownie = "jeden"
            Case 2
                LiczbaSlownie = "dwa"
            Case 3
                LiczbaSlownie = "trzy"
            Case 4
                LiczbaSlownie = "cztery"
            Case 5
                LiczbaSlownie = "pięć"
            Case 6
                LiczbaSlownie = "sześć"
            Case 7
                LiczbaSlownie = "siedem"
            Case 8
                LiczbaSlownie = "osiem"
            Case 9
                LiczbaSlownie = "dziewięć"
            Case 10
                LiczbaSlownie = "dziesięć"
            Case 11
                LiczbaSlownie = "jedenaście"
            Case 12
                LiczbaSlownie = "dwanaście"
            Case 13
                LiczbaSlownie = "trzynaście"
            Case 14
                LiczbaSlownie = "czternaście"
            Case 15
                LiczbaSlownie = "piętnaście"
            Case 16
                LiczbaSlownie = "szesnaście"
            Case 17
                LiczbaSlownie = "siedemnaście"
            Case 18
                LiczbaSlownie = "osiemnaście"
            Case 19
                LiczbaSlownie = "dziewiętnaście"
            Case 20
                LiczbaSlownie = "dwadzieścia"
            Case 30
                LiczbaSlownie = "trzydzieści"
            Case 40
                LiczbaSlownie = "czterdzieści"
            Case 50
                LiczbaSlownie = "pięćdziesiąt"
            Case 60
                LiczbaSlownie = "sześćdziesiąt"
            Case 70
                LiczbaSlownie = "siedemdziesiąt"
            Case 80
                LiczbaSlownie = "osiemdziesiąt"
            Case 90
                LiczbaSlownie = "dziewięćdziesiąt"
            Case 100
                LiczbaSlownie = "sto"
            Case 200
                LiczbaSlownie = "dwieście"
            Case 300
                LiczbaSlownie = "trzysta"
            Case 400
                LiczbaSlownie = "czterysta"
            Case 500
                LiczbaSlownie = "pięćset"
            Case 600
                LiczbaSlownie = "sześćset"
            Case 700
                LiczbaSlownie = "siedemset"
            Case 800
                LiczbaSlownie = "osiemset"
            Case 900
                LiczbaSlownie = "dziewięćset"
            Case Else
                LiczbaSlownie = ""
        End Select

    End Function

End Class
