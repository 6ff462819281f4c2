''' <summary>
''' Evaluates arithmetic formula strings built from numbers, + - * / and round brackets into a
''' Decimal. Calculate first removes bracket groups innermost-first: each pass takes the last "("
''' and the first ")" after it, evaluates the text between them as a flat formula and splices the
''' result back in as a number. The bracket-free remainder is then evaluated the same way. Flat
''' evaluation works on the space-separated token string that FormulaAddSpaces produces, rewriting
''' it one operation at a time through WykonajProsteDzialanie and GetWynik, with each intermediate
''' value formatted to four decimal places. Division by zero, a broken token sequence or a
''' non-numeric final string come back as a CRet whose BResult is False.
''' </summary>
Public Class CFormulaTools

    ''' <summary>
    ''' Evaluates a formula with no brackets. Each loop pass replaces one operation by its
    ''' result until that operator is gone: multiplications and divisions together from left to
    ''' right, then additions and subtractions together from left to right. The searches for " * " and the
    ''' others depend on FormulaAddSpaces padding binary operators, while a negative sign stays
    ''' glued to its number.
    ''' </summary>
    Private Function ObliczProstaFormula(ByVal lStrFormula As String, ByRef lDecWynik As Decimal) As CRet
        Dim lObjRet As New CRet()
        Dim lStrFormulaToCalc As String = lStrFormula
        Dim lStrWynik As String = ""
        lDecWynik = 0

        'spacje tylko wokol dzialan
        lStrFormulaToCalc = FormulaAddSpaces(lStrFormulaToCalc)

        ' BResult is re-checked on every pass so that a failed step ends the loop. If a step finds
        ' " * " or " / " but no numeric token directly to its left, it returns an empty formula
        ' with success. That also ends the loop and then fails the IsNumeric check below.
        While (InStr(lStrFormulaToCalc, " * ") > 0 Or InStr(lStrFormulaToCalc, " / ") > 0) And lObjRet.BResult
            lObjRet = WykonajProsteDzialanie(lStrFormulaToCalc, "*/", lStrWynik)
            If lObjRet.BResult Then lStrFormulaToCalc = lStrWynik
        End While
        While InStr(lStrFormulaToCalc, " / ") > 0 And lObjRet.BResult
            lObjRet = WykonajProsteDzialanie(lStrFormulaToCalc, "/", lStrWynik)
            If lObjRet.BResult Then lStrFormulaToCalc = lStrWynik
        End While
        While (InStr(lStrFormulaToCalc, " + ") > 0 Or InStr(lStrFormulaToCalc, " - ") > 0) And lObjRet.BResult
            lObjRet = WykonajProsteDzialanie(lStrFormulaToCalc, "+-", lStrWynik)
            If lObjRet.BResult Then lStrFormulaToCalc = lStrWynik
        End While

        ' Example: "2*3+4" becomes "2 * 3 + 4", then "6.0000 + 4", then "10.0000", which passes
        ' IsNumeric.
        If IsNumeric(lStrFormulaToCalc) And lObjRet.BResult Then
            lDecWynik = PVToDecimal(lStrFormulaToCalc, 4)
        Else
            ' The message quotes the formula as it was passed in, not the partly reduced one,
            ' followed by lObjRet(0) from the last step.
            lObjRet = New CRet(False, "Błąd w formule: ('" & lStrFormula & "') !" & vbNewLine & lObjRet(0))
        End If

        Return lObjRet
    End Function

    Private Function WykonajProsteDzialanie(ByVal lStrFormula As String, ByVal lOperator As String, ByRef lStrWynik As String) As CRet
        Dim lObjRet As New CRet()
        Dim lDecWynik As Decimal = 0
        Dim lStrWynikFormula As String = "" 'formula wynikowa, w ktorej liczby zastapione sa przez znaki spacji, zeby nie powtorzyc tego samego dzialania
        Dim iStart, iEnd As Integer
        Dim aStr() As String
        Dim lDec1, lDec2 As Decimal

        lStrWynik = ""

        Try
            'od lewej do prawej
            aStr = Split(lStrFormula, " ")
            iStart = LBound(aStr)
            iEnd = UBound(aStr)

            'mnozenie, dzielenie
            If lOperator = "*" Or lOperator = "/" Or lOperator = "*/" Then
                ' iStart < iEnd keeps iStart + 1 in range, but iStart + 2 is not checked. An
                ' operator as the last token therefore raises an index error, which the Catch
                ' below turns into a failed CRet.
                While iStart < iEnd
                    If IsNumeric(aStr(iStart)) And (aStr(iStart + 1) = lOperator Or (lOperator = "*/" And (aStr(iStart + 1) = "*" Or aStr(iStart + 1) = "/"))) Then '/ || * - dzialania iteracyne
                        lDec1 = PVToDecimal(aStr(iStart), 4)
                        lDec2 = PVToDecimal(aStr(iStart + 2), 4)
                        lDecWynik = 0
                        lObjRet = GetWynik(lDec1, lDec2, aStr(iStart + 1), lDecWynik)

                        'podmiana na spacje, zeby nie powtorzyc zmiany tej samej opercji
                        If lObjRet.BResult Then
                            ' Example for "2 * 3 + 4": the tokens 2,*,3,+,4 become " ", "6.0000",
                            ' " ", "+", "4". Joined without separators this gives " 6.0000 +4",
                            ' which FormulaAddSpaces at the end turns into "6.0000 + 4".
                            aStr(iStart) = " "
                            aStr(iStart + 1) = Format(lDecWynik, "0.0000")
                            aStr(iStart + 2) = " "
                        Else
                            Throw New Exception(lObjRet(0))
                        End If

                        'wczytanie formuly jako wyniku
                        For i = LBound(aStr) To UBound(aStr)
                            lStrWynikFormula = lStrWynikFormula & aStr(i)
                        Next
                        Exit While
                    End If
                    iStart += 1
                End While
                'dodawanie, odejmowanie
            ElseIf lOperator = "+-" Then
                While iStart < iEnd
                    ' + and - share one pass, so they run strictly left to right: "10 - 3 + 2"
                    ' gives 7 and then 9.
                    If IsNumeric(aStr(iStart)) And (aStr(iStart + 1) = "+" Or aStr(iStart + 1) = "-") Then '+ || - dzialania iteracyne
                        lDec1 = PVToDecimal(aStr(iStart), 4)
                        lDec2 = PVToDecimal(aStr(iStart + 2), 4)
                        lDecWynik = 0
                        lObjRet = GetWynik(lDec1, lDec2, aStr(iStart + 1), lDecWynik)

                        'podmiana na spacje, zeby nie powtorzyc zmiany tej samej opercji
                        If lObjRet.BResult Then
                            aStr(iStart) = " "
                            aStr(iStart + 1) = Format(lDecWynik, "0.0000")
                            aStr(iStart + 2) = " "
                        Else
                            Throw New Exception(lObjRet(0))
                        End If

                        'wczytanie formuly jako wyniku
                        For i = LBound(aStr) To UBound(aStr)
                            lStrWynikFormula = lStrWynikFormula & aStr(i)
                        Next
                        Exit While
                    End If
                    iStart += 1
                End While
            End If
        Catch ex As Exception
            lObjRet = New CRet(False, "Błąd w obliczaniu '" & lStrFormula & "'" & vbNewLine & ex.Message)
        End Try

        ' When no matching operation was found, or the Catch fired, lStrWynikFormula is still
        ' empty, so lStrWynik comes back as "".
        lStrWynik = FormulaAddSpaces(lStrWynikFormula)
        Return lObjRet
    End Function

    ''' <summary>
    ''' Every result is formatted to four decimals and converted back, so chained steps use the
    ''' rounded value. For example, 1 / 3 gives 0.3333, and multiplying that by 3 gives 0.9999. An
    ''' operator outside the four cases leaves lDecWynik as the caller set it.
    ''' </summary>
    Private Function GetWynik(ByVal lDecKwota1 As Decimal, ByVal lDecKwota2 As Decimal, ByVal lOperator As String, ByRef lDecWynik As Decimal) As CRet
        Dim lObjRet As New CRet()
        Try
            Select Case lOperator
                Case "*"
                    lDecWynik = PVToDecimal(Format(CType(lDecKwota1 * lDecKwota2, Decimal), "0.0000"), 4)
                Case "/"
                    If lDecKwota2 <> 0 Then
                        lDecWynik = PVToDecimal(Format(CType(lDecKwota1 / lDecKwota2, Decimal), "0.0000"), 4)
                    Else
                        Throw New Exception("Dzielenie przez zero '" & Format(lDecKwota1, "0.0000") & " / 0'")
                    End If
                Case "+"
                    lDecWynik = PVToDecimal(Format(CType(lDecKwota1 + lDecKwota2, Decimal), "0.0000"), 4)
                Case "-"
                    lDecWynik = PVToDecimal(Format(CType(lDecKwota1 - lDecKwota2, Decimal), "0.0000"), 4)
            End Select
        Catch ex As Exception
            ' Besides the explicit division-by-zero exception, a Decimal overflow in any of the
            ' four operations is also caught here and returned as a failed CRet.
            lObjRet = New CRet(False, ex.Message)
        End Try
        Return lObjRet
    End Function

    Friend Function FormulaRemoveSpaces(ByVal lStrFormula As String) As String
        Dim lStrOut As String = ""

        lStrOut = lStrFormula.Replace(" ", "")

        Return lStrOut
    End Function

    ''' <summary>
    ''' Normalises a formula so that binary operators and brackets are surrounded by single spaces,
    ''' while a negative sign stays attached to its number. All existing spaces are removed first,
    ''' so input spacing does not matter.
    ''' </summary>
    Friend Function FormulaAddSpaces(ByVal lStrFormula As String) As String
        Dim aStr() As Char
        Dim lStrOut As String = ""
        Dim lStrFormulaToCalc As String = ""
        Dim i As Integer = 0

        lStrOut = lStrFormula
        'usuniecie ewentulanych spacji
        lStrOut = lStrFormula.Replace(" ", "")
        If lStrOut <> "" Then
            aStr = lStrOut.ToCharArray()
            lStrOut = ""

            'dodanie spacji wokol liczb
            For i = aStr.GetLowerBound(0) To aStr.GetUpperBound(0)
                'minus nie dotyczy liczby ujemnej, spacja nie moze byc miedzy np + -761.11
                If aStr(i) = "-" And i > 0 And i < aStr.GetUpperBound(0) AndAlso InStr("*/+-", aStr(i - 1)) > 0 AndAlso InStr("()", aStr(i + 1)) = 0 Then
                    ' A "-" right after another operator, with no bracket after it, is a sign.
                    ' "2*-3" keeps "-3" together and ends up as "2 * -3".
                    lStrOut = lStrOut & IIf(lStrOut = "", "", " ") & aStr(i)
                ElseIf aStr(i) = "-" And i = 0 Then 'na poczatku
                    ' A leading "-" is always treated as a sign. This is how a negative
                    ' intermediate result such as "-3.0000 + 1" survives re-normalisation.
                    lStrOut = lStrOut & IIf(lStrOut = "", "", " ") & aStr(i)
                ElseIf aStr(i) = "-" Then
                    ' Any other "-" is binary and gets spaces on both sides: "5-3" becomes "5 -
                    ' 3".
                    lStrOut = lStrOut & IIf(lStrOut = "", "", " ") & aStr(i) & " "
                Else
                    lStrOut = lStrOut & aStr(i)
                End If
            Next
        End If

        lStrOut = lStrOut.Replace("(", " ( ")
        lStrOut = lStrOut.Replace(")", " ) ")
        lStrOut = lStrOut.Replace("*", " * ")
        lStrOut = lStrOut.Replace("/", " / ")
        lStrOut = lStrOut.Replace("+", " + ")
        ' Replace makes a single non-overlapping pass, collapsing the double spaces left where two
        ' padded symbols meet, such as "* " followed by " (".
        lStrOut = lStrOut.Replace("  ", " ")
        lStrOut = Trim(lStrOut)

        Return lStrOut
    End Function

    ''' <summary>
    ''' Entry point. Brackets are reduced first, and the flat evaluation runs only if that
    ''' succeeded.
    ''' </summary>
    Friend Function Calculate(ByVal lStrFormula As String, ByRef lDecWynik As Decimal) As CRet
        Dim i As Integer = 0
        Dim lObjRet As New CRet()
        Dim lStrFormulaCalc As String = ""
        lObjRet = ObliczKwotyWNawiasach(lStrFormula, lStrFormulaCalc)
        If lObjRet.BResult Then lObjRet = ObliczProstaFormula(lStrFormulaCalc, lDecWynik)
        Return lObjRet
    End Function

    ''' <summary>
    ''' Reduces one bracket pair per pass until no ")" remains. The counter stops the work after 101
    ''' passes with an error that quotes the original formula.
    ''' </summary>
    Private Function ObliczKwotyWNawiasach(ByVal lStrFormula As String, ByRef lStrRetFormula As String) As CRet
        Dim i As Integer = 0
        Dim lObjRet As New CRet()

        lStrRetFormula = lStrFormula
        Try
            ' If a pass fails, lStrRetFormula keeps its last good value and the BResult check ends
            ' the loop.
            While InStr(lStrRetFormula, ")") > 0 And lObjRet.BResult
                If i > 100 Then
                    Throw New Exception("Zbyt duża liczba obliczeń w nawiasach! Max 100!" & vbNewLine & lStrFormula)
                Else
                    i += 1
                End If
                lObjRet = WykonajDzialanieWNawiasach(lStrRetFormula, lStrRetFormula)
            End While
        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try

        Return lObjRet
    End Function

    Private Function WykonajDzialanieWNawiasach(ByVal lStrFormula As String, ByRef lStrRetFormula As String) As CRet
        Dim iPosStart, iPosEnd As Integer
        Dim lStrFormulaWNawiasach As String

        Dim lObjRet As New CRet()

        Dim lDecWynik As Decimal = 0
        Try
            If InStr(lStrFormula, ")") > 0 Then
                ' Example: in "2*(3+4)" the reversed string ")4+3(*2" has "(" at position 5, so
                ' iPosStart = 7 - 5 + 2 = 4, just after "(". The first ")" from there is at 7, so
                ' the inner text is "3+4".
                iPosStart = Len(lStrFormula) - InStr(StrReverse(lStrFormula), "(") + 2
                iPosEnd = iPosStart + InStr(Mid(lStrFormula, iPosStart), ")") - 1
                lStrFormulaWNawiasach = Mid(lStrFormula, iPosStart, iPosEnd - iPosStart)
                lObjRet = ObliczProstaFormula(lStrFormulaWNawiasach, lDecWynik)
                ' Left(..., iPosStart - 2) drops the "(" and Mid(..., iPosEnd + 1) drops the ")".
                ' For the example above the result is "2*7.0000".
                If lObjRet.BResult Then lStrRetFormula = Left(lStrFormula, iPosStart - 2) & Format(lDecWynik, "0.0000") & Mid(lStrFormula, iPosEnd + 1)
            End If
        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try
        Return lObjRet
    End Function

End Class
