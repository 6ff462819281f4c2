' Builds the list of positions for a cash flow statement in one of two layouts, picked by the
' method value passed in: direct, or indirect. Each AddPozycjaRP call adds one position and
' passes, in order, the parent key ("" for top level), the position's own key, its printed label,
' an amount type, and a formula string that only Formula positions fill. In both branches every
' parent is added before its children, and every key that a formula names is added before the
' formula position itself. Sections B through G are word for word the same in both branches. Only
' section A differs. After the branch runs, the chosen method is stored in TypRP.
Option Strict Off
Option Explicit On

Namespace SFKrs_1_0
Partial Public Class CSFKrsSprawozdanie
    Inherits SFKrsBase.CSFKrsBaseObject

    ''' <summary>
    ''' lTyp selects which of the two position trees gets built. Keys form a hierarchy by appending
    ''' "_" and a suffix to the parent key, for example A, A_I and then A_I_1. So a new child must
    ''' reuse its parent's key as the first argument, and it must be added after that parent. A
    ''' formula refers to positions by these same keys, so renaming a key means updating every
    ''' formula string that mentions it.
    ''' </summary>
    Private Sub CreatePozycjeRPJednInna(ByVal lTyp As eMetodaRachunkuPrzeplywow)
        Select Case lTyp
            ' In the direct layout, operating cash flow is built from two Suma groups, receipts
            ' (A_I) and expenses (A_II). Every leaf under them is a plain Kwota amount.
            Case eMetodaRachunkuPrzeplywow.Bezposrednia
                ' The section headings A, B and C are BrakKwoty positions with an empty parent and
                ' no formula. Each section's net figure sits in its own III child, not on the
                ' heading.
                AddPozycjaRP("", "A", "A. Przepływy środków pieniężnych z działalności operacyjnej", CSFKrsBasePozycjaBRZR.eTypKwoty.BrakKwoty, "")
                ' A_I is a Suma position. The two Kwota lines after it attach to it because they
                ' pass "A_I" as their parent key.
                AddPozycjaRP("A", "A_I", "I. Wpływy", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("A_I", "A_I_1", "1. Sprzedaż", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_I", "A_I_2", "2. Inne wpływy z działalności operacyjnej", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A", "A_II", "II. Wydatki", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("A_II", "A_II_1", "1. Dostawy i usługi", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_2", "2. Wynagrodzenia netto", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_3", "3. Ubezpieczenia społeczne i zdrowotne oraz inne świadczenia", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_4", "4. Podatki i opłaty o charakterze publicznoprawnym", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_5", "5. Inne wydatki operacyjne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")

                ' The formula subtracts expenses from receipts. For example, with A_I at 500 and
                ' A_II at 300, the expression "A_I-A_II" gives 200. Both keys are added above this
                ' line, so they already exist when this position is created.
                AddPozycjaRP("A", "A_III", "III. Przepływy pieniężne netto z działalności operacyjnej (I–II)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "A_I-A_II")

                ' From here through G_1, the positions and formulas match the indirect branch
                ' below exactly. A change to the investing, financing or closing part has to be
                ' made in both branches to keep the two layouts in step.
                AddPozycjaRP("", "B", "B. Przepływy środków pieniężnych z działalności inwestycyjnej", CSFKrsBasePozycjaBRZR.eTypKwoty.BrakKwoty, "")
                AddPozycjaRP("B", "B_I", "I. Wpływy", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_I", "B_I_1", "1. Zbycie wartości niematerialnych i prawnych oraz rzeczowych aktywów trwałych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I", "B_I_2", "2. Zbycie inwestycji w nieruchomości oraz wartości niematerialne i prawne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                ' B_I_3 is a Suma that nests two levels deep. Its child B_I_3_B is also a Suma,
                ' and it holds the five detail lines that follow. So these leaves sit four key
                ' segments below B.
                AddPozycjaRP("B_I", "B_I_3", "3. Z aktywów finansowych, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_I_3", "B_I_3_A", "a) w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                ' B_I_3_B is typed Suma like its parent, so it acts as a subtotal inside B_I_3 and
                ' not as an entered amount.
                AddPozycjaRP("B_I_3", "B_I_3_B", "b) w pozostałych jednostkach", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_1", "– zbycie aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_2", "– dywidendy i udziały w zyskach", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_3", "– spłata udzielonych pożyczek długoterminowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_4", "– odsetki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_5", "– inne wpływy z aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I", "B_I_4", "4. Inne wpływy inwestycyjne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B", "B_II", "II. Wydatki", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_II", "B_II_1", "1. Nabycie wartości niematerialnych i prawnych oraz rzeczowych aktywów trwałych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_II", "B_II_2", "2. Inwestycje w nieruchomości oraz wartości niematerialne i prawne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_II", "B_II_3", "3. Na aktywa finansowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_II_3", "B_II_3_A", "a) w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                ' Unlike its receipts counterpart B_I_3_B, this Suma gets only two children,
                ' B_II_3_B_1 and B_II_3_B_2.
                AddPozycjaRP("B_II_3", "B_II_3_B", "b) w pozostałych jednostkach", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_II_3_B", "B_II_3_B_1", "– nabycie aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_II_3_B", "B_II_3_B_2", "– udzielone pożyczki długoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_II", "B_II_4", "4. Inne wydatki inwestycyjne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                ' The investing net figure uses the same subtraction pattern as A_III. For
                ' example, with B_I at 80 and B_II at 150, "B_I-B_II" gives -70.
                AddPozycjaRP("B", "B_III", "III. Przepływy pieniężne netto z działalności inwestycyjnej (I–II)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "B_I-B_II")

                ' The financing section has the same three-part shape: a Suma of four receipts, a
                ' Suma of nine expenses, and a net Formula line.
                AddPozycjaRP("", "C", "C. Przepływy środków pieniężnych z działalności finansowej", CSFKrsBasePozycjaBRZR.eTypKwoty.BrakKwoty, "")
                AddPozycjaRP("C", "C_I", "I. Wpływy", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("C_I", "C_I_1", "1. Wpływy netto z wydania udziałów (emisji akcji) i innych instrumentów kapitałowych oraz dopłat do kapitału", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_I", "C_I_2", "2. Kredyty i pożyczki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_I", "C_I_3", "3. Emisja dłużnych papierów wartościowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_I", "C_I_4", "4. Inne wpływy finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C", "C_II", "II. Wydatki", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("C_II", "C_II_1", "1. Nabycie udziałów (akcji) własnych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_2", "2. Dywidendy i inne wypłaty na rzecz właścicieli", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_3", "3. Inne, niż wypłaty na rzecz właścicieli, wydatki z tytułu podziału zysku", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_4", "4. Spłaty kredytów i pożyczek", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_5", "5. Wykup dłużnych papierów wartościowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_6", "6. Z tytułu innych zobowiązań finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_7", "7. Płatności zobowiązań z tytułu umów leasingu finansowego", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_8", "8. Odsetki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_9", "9. Inne wydatki finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                ' The expression "C_I-C_II" works like the other net lines. For example, C_I of 50
                ' and C_II of 30 give 20.
                AddPozycjaRP("C", "C_III", "III. Przepływy pieniężne netto z działalności finansowej (I–II)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "C_I-C_II")

                ' The label shows ± signs, but the formula only adds. Any direction must therefore
                ' already be carried in the sign of each net figure. With A_III 200, B_III -70 and
                ' C_III 20, "A_III+B_III+C_III" gives 150. All three keys are defined earlier in
                ' this branch.
                AddPozycjaRP("", "D", "D. Przepływy pieniężne netto, razem (A.III±B.III±C.III)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "A_III+B_III+C_III")
                ' E is a plain Kwota and is not derived from D by any formula here. It also has a
                ' child, E_1, but E is not typed Suma the way the other positions with children
                ' are.
                AddPozycjaRP("", "E", "E. Bilansowa zmiana stanu środków pieniężnych, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("E", "E_1", "– zmiana stanu środków pieniężnych z tytułu różnic kursowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                ' F is an entered opening balance. The Formula position G right after it reads F
                ' and D.
                AddPozycjaRP("", "F", "F. Środki pieniężne na początek okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                ' With F at 1000 and D at 150, "F+D" gives 1150. F and D are both added earlier,
                ' so the formula refers only to positions that already exist.
                AddPozycjaRP("", "G", "G. Środki pieniężne na koniec okresu (F±D), w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "F+D")
                ' G_1 hangs under a Formula position rather than a Suma. Like E_1, it is a
                ' breakdown line ("in which") under its parent, and no formula shown here reads
                ' it.
                AddPozycjaRP("G", "G_1", "– o ograniczonej możliwości dysponowania", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")

            ' The indirect layout changes only section A. Operating cash flow starts from net
            ' profit and then applies a Suma of adjustments, instead of listing receipts and
            ' expenses.
            Case eMetodaRachunkuPrzeplywow.Posrednia
                AddPozycjaRP("", "A", "A. Przepływy środków pieniężnych z działalności operacyjnej", CSFKrsBasePozycjaBRZR.eTypKwoty.BrakKwoty, "")
                ' Here A_I is an entered Kwota. In the direct branch the same key is a Suma of
                ' receipts. So the meaning of A_I, and of any formula using it, depends on which
                ' branch built the list.
                AddPozycjaRP("A", "A_I", "I. Zysk (strata) netto", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                ' A_II is a Suma with ten Kwota children, A_II_1 through A_II_10. The key suffix
                ' follows the printed item number, so the tenth child's key is A_II_10.
                AddPozycjaRP("A", "A_II", "II. Korekty razem", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("A_II", "A_II_1", "1. Amortyzacja", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_2", "2. Zyski (straty) z tytułu różnic kursowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_3", "3. Odsetki i udziały w zyskach (dywidendy)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_4", "4. Zysk (strata) z działalności inwestycyjnej", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_5", "5. Zmiana stanu rezerw", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_6", "6. Zmiana stanu zapasów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_7", "7. Zmiana stanu należności", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_8", "8. Zmiana stanu zobowiązań krótkoterminowych, z wyjątkiem pożyczek i kredytów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_9", "9. Zmiana stanu rozliczeń międzyokresowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("A_II", "A_II_10", "10. Inne korekty", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                ' This formula adds where the direct branch subtracts, "A_I+A_II" against
                ' "A_I-A_II", because A_II is reused here for adjustments. For example, with A_I
                ' at 120 and A_II at -20, the result is 100. Swapping the formulas between
                ' branches would flip the sign of the adjustments.
                AddPozycjaRP("A", "A_III", "III. Przepływy pieniężne netto z działalności operacyjnej (I+/–II)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "A_I+A_II")

                ' From this heading on, the investing section repeats the direct branch: the same
                ' keys, types and formula "B_I-B_II".
                AddPozycjaRP("", "B", "B. Przepływy środków pieniężnych z działalności inwestycyjnej", CSFKrsBasePozycjaBRZR.eTypKwoty.BrakKwoty, "")
                AddPozycjaRP("B", "B_I", "I. Wpływy", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_I", "B_I_1", "1. Zbycie wartości niematerialnych i prawnych oraz rzeczowych aktywów trwałych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I", "B_I_2", "2. Zbycie inwestycji w nieruchomości oraz wartości niematerialne i prawne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I", "B_I_3", "3. Z aktywów finansowych, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_I_3", "B_I_3_A", "a) w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I_3", "B_I_3_B", "b) w pozostałych jednostkach", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_1", "– zbycie aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_2", "– dywidendy i udziały w zyskach", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_3", "– spłata udzielonych pożyczek długoterminowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_4", "– odsetki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I_3_B", "B_I_3_B_5", "– inne wpływy z aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_I", "B_I_4", "4. Inne wpływy inwestycyjne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B", "B_II", "II. Wydatki", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_II", "B_II_1", "1. Nabycie wartości niematerialnych i prawnych oraz rzeczowych aktywów trwałych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_II", "B_II_2", "2. Inwestycje w nieruchomości oraz wartości niematerialne i prawne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_II", "B_II_3", "3. Na aktywa finansowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_II_3", "B_II_3_A", "a) w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_II_3", "B_II_3_B", "b) w pozostałych jednostkach", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("B_II_3_B", "B_II_3_B_1", "– nabycie aktywów finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_II_3_B", "B_II_3_B_2", "– udzielone pożyczki długoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B_II", "B_II_4", "4. Inne wydatki inwestycyjne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("B", "B_III", "III. Przepływy pieniężne netto z działalności inwestycyjnej (I–II)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "B_I-B_II")

                ' The financing section is again identical to the direct branch, including the
                ' nine expense lines and the formula "C_I-C_II".
                AddPozycjaRP("", "C", "C. Przepływy środków pieniężnych z działalności finansowej", CSFKrsBasePozycjaBRZR.eTypKwoty.BrakKwoty, "")
                AddPozycjaRP("C", "C_I", "I. Wpływy", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("C_I", "C_I_1", "1. Wpływy netto z wydania udziałów (emisji akcji) i innych instrumentów kapitałowych oraz dopłat do kapitału", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_I", "C_I_2", "2. Kredyty i pożyczki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_I", "C_I_3", "3. Emisja dłużnych papierów wartościowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_I", "C_I_4", "4. Inne wpływy finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C", "C_II", "II. Wydatki", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "")
                AddPozycjaRP("C_II", "C_II_1", "1. Nabycie udziałów (akcji) własnych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_2", "2. Dywidendy i inne wypłaty na rzecz właścicieli", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_3", "3. Inne, niż wypłaty na rzecz właścicieli, wydatki z tytułu podziału zysku", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_4", "4. Spłaty kredytów i pożyczek", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_5", "5. Wykup dłużnych papierów wartościowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_6", "6. Z tytułu innych zobowiązań finansowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_7", "7. Płatności zobowiązań z tytułu umów leasingu finansowego", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_8", "8. Odsetki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C_II", "C_II_9", "9. Inne wydatki finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("C", "C_III", "III. Przepływy pieniężne netto z działalności finansowej (I–II)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "C_I-C_II")

                ' D through G_1 repeat the direct branch. D still adds the three net figures, and
                ' G is still F plus D. Only A_III is computed differently feeding into D.
                AddPozycjaRP("", "D", "D. Przepływy pieniężne netto, razem (A.III±B.III±C.III)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "A_III+B_III+C_III")
                AddPozycjaRP("", "E", "E. Bilansowa zmiana stanu środków pieniężnych, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("E", "E_1", "– zmiana stanu środków pieniężnych z tytułu różnic kursowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("", "F", "F. Środki pieniężne na początek okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
                AddPozycjaRP("", "G", "G. Środki pieniężne na koniec okresu (F±D), w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "F+D")
                AddPozycjaRP("G", "G_1", "– o ograniczonej możliwości dysponowania", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "")
        End Select

        ' TypRP is assigned after the Select, so it records the layout that was built. If lTyp
        ' matches neither case, the Select adds no positions, but TypRP is still set to that
        ' value.
        TypRP = lTyp
    End Sub

End Class
End Namespace
