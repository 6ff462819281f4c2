Imports System.Windows.Forms
Imports PvXsdTools

Namespace SFKrs_1_0
Partial Public Class CSFKrsSprawozdanie
    Inherits SFKrsBase.CSFKrsBaseObject



    ''' <summary>
    ''' Builds the fixed list of statement rows for one report, in print order, by calling
    ''' AddPozycjaRZiS once per row with a parent key, the row's own key, its caption, an eTypKwoty
    ''' value, a formula string and an eTypPozycji value. lWariant picks one of two layouts. lWersja
    ''' only matters in the Porownawczy layout, where it adds, swaps or retypes a few detail rows.
    ''' KodSprWersjaSchemy changes a few captions in both layouts. Subtotal rows are formulas over
    ''' keys of rows added earlier in the same branch, and TypRZiS and WariantRZiS are set once all
    ''' rows are added.
    ''' </summary>
    Private Sub CreatePozycjeRZiSJednInna _
        (ByVal lWariant As eWariantRZiS, ByVal lWersja As eWersjaRZiS)

        ' There is no Case Else, so a lWariant value other than Porownawczy or Kalkulacyjny adds
        ' no rows and leaves TypRZiS and WariantRZiS as they were.
        Select Case lWariant
            ' Porownawczy layout, traced through the If blocks below: 51 rows are common to every
            ' lWersja. Ustawa adds one more (52), WersjaGo adds thirteen (64) and WersjaSp adds
            ' seven (58). Any other lWersja value gets only the five rows of the non-Ustawa blocks
            ' (56).
            Case eWariantRZiS.Porownawczy

                ' An empty first argument marks a top-level row, and each child names the key of
                ' an earlier row as its first argument; for example, A_J and A_I both name "A".
                ' Suma rows such as A get an empty formula string; only the Formula rows below
                ' pass a non-empty one.
                AddPozycjaRZiS _
                    ("", "A", "A. Przychody netto ze sprzedaży i zrównane z nimi, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                ' A_J, B_J in the other layout and PozycjaUszczegolawiajaca_9 are the only rows
                ' typed KwotaNieSumuj instead of Kwota, and each of them sits directly under a
                ' Suma row (A or B).
                AddPozycjaRZiS _
                    ("A", "A_J", "– od jednostek powiązanych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.KwotaNieSumuj, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' Ustawa gets the plain A_I caption with no sub-rows. Every other lWersja gets the
                ' "w tym" caption plus two Opcjonalna sub-rows keyed under A_I.
                If lWersja = eWersjaRZiS.Ustawa Then

                    AddPozycjaRZiS _
                        ("A", "A_I", "I. Przychody netto ze sprzedaży produktów", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                Else

                    AddPozycjaRZiS _
                        ("A", "A_I", "I. Przychody netto ze sprzedaży produktów, w tym:", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                    AddPozycjaRZiS _
                        ("A_I", "PozycjaUszczegolawiajaca", " a) z opłat", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                    AddPozycjaRZiS _
                        ("A_I", "PozycjaUszczegolawiajaca", " b) z działalności pozostałej", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                End If


                ' A_II is signed: its caption asks for a positive value on an increase and a
                ' negative one on a decrease, so a negative amount in this row is expected input.
                AddPozycjaRZiS _
                    ("A", "A_II", "II. Zmiana stanu produktów (zwiększenie – wartość dodatnia, " & _
                        "zmniejszenie – wartość ujemna)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                AddPozycjaRZiS _
                    ("A", "A_III", "III. Koszt wytworzenia produktów na własne potrzeby jednostki", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' KodSprWersjaSchemy is compared as a string, character by character. "1-2" sorts
                ' below "1-3" and takes the older caption, while "1-3" and "1-4" take the newer
                ' one; "1-10" also sorts below "1-3" because '1' comes before '3'. The same test
                ' recurs for B_VIII and for three captions in the Kalkulacyjny layout, and only
                ' the caption changes, never the key.
                If KodSprWersjaSchemy < "1-3" Then

                    AddPozycjaRZiS _
                        ("A", "A_IV", "IV. Przychody netto ze sprzedaży towarów i materiałów", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                Else
                    AddPozycjaRZiS _
                        ("A", "A_IV", "IV. Przychody netto ze sprzedaży towarów", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                End If


                ' Only Ustawa adds this extra child of A. It has an empty caption, is typed
                ' Opcjonalna, and uses a key distinct from the shared PozycjaUszczegolawiajaca key
                ' of the other versions.
                If lWersja = eWersjaRZiS.Ustawa Then

                    AddPozycjaRZiS _
                        ("A", "PozycjaUszczegolawiajaca_6", "", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                End If

                ' B groups the cost rows B_I to B_VIII. B_IV and B_VI each get one child (B_IV_1
                ' and B_VI_1), which gives a third level under B.
                AddPozycjaRZiS _
                    ("", "B", "B. Koszty działalności operacyjnej", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("B", "B_I", "I. Amortyzacja", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                AddPozycjaRZiS _
                    ("B", "B_II", "II. Zużycie materiałów i energii", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                AddPozycjaRZiS _
                    ("B", "B_III", "III. Usługi obce", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("B", "B_IV", "IV. Podatki i opłaty, w tym:", _
                CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("B_IV", "B_IV_1", "– podatek akcyzowy", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                AddPozycjaRZiS _
                    ("B", "B_V", "V. Wynagrodzenia", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("B", "B_VI", "VI. Ubezpieczenia społeczne i inne świadczenia, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("B_VI", "B_VI_1", "– emerytalne", _
                CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("B", "B_VII", "VII. Pozostałe koszty rodzajowe", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' This is the same string test as for A_IV. Schema versions below "1-3" keep
                ' "towarów i materiałów" in the B_VIII caption and later ones drop "i materiałów",
                ' while the key stays B_VIII.
                If KodSprWersjaSchemy < "1-3" Then

                    AddPozycjaRZiS _
                        ("B", "B_VIII", "VIII. Wartość sprzedanych towarów i materiałów", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                Else
                    AddPozycjaRZiS _
                        ("B", "B_VIII", "VIII. Wartość sprzedanych towarów", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                End If


                ' The test is inverted relative to the A_I block: this block runs for every
                ' lWersja except Ustawa, so it includes both WersjaGo and WersjaSp.
                If lWersja <> eWersjaRZiS.Ustawa Then

                    ' IX is a child of B typed KwotaNieSumuj. Its two Opcjonalna sub-rows, both
                    ' keyed "Podpozycja", name it as parent by the exact string
                    ' PozycjaUszczegolawiajaca_9, so the key here and the parent argument below
                    ' must be changed together.
                    AddPozycjaRZiS _
                        ("B", "PozycjaUszczegolawiajaca_9", "IX. Razem koszty rodzajowe, w tym:", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.KwotaNieSumuj, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                    AddPozycjaRZiS _
                        ("PozycjaUszczegolawiajaca_9", "Podpozycja", "a) z eksploatacji i utrzymania nieruchomości", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                    AddPozycjaRZiS _
                        ("PozycjaUszczegolawiajaca_9", "Podpozycja", "b) z działalności pozostałej", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
                End If

                ' C is the first Formula row, and "A-B" names the two top-level rows added above.
                ' Read as arithmetic on those keys, A = 1000 and B = 700 give C = 300.
                AddPozycjaRZiS _
                    ("", "C", "C. Zysk (strata) ze sprzedaży (A–B)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, _
                        "A-B", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' Only WersjaGo adds these two breakdowns under C. Their captions describe a
                ' calculation, but they are typed Kwota with an empty formula string, so this
                ' method attaches no formula to them.
                If lWersja = eWersjaRZiS.WersjaGo Then

                    AddPozycjaRZiS _
                         ("C", "PozycjaUszczegolawiajaca", _
                          "I. Wynik na eksploatacji i utrzymaniu nieruchomości (A.I.a - B.IX.a)", _
                         CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                             "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                    AddPozycjaRZiS _
                         ("C", "PozycjaUszczegolawiajaca", _
                          "II. Wynik na działalności pozostałej (C - C.I)", _
                         CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                             "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                End If

                ' D and E group other operating income and costs, with four and three Stala
                ' children respectively, and both are typed Suma.
                AddPozycjaRZiS("", "D", "D. Pozostałe przychody operacyjne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("D", "D_I", "I. Zysk z tytułu rozchodu niefinansowych aktywów trwałych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                AddPozycjaRZiS _
                    ("D", "D_II", "II. Dotacje", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("D", "D_III", "III. Aktualizacja wartości aktywów niefinansowych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("D", "D_IV", "IV. Inne przychody operacyjne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("", "E", "E. Pozostałe koszty operacyjne", _
                   CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("E", "E_I", "I. Strata z tytułu rozchodu niefinansowych aktywów trwałych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("E", "E_II", "II. Aktualizacja wartości aktywów niefinansowych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("E", "E_III", "III. Inne koszty operacyjne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                ' F continues the chain from C: with C = 300, D = 50 and E = 20, "C+D-E" gives
                ' 330. Both D and E appear earlier in this branch than F.
                AddPozycjaRZiS _
                    ("", "F", "F. Zysk (strata) z działalności operacyjnej (C+D–E)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, _
                        "C+D-E", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' G is the one group here with a Suma row below the top level. G_I is itself typed
                ' Suma over G_I_A and G_I_B, each of which has one further child, so G reaches
                ' four levels (G, G_I, G_I_A, G_I_A_1).
                AddPozycjaRZiS _
                    ("", "G", "G. Przychody finansowe", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G", "G_I", "I. Dywidendy i udziały w zyskach, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G_I", "G_I_A", "a) Od jednostek powiązanych, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G_I_A", "G_I_A_1", "– w których jednostka posiada zaangażowanie w kapitale", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G_I", "G_I_B", "b) Od jednostek pozostałych, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G_I_B", "G_I_B_1", "– w których jednostka posiada zaangażowanie w kapitale", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G", "G_II", "II. Odsetki, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G_II", "G_II_J", "– od jednostek powiązanych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G", "G_III", "III. Zysk z tytułu rozchodu aktywów finansowych, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G_III", "G_III_J", "– w jednostkach powiązanych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G", "G_IV", "IV. Aktualizacja wartości aktywów finansowych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G", "G_V", "V. Inne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' H follows the shape of G for costs but has no Suma sub-group. H_I and H_II each
                ' carry one child for related entities, and H_III and H_IV have none.
                AddPozycjaRZiS _
                    ("", "H", "H. Koszty finansowe", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("H", "H_I", "I. Odsetki, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("H_I", "H_I_J", "– dla jednostek powiązanych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("H", "H_II", "II. Strata z tytułu rozchodu aktywów finansowych, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("H_II", "H_II_J", "– w jednostkach powiązanych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("H", "H_III", "III. Aktualizacja wartości aktywów finansowych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("H", "H_IV", "IV. Inne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("", "I", "I. Zysk (strata) brutto (F+G–H)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, _
                        "F+G-H", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                If lWersja = eWersjaRZiS.WersjaGo Then

                    AddPozycjaRZiS _
                        ("I", "PozycjaUszczegolawiajaca", "I. Nadwyżka przychodów z roku ubiegłego", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                    AddPozycjaRZiS _
                        ("I", "PozycjaUszczegolawiajaca", "II. Nadwyżka kosztów z roku ubiegłego", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                    AddPozycjaRZiS _
                        ("I", "PozycjaUszczegolawiajaca", _
                         "III. Zysk (strata) brutto po uwzględnieniu nadwyżki przychodów/kosztów z roku ubiegłego (I + I.I - I.II)", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                End If

                ' J and K are plain top-level Kwota rows with no children. In this method they
                ' appear in a formula only through L in the non-WersjaSp branch.
                AddPozycjaRZiS _
                    ("", "J", "J. Podatek dochodowy", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("", "K", "K. Pozostałe obowiązkowe zmniejszenia zysku (zwiększenia straty)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' WersjaSp replaces the formula row L with three Stala rows. Two are top-level
                ' rows that share the key PozycjaUszczegolawiajaca_12, and the third is an L typed
                ' Kwota with an empty formula string. In this version no formula in this method
                ' links L to I, J, K or the two extra rows.
                If lWersja = eWersjaRZiS.WersjaSp Then

                    AddPozycjaRZiS _
                        ("", "PozycjaUszczegolawiajaca_12", "NP. Nadwyżka przychodów netto z roku bieżącego (-)", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                    AddPozycjaRZiS _
                        ("", "PozycjaUszczegolawiajaca_12", "NK. Nadwyżka kosztów netto z roku bieżącego (+)", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                    AddPozycjaRZiS _
                        ("", "L", "L. Zysk (strata) netto (I-J-K-NP+NK)", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                Else
                    ' For every lWersja except WersjaSp, L is a Formula row "I-J-K": with I = 300,
                    ' J = 57 and K = 0 it gives 243.
                    AddPozycjaRZiS _
                        ("", "L", "L. Zysk (strata) netto (I–J–K)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, _
                            "I-J-K", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                End If

                ' These WersjaGo-only children of L are added after either form of L. Since
                ' WersjaGo is not WersjaSp, the L they sit under here is always the Formula
                ' version.
                If lWersja = eWersjaRZiS.WersjaGo Then

                    AddPozycjaRZiS _
                        ("L", "PozycjaUszczegolawiajaca", "I. Nadwyżka przychodów z roku bieżącego", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                    AddPozycjaRZiS _
                        ("L", "PozycjaUszczegolawiajaca", "II. Nadwyżka kosztów z roku bieżącego", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                    AddPozycjaRZiS _
                        ("L", "PozycjaUszczegolawiajaca", _
                         "III. Zysk (strata) netto po uwzględnieniu nadwyżki przychodów/kosztów z roku ubiegłego i bieżącego (I.III - J - K -L.I + L.II)", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

                End If


                ' Both layouts set TypRZiS to the same SprFinJednostkaInna value, and only
                ' WariantRZiS differs. Both are assigned after all rows are added, so during the
                ' AddPozycjaRZiS calls they still hold their earlier values.
                TypRZiS = eTypSprawozdania.SprFinJednostkaInna
                ' This assigns the literal Porownawczy rather than copying lWariant, but inside
                ' this Case the two are equal.
                WariantRZiS = eWariantRZiS.Porownawczy

            ' Kalkulacyjny layout: it builds 45 rows, and lWersja is never tested in this branch,
            ' so every lWersja gives the same rows. Only KodSprWersjaSchemy changes captions here.
            Case eWariantRZiS.Kalkulacyjny

                ' Schema versions that compare below "1-3" as strings, such as "1-2", get the
                ' caption that includes materiały. The key A and the type Suma are the same in
                ' both branches.
                If KodSprWersjaSchemy < "1-3" Then

                    AddPozycjaRZiS _
                        ("", "A", "A. Przychody netto ze sprzedaży produktów, towarów i materiałów, " & _
                         "w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                Else
                    AddPozycjaRZiS _
                        ("", "A", "A. Przychody netto ze sprzedaży produktów i towarów, " & _
                         "w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                End If

                AddPozycjaRZiS _
                    ("A", "A_J", "– od jednostek powiązanych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.KwotaNieSumuj, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("A", "A_I", "I. Przychody netto ze sprzedaży produktów", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' A_II reuses a key from the Porownawczy layout but with a different caption and
                ' meaning, so code that reads A_II gets different content depending on the layout
                ' built.
                AddPozycjaRZiS _
                    ("A", "A_II", "II. Przychody netto ze sprzedaży towarów", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' The B caption and the B_II caption below use the same "1-3" test as A, so all
                ' three captions switch together for any given KodSprWersjaSchemy.
                If KodSprWersjaSchemy < "1-3" Then

                    AddPozycjaRZiS _
                        ("", "B", "B. Koszty sprzedanych produktów, towarów i materiałów, " & _
                         "w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                Else
                    AddPozycjaRZiS _
                        ("", "B", "B. Koszty sprzedanych produktów i towarów, " & _
                         "w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                End If

                ' B_J is typed KwotaNieSumuj like A_J and sits under the Suma row B beside B_I and
                ' B_II.
                AddPozycjaRZiS _
                    ("B", "B_J", "– jednostkom powiązanym", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.KwotaNieSumuj, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("B", "B_I", "I. Koszt wytworzenia sprzedanych produktów", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                If KodSprWersjaSchemy < "1-3" Then

                    AddPozycjaRZiS _
                        ("B", "B_II", "II. Wartość sprzedanych towarów i materiałów", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                Else
                    AddPozycjaRZiS _
                        ("B", "B_II", "II. Wartość sprzedanych towarów", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
                End If

                ' C is A - B as in the other layout, but the rows that follow differ: D and E are
                ' plain Kwota cost rows that F subtracts.
                AddPozycjaRZiS _
                    ("", "C", "C. Zysk (strata) brutto ze sprzedaży (A–B)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, _
                        "A-B", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("", "D", "D. Koszty sprzedaży", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("", "E", "E. Koszty ogólnego zarządu", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' With C = 300, D = 80 and E = 60, "C-D-E" gives F = 160. Here D is subtracted,
                ' unlike the Porownawczy F, where D is added.
                AddPozycjaRZiS _
                    ("", "F", "F. Zysk (strata) ze sprzedaży (C–D–E)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, _
                        "C-D-E", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("", "G", "G. Pozostałe przychody operacyjne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G", "G_I", "I. Zysk z tytułu rozchodu niefinansowych aktywów trwałych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G", "G_II", "II. Dotacje", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G", "G_III", "III. Aktualizacja wartości aktywów niefinansowych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("G", "G_IV", "IV. Inne przychody operacyjne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("", "H", "H. Pozostałe koszty operacyjne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("H", "H_I", "I. Strata z tytułu rozchodu niefinansowych aktywów trwałych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("H", "H_II", "II. Aktualizacja wartości aktywów niefinansowych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("H", "H_III", "III. Inne koszty operacyjne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' With F = 160, G = 50 and H = 20, "F+G-H" gives I = 190.
                AddPozycjaRZiS _
                    ("", "I", "I. Zysk (strata) z działalności operacyjnej (F+G–H)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, _
                        "F+G-H", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' J has the same shape as the Porownawczy group G under different keys. J_I is a
                ' Suma sub-group over J_I_A and J_I_B, each with one child, and J_II and J_III
                ' each have one child.
                AddPozycjaRZiS _
                    ("", "J", "J. Przychody finansowe", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("J", "J_I", "I. Dywidendy i udziały w zyskach, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("J_I", "J_I_A", "a) od jednostek powiązanych, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                        ("J_I_A", "J_I_A_1", "– w których jednostka posiada zaangażowanie w kapitale", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("J_I", "J_I_B", "b) od jednostek pozostałych, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                        ("J_I_B", "J_I_B_1", "– w których jednostka posiada zaangażowanie w kapitale", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("J", "J_II", "II. Odsetki, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                        ("J_II", "J_II_J", "– od jednostek powiązanych", _
                        CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                            "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("J", "J_III", "III. Zysk z tytułu rozchodu aktywów finansowych, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("J_III", "J_III_J", "– w jednostkach powiązanych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("J", "J_IV", "IV. Aktualizacja wartości aktywów finansowych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("J", "J_V", "V. Inne", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' K has the same shape as the Porownawczy group H: four children, of which K_I and
                ' K_II each have one child.
                AddPozycjaRZiS _
                    ("", "K", "K. Koszty finansowe", _
                     CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("K", "K_I", "I. Odsetki, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("K_I", "K_I_J", "– dla jednostek powiązanych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("K", "K_II", "II. Strata z tytułu rozchodu aktywów finansowych, w tym:", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("K_II", "K_II_J", "– w jednostkach powiązanych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("K", "K_III", "III. Aktualizacja wartości aktywów finansowych", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("K", "K_IV", "IV. Inne", _
                CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' Here L is the gross result, whereas key L is the net result in Porownawczy. With
                ' I = 190, J = 10 and K = 40, "I+J-K" gives 160.
                AddPozycjaRZiS _
                    ("", "L", "L. Zysk (strata) brutto (I+J–K)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, _
                        "I+J-K", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("", "M", "M. Podatek dochodowy", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                AddPozycjaRZiS _
                    ("", "N", "N. Pozostałe obowiązkowe zmniejszenia zysku " & _
                    "(zwiększenia straty)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, _
                        "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

                ' O closes the chain: with L = 160, M = 30 and N = 0, "L-M-N" gives 130. No
                ' lWersja variant exists for these final rows.
                AddPozycjaRZiS _
                    ("", "O", "O. Zysk (strata) netto (L–M–N)", _
                    CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, _
                        "L-M-N", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


                ' This sets the same TypRZiS value as the Porownawczy branch. WariantRZiS gets the
                ' literal Kalkulacyjny, which matches lWariant in this Case.
                TypRZiS = eTypSprawozdania.SprFinJednostkaInna
                WariantRZiS = eWariantRZiS.Kalkulacyjny

        End Select

    End Sub

End Class
End Namespace
