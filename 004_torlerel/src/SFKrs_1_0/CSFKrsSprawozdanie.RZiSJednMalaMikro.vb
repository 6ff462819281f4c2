' Builds the fixed list of profit and loss statement positions for two layouts: the small-entity
' one, in a comparative or a calculation variant, and the micro-entity one. Each position is
' registered through AddPozycjaRZiS with a parent key, its own key, a printed label, an amount
' type, a formula string and a position type, which here is Stala on every call. Every parent key
' names a position registered earlier in the same method, and an empty string marks a top-level
' line. After adding the positions, each method records the statement type and variant on the
' object, so the object carries which layout was built.
Option Explicit On

Imports torlerel.SFKrsBase
Imports torlerel.XsdDataCommon

Namespace SFKrs_1_0
Partial Public Class CSFKrsSprawozdanie
    Inherits CSFKrsBaseObject

    'typ sprawozdania do utworzenia (zdefiniowany w sprawozdaniu -> typ sprawozdania finansowego + wariant rzis)
    '1. Sprawozdanie finansowe. Rachunek zysków i strat
    'a) jednostka mała - wariant porównawczy
    'tw.FinRZISPor
    'b) jednostka mała - wariant kalkulacyjny
    'tw.FinRZISKalk
    'c) jednostka mikro
    'tw.FinRZISJednostMikro


    Private Sub CreatePozycjeRZiSJednMala(lWariant As eWariantRZiS)
        ' Only the two named variants add positions. Any other value of lWariant matches no
        ' branch, so no positions are added, but the type and variant below are still set.
        Select Case lWariant
            Case eWariantRZiS.Porownawczy
                ' Keys follow a path scheme: a child key is its parent key plus an underscore and
                ' its own numeral. For example, B_V_1 sits under B_V, which sits under B. A and B
                ' are typed Suma and group their numbered subitems. Formula positions refer to
                ' top-level lines by these single-letter keys.
                AddPozycjaRZiS("", "A", "A. Przychody netto ze sprzedaży i zrównane z nimi", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("A", "A_I", "I. Przychody netto ze sprzedaży", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("A", "A_II", "II. Zmiana stanu produktów (zwiększenie – wartość dodatnia, zmniejszenie – wartość ujemna)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("A", "A_III", "III. Koszt wytworzenia produktów na własne potrzeby jednostki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "B", "B. Koszty działalności operacyjnej", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("B", "B_I", "I. Amortyzacja", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("B", "B_II", "II. Zużycie materiałów i energii", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("B", "B_III", "III. Usługi obce", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("B", "B_IV", "IV. Wynagrodzenia", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("B", "B_V", "V. Ubezpieczenia społeczne i inne świadczenia, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                ' Dash lines such as this one are "of which" breakdowns of the line above. They
                ' are typed Kwota like their parent, so nothing in the call marks them as adding
                ' up to it.
                AddPozycjaRZiS("B_V", "B_V_1", "– emerytalne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("B", "B_VI", "VI. Pozostałe koszty, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("B_VI", "B_VI_1", "– wartość sprzedanych towarów i materiałów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' Formula strings combine other positions' keys with + and -, so renaming a key
                ' such as A or B means changing every formula string that mentions it. Here C = A
                ' - B: with A = 1000 and B = 800, C is 200.
                AddPozycjaRZiS("", "C", "C. Zysk (strata) ze sprzedaży (A - B)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "A-B", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' D, E, F and G are typed Kwota even though they have subitems, unlike A and B,
                ' which are typed Suma.
                AddPozycjaRZiS("", "D", "D. Pozostałe przychody operacyjne, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("D", "D_1", "– aktualizacja wartości aktywów niefinansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "E", "E. Pozostałe koszty operacyjne, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("E", "E_1", "– aktualizacja wartości aktywów niefinansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' Financial income lists four numbered items, three of them with a dash line for
                ' related entities. The same block reappears under key H in the calculation
                ' variant.
                AddPozycjaRZiS("", "F", "F. Przychody finansowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("F", "F_I", "I. Dywidendy i udziały w zyskach od jednostek, w których jednostka posiada zaangażowanie w kapitale, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("F_I", "F_I_1", "– od jednostek powiązanych, w których jednostka posiada zaangażowanie w kapitale", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("F", "F_II", "II. Odsetki, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("F_II", "F_II_1", "– od jednostek powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("F", "F_III", "III. Zysk z tytułu rozchodu aktywów finansowych, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("F_III", "F_III_1", "– w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("F", "F_IV", "IV. Aktualizacja wartości aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "G", "G. Koszty finansowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("G", "G_I", "I. Odsetki, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("G_I", "G_I_1", "– dla jednostek powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("G", "G_II", "II. Strata z tytułu rozchodu aktywów finansowych, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("G_II", "G_II_1", "– w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("G", "G_III", "III. Aktualizacja wartości aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' The gross result adds other operating income and financial income and subtracts
                ' the matching costs. With C = 200, D = 30, E = 10, F = 15 and G = 25, H = 200 +
                ' 30 - 10 + 15 - 25 = 210.
                AddPozycjaRZiS("", "H", "H. Zysk (strata) brutto (C + D - E + F - G)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "C+D-E+F-G", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "I", "I. Podatek dochodowy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "J", "J. Zysk (strata) netto (H - I)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "H-I", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
            ' The calculation variant reuses the same letter keys for different lines, so A
            ' through J here do not mean what they mean in the comparative variant. Costs are
            ' split by function into B, C and D, and neither A nor B has subitems.
            Case eWariantRZiS.Kalkulacyjny
                AddPozycjaRZiS("", "A", "A. Przychody netto ze sprzedaży produktów, towarów i materiałów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("", "B", "B. Koszty sprzedanych produktów, towarów i materiałów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("", "C", "C. Koszty sprzedaży", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("", "D", "D. Koszty ogólnego zarządu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' E = A - B - C - D: for A = 1000, B = 600, C = 100 and D = 120, E is 180.
                AddPozycjaRZiS("", "E", "E. Zysk (strata) ze sprzedaży (A - B - C - D)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "A-B-C-D", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "F", "F. Pozostałe przychody operacyjne, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("F", "F_1", "– aktualizacja wartości aktywów niefinansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "G", "G. Pozostałe koszty operacyjne, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("G", "G_1", "– aktualizacja wartości aktywów niefinansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "H", "H. Przychody finansowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("H", "H_I", "I. Dywidendy i udziały w zyskach od jednostek, w których jednostka posiada zaangażowanie w kapitale, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("H_I", "H_I_1", "– od jednostek powiązanych, w których jednostka posiada zaangażowanie w kapitale", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("H", "H_II", "II. Odsetki, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("H_II", "H_II_1", "– od jednostek powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("H", "H_III", "III. Zysk z tytułu rozchodu aktywów finansowych, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("H_III", "H_III_1", "– w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("H", "H_IV", "IV. Aktualizacja wartości aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "I", "I. Koszty finansowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("I", "I_I", "I. Odsetki, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("I_I", "I_I_1", "– dla jednostek powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("I", "I_II", "II. Strata z tytułu rozchodu aktywów finansowych, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("I_II", "I_II_1", "– w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                AddPozycjaRZiS("I", "I_III", "III. Aktualizacja wartości aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' This has the same structure as H in the comparative variant, shifted by two
                ' letters: E + F - G + H - I. With E = 180, F = 20, G = 5, H = 10 and I = 15, the
                ' gross result J is 190.
                AddPozycjaRZiS("", "J", "J. Zysk (strata) brutto (E + F - G + H - I)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "E+F-G+H-I", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' K is the income tax position that the label of L names as the amount taken from
                ' J.
                AddPozycjaRZiS("", "K", "K. Podatek dochodowy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS("", "L", "L. Zysk (strata) netto (J - K)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        End Select

        ' Both small-entity variants share this statement type; WariantRZiS is what tells them
        ' apart.
        Me.TypRZiS = eTypSprawozdania.SprFinJednostkaMala
        Me.WariantRZiS = lWariant
    End Sub


    ''' <summary>
    ''' Registers the micro-entity layout, a flat statement with fewer lines and no separate sales
    ''' or gross result lines. The net result F is its only formula position.
    ''' </summary>
    Private Sub CreatePozycjeRZiSJednMikro(lWariant As eWariantRZiS)
        ' A is typed Kwota, with its dash line A_1 as a breakdown. B below is typed Suma over its
        ' four cost items, whose labels carry no roman numerals although their keys do.
        AddPozycjaRZiS("", "A", "A. Przychody podstawowej działalności operacyjnej i zrównane z nimi, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaRZiS("A", "A_1", "- zmiana stanu produktów (zwiększenie - wartość dodatnia, zmniejszenie - wartość ujemna)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        AddPozycjaRZiS("", "B", "B. Koszty podstawowej działalności operacyjnej", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaRZiS("B", "B_I", "Amortyzacja", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaRZiS("B", "B_II", "Zużycie materiałów i energii", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaRZiS("B", "B_III", "Wynagrodzenia, ubezpieczenia społeczne i inne świadczenia", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaRZiS("B", "B_IV", "Pozostałe koszty", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        AddPozycjaRZiS("", "C", "C. Pozostałe przychody i zyski, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaRZiS("C", "C_1", "- aktualizacja wartości aktywów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        AddPozycjaRZiS("", "D", "D. Pozostałe koszty i straty, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaRZiS("D", "D_1", "- aktualizacja wartości aktywów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        AddPozycjaRZiS("", "E", "E. Podatek dochodowy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' The micro net result is A - B + C - D - E. For A = 500, B = 300, C = 20, D = 10 and E =
        ' 40, F = 170.
        AddPozycjaRZiS("", "F", "F. Zysk/strata netto (A-B+C-D-E) (dla jedn. mikro, o których mowa w art. 3 ust. 1a pkt 1, 3 i 4 oraz ust. 1b ustawy)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "A-B+C-D-E", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' The micro layout is recorded with the Uniwersalny variant whatever value was passed in,
        ' since the method builds one layout only.
        Me.TypRZiS = eTypSprawozdania.SprFinJednostkaMikro
        Me.WariantRZiS = eWariantRZiS.Uniwersalny
    End Sub

End Class
End Namespace
