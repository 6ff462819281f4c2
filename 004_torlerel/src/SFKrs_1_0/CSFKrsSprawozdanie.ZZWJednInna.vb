' Builds the fixed set of positions for the statement of changes in equity in its JednostkaInna
' variant, through a single ordered run of AddPozycjaZZW calls. Each call passes a parent code,
' the position's own code, its printed label, an amount kind (Kwota, Suma or Formula), a formula
' string, and Stala or Opcjonalna. Formula strings name other positions by code with + and -, and
' may name positions added later in the run, such as IA_1_1 naming IA_1_1_A. Parents are always
' added before their children here. The run ends by recording which statement variant was built.
Imports torlerel.SFKrsBase

Namespace SFKrs_1_0
Partial Public Class CSFKrsSprawozdanie
    Inherits CSFKrsBaseObject

    ''' <summary>
    ''' Takes no input and only adds positions and sets TypZZW, so the codes, parent links and
    ''' formula strings below are the whole contract. Any code renamed here must also be renamed in
    ''' every formula that mentions it, including the closing total II.
    ''' </summary>
    Private Sub CreatePozycjeZZWJednInna()

        ' Top-level positions pass an empty parent code. Roman-numeral codes I, IA, II and III sit
        ' at that root level.
        AddPozycjaZZW("", "I", "I. Kapitał (fundusz) własny na początek okresu (BO)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Both adjustments are plain entered amounts under I. Neither has a formula of its own;
        ' they matter only because IA adds them.
        AddPozycjaZZW("I", "I_1", "– zmiany przyjętych zasad (polityki) rachunkowości", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("I", "I_2", "– korekty błędów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Opening equity after adjustments is a plain sum, so adjustments carry their own sign.
        ' For example, I=100, I_1=5 and I_2=-2 give IA=103. IA is the parent of blocks 1 to 6, but
        ' II does not reference IA itself.
        AddPozycjaZZW("", "IA", "A. Kapitał (fundusz) własny na początek okresu (BO), po korektach", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "I+I_1+I_2", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Each of the first four capital blocks follows one pattern. There is an opening amount X,
        ' a change X_1 computed as X_1_A-X_1_B, and a closing amount X_2 computed as X+X_1.
        AddPozycjaZZW("IA", "IA_1", "1. Kapitał (fundusz) podstawowy na początek okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The change is increases minus decreases. With IA_1_1_A=20 and IA_1_1_B=5, IA_1_1 is 15.
        ' This formula names codes that are only added on the next lines.
        AddPozycjaZZW("IA_1", "IA_1_1", "1.1. Zmiany kapitału (funduszu) podstawowego", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_1_1_A-IA_1_1_B", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' This is a Suma node with an empty formula. It is the first operand of IA_1_1, and its
        ' children are one fixed Kwota item followed by optional detail slots.
        AddPozycjaZZW("IA_1_1", "IA_1_1_A", "a) zwiększenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_1_1_A", "IA_1_1_A_1", "– wydania udziałów (emisji akcji)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The eight calls that follow are identical: same parent, same code
        ' PozycjaUszczegolawiajaca_2, empty label, Opcjonalna. Only the number of calls
        ' distinguishes the slots, so adding or removing a line changes how many times this code
        ' is registered under IA_1_1_A.
        AddPozycjaZZW("IA_1_1_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        ' This is the decrease side, which IA_1_1 subtracts. Amounts entered here should therefore
        ' be positive to lower the capital.
        AddPozycjaZZW("IA_1_1", "IA_1_1_B", "b) zmniejszenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_1_1_B", "IA_1_1_B_1", "– umorzenia udziałów (akcji)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_1_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_1_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        ' The closing amount is the opening amount plus the net change. With IA_1=50 and IA_1_1=15
        ' it gives 65, and II uses this value.
        AddPozycjaZZW("IA_1", "IA_1_2", "1.2. Kapitał (fundusz) podstawowy na koniec okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_1+IA_1_1", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Block 2 repeats the block 1 pattern with codes IA_2, IA_2_1 and IA_2_2.
        AddPozycjaZZW("IA", "IA_2", "2. Kapitał (fundusz) zapasowy na początek okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_2", "IA_2_1", "2.1. Zmiany kapitału (funduszu) zapasowego", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_2_1_A-IA_2_1_B", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_2_1", "IA_2_1_A", "a) zwiększenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Block 2 has three fixed increase items instead of one, followed by six optional slots
        ' coded PozycjaUszczegolawiajaca_4.
        AddPozycjaZZW("IA_2_1_A", "IA_2_1_A_1", "– emisji akcji powyżej wartości nominalnej", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_2_1_A", "IA_2_1_A_2", "– podziału zysku (ustawowo)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_2_1_A", "IA_2_1_A_3", "– podziału zysku (ponad wymaganą ustawowo minimalną wartość)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' These optional slots use a different code suffix (_4) from the decrease slots below
        ' (_2). Each group's code is fixed per parent.
        AddPozycjaZZW("IA_2_1_A", "PozycjaUszczegolawiajaca_4", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1_A", "PozycjaUszczegolawiajaca_4", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1_A", "PozycjaUszczegolawiajaca_4", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1_A", "PozycjaUszczegolawiajaca_4", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1_A", "PozycjaUszczegolawiajaca_4", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1_A", "PozycjaUszczegolawiajaca_4", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1", "IA_2_1_B", "b) zmniejszenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_2_1_B", "IA_2_1_B_1", "– pokrycia straty", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Five optional decrease slots follow the single fixed item IA_2_1_B_1.
        AddPozycjaZZW("IA_2_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_2_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        ' IA_2_2 is IA_2+IA_2_1 and is one of the six terms summed into II.
        AddPozycjaZZW("IA_2", "IA_2_2", "2.2. Stan kapitału (funduszu) zapasowego na koniec okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_2+IA_2_1", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Block 3 follows the same opening, change, closing pattern with codes IA_3, IA_3_1 and
        ' IA_3_2.
        AddPozycjaZZW("IA", "IA_3", "3. Kapitał (fundusz) z aktualizacji wyceny na początek okresu – zmiany przyjętych zasad (polityki) rachunkowości", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_3", "IA_3_1", "3.1. Zmiany kapitału (funduszu) z aktualizacji wyceny", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_3_1_A-IA_3_1_B", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_3_1", "IA_3_1_A", "a) zwiększenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The increase side of block 3 has no fixed item, only three optional slots coded
        ' PozycjaUszczegolawiajaca without a suffix.
        AddPozycjaZZW("IA_3_1_A", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_3_1_A", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_3_1_A", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_3_1", "IA_3_1_B", "b) zmniejszenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_3_1_B", "IA_3_1_B_1", "– zbycia środków trwałych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_3_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_3_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_3_1_B", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        ' IA_3_2 is IA_3+IA_3_1 and feeds II.
        AddPozycjaZZW("IA_3", "IA_3_2", "3.2. Kapitał (fundusz) z aktualizacji wyceny na koniec okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_3+IA_3_1", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' In block 4 both the increase side and the decrease side consist only of three unsuffixed
        ' optional slots each.
        AddPozycjaZZW("IA", "IA_4", "4. Pozostałe kapitały (fundusze) rezerwowe na początek okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_4", "IA_4_1", "4.1. Zmiany pozostałych kapitałów (funduszy) rezerwowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_4_1_A-IA_4_1_B", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_4_1", "IA_4_1_A", "a) zwiększenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_4_1_A", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_4_1_A", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_4_1_A", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_4_1", "IA_4_1_B", "b) zmniejszenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_4_1_B", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_4_1_B", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_4_1_B", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_4", "IA_4_2", "4.2. Pozostałe kapitały (fundusze) rezerwowe na koniec okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_4+IA_4_1", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Block 5 has a different layout from blocks 1 to 4. Profit and loss from prior years are
        ' tracked in separate chains, and the block nets them only at IA_5_7. IA_5 itself is an
        ' entered amount that no formula here references.
        AddPozycjaZZW("IA", "IA_5", "5. Zysk (strata) z lat ubiegłych na początek okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The opening prior-year profit is entered as a plain amount. Its two adjustments are
        ' children of IA_5_1 in the tree, but they are only summed at IA_5_2.
        AddPozycjaZZW("IA_5", "IA_5_1", "1. Zysk z lat ubiegłych na początek okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_1", "IA_5_1_1", "– zmiany przyjętych zasad (polityki) rachunkowości", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_1", "IA_5_1_2", "– korekty błędów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Tree nesting and formulas are independent. IA_5_2 is a sibling of IA_5_1, yet it adds
        ' IA_5_1's children. For example, 40+0+(-3) gives 37.
        AddPozycjaZZW("IA_5", "IA_5_2", "2. Zysk z lat ubiegłych na początek okresu, po korektach", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_5_1+IA_5_1_1+IA_5_1_2", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Here the increase and decrease nodes hang directly under IA_5_2. No intermediate change
        ' node exists, unlike the X_1 nodes in blocks 1 to 4.
        AddPozycjaZZW("IA_5_2", "IA_5_2_A", "a) zwiększenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_2_A", "IA_5_2_A_1", "– podziału zysku z lat ubiegłych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_2_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_2_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_2_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_2", "IA_5_2_B", "b) zmniejszenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_2_B", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_2_B", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_2_B", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        ' The closing prior-year profit is the adjusted opening value plus increases minus
        ' decreases. For example, 37+10-4 gives 43.
        AddPozycjaZZW("IA_5", "IA_5_3", "3. Zysk z lat ubiegłych na koniec okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_5_2+IA_5_2_A-IA_5_2_B", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The loss chain mirrors the profit chain. Loss amounts are entered as positive values
        ' here because IA_5_7 subtracts them.
        AddPozycjaZZW("IA_5", "IA_5_4", "4. Strata z lat ubiegłych na początek okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_4", "IA_5_4_1", "– zmiany przyjętych zasad (polityki) rachunkowości", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_4", "IA_5_4_2", "– korekty błędów", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The adjusted opening loss is IA_5_4 plus both adjustments. It has the same shape as
        ' IA_5_2.
        AddPozycjaZZW("IA_5", "IA_5_5", "5. Strata z lat ubiegłych na początek okresu, po korektach", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_5_4+IA_5_4_1+IA_5_4_2", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_5", "IA_5_5_A", "a) zwiększenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_5_A", "IA_5_5_A_1", "– przeniesienia straty z lat ubiegłych do pokrycia", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_5_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_5_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_5_A", "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_5", "IA_5_5_B", "b) zmniejszenie (z tytułu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_5_5_B", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_5_B", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaZZW("IA_5_5_B", "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        ' The closing prior-year loss is computed like IA_5_3. For example, 12+3-5 gives 10.
        AddPozycjaZZW("IA_5", "IA_5_6", "6. Strata z lat ubiegłych na koniec okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_5_5+IA_5_5_A-IA_5_5_B", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Net prior-year result is profit minus loss. With IA_5_3=43 and IA_5_6=10 it gives 33,
        ' and this is the only block 5 value that II uses.
        AddPozycjaZZW("IA_5", "IA_5_7", "7. Zysk (strata) z lat ubiegłych na koniec okresu", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_5_3-IA_5_6", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' The net result subtracts both the net loss and the deductions from profit. For example,
        ' A=30, B=0 and C=5 give 25.
        AddPozycjaZZW("IA", "IA_6", "6. Wynik netto", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_6_A-IA_6_B-IA_6_C", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_6", "IA_6_A", "a) zysk netto", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_6", "IA_6_B", "b) strata netto", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaZZW("IA_6", "IA_6_C", "c) odpisy z zysku", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Closing equity adds the six block results. Opening balances enter only through each
        ' block's own formula, never through IA. For example, 65+20+0+10+33+25 gives 153.
        AddPozycjaZZW("", "II", "II. Kapitał (fundusz) własny na koniec okresu (BZ)", CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, "IA_1_2+IA_2_2+IA_3_2+IA_4_2+IA_5_7+IA_6", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Equity after the proposed profit distribution is an entered amount, not derived from II.
        AddPozycjaZZW("", "III", "III. Kapitał (fundusz) własny, po uwzględnieniu proponowanego podziału zysku (pokrycia straty)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, "", CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Records that the positions just built belong to the JednostkaInna variant.
        TypZZW = eTypZZW.JednostkaInna

    End Sub


End Class
End Namespace
