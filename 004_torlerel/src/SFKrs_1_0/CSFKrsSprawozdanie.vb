' Builds the fixed list of balance-sheet rows for the report type tagged SprFinJednostkaInna, as
' one partial piece of CSFKrsSprawozdanie. CreatePozycjeBilansJednInna makes 165 calls to
' AddPozycjaBilansu, 92 for the Aktywa tree and 73 for the Pasywa tree. Each call links a row to
' its parent by key, gives it a side, a key, a label, an amount type and a position type. The rows
' form two trees rooted at "Aktywa" and "Pasywa". Every parent is added before its children, and
' each group's rows follow their parent in a depth-first walk. Only after every row exists does
' the method set TypBilansu.
Imports torlerel.Sfinansowe.UKryteria
Imports torlerel.SFKrsBase
Imports SFCommon

Namespace SFKrs_1_0
Partial Public Class CSFKrsSprawozdanie
    Inherits CSFKrsBaseObject

#Region "Inicjalizacja pozycji formularza - jednostka inna"
    ''' <summary>
    ''' Adds every row in one pass with no branching, so the set and order of rows is the same on
    ''' every call. In each call the first argument is the parent key. It is either empty, for the
    ''' two roots, or a key already passed as the third argument of an earlier call. That puts a
    ''' parent ahead of all of its children. Nothing here checks whether rows already exist, so the
    ''' effect of calling this twice depends on AddPozycjaBilansu.
    ''' </summary>
    Private Sub CreatePozycjeBilansJednInna()
        ' Root of the assets tree: the empty parent key marks it as top level. Every later row
        ' with side eAktywaPasywa.A reaches this key through its chain of parent keys. It is typed
        ' Suma, like every row in this method that has its own Suma or Kwota children beneath it.
        AddPozycjaBilansu("", eAktywaPasywa.A, "Aktywa", "Aktywa razem", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_A", "A. Aktywa trwałe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_I", "I. Wartości niematerialne i prawne", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' First Kwota row: a leaf that holds an amount directly, with no rows added beneath it.
        ' The four siblings "Aktywa_A_I_1" to "_4" all share the parent "Aktywa_A_I", which is a
        ' Suma.
        AddPozycjaBilansu("Aktywa_A_I", eAktywaPasywa.A, "Aktywa_A_I_1", "1. Koszty zakończonych prac rozwojowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_I", eAktywaPasywa.A, "Aktywa_A_I_2", "2. Wartość firmy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_I", eAktywaPasywa.A, "Aktywa_A_I_3", "3. Inne wartości niematerialne i prawne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_I", eAktywaPasywa.A, "Aktywa_A_I_4", "4. Zaliczki na wartości niematerialne i prawne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' "Aktywa_A_II" is a Suma whose first child is itself a Suma. Sums here nest more than one
        ' level deep: root, then A, then II, then II_1, then the leaves a) to e).
        AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_II", "II. Rzeczowe aktywa trwałe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The children of "Aktywa_A_II_1" use letter segments A to E, matching the label prefixes
        ' a) to e). The numbered siblings "_2" and "_3" come only after all five lettered leaves.
        AddPozycjaBilansu("Aktywa_A_II", eAktywaPasywa.A, "Aktywa_A_II_1", "1. Środki trwałe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_II_1", eAktywaPasywa.A, "Aktywa_A_II_1_A", "a) grunty (w tym prawo użytkowania wieczystego gruntu)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_II_1", eAktywaPasywa.A, "Aktywa_A_II_1_B", "b) budynki, lokale, prawa do lokali i obiekty inżynierii lądowej i wodnej", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_II_1", eAktywaPasywa.A, "Aktywa_A_II_1_C", "c) urządzenia techniczne i maszyny", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_II_1", eAktywaPasywa.A, "Aktywa_A_II_1_D", "d) środki transportu", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_II_1", eAktywaPasywa.A, "Aktywa_A_II_1_E", "e) inne środki trwałe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The calls return to parent "Aktywa_A_II" once the "_1" group is done. This shows the
        ' depth-first order used throughout: a Suma row, then its whole subtree, then its next
        ' sibling.
        AddPozycjaBilansu("Aktywa_A_II", eAktywaPasywa.A, "Aktywa_A_II_2", "2. Środki trwałe w budowie", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_II", eAktywaPasywa.A, "Aktywa_A_II_3", "3. Zaliczki na środki trwałe w budowie", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Third child of "Aktywa_A": a Suma with three Kwota leaves, segments 1 to 3, and no
        ' deeper nesting.
        AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_III", "III. Należności długoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_III", eAktywaPasywa.A, "Aktywa_A_III_1", "1. Od jednostek powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_III", eAktywaPasywa.A, "Aktywa_A_III_2", "2. Od pozostałych jednostek, w których jednostka posiada zaangażowanie w kapitale", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_III", eAktywaPasywa.A, "Aktywa_A_III_3", "3. Od pozostałych jednostek", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' "Aktywa_A_IV" mixes child types. Items 1, 2 and 4 are Kwota leaves, while item 3 is a
        ' Suma that opens the deepest branch in the assets tree.
        AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_IV", "IV. Inwestycje długoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV", eAktywaPasywa.A, "Aktywa_A_IV_1", "1. Nieruchomości", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV", eAktywaPasywa.A, "Aktywa_A_IV_2", "2. Wartości niematerialne i prawne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Deepest chain in this method, traced by parent keys: "Aktywa" → "Aktywa_A" →
        ' "Aktywa_A_IV" → "Aktywa_A_IV_3" → "Aktywa_A_IV_3_A" → "Aktywa_A_IV_3_A_1". The last is
        ' five levels below the root.
        AddPozycjaBilansu("Aktywa_A_IV", eAktywaPasywa.A, "Aktywa_A_IV_3", "3. Długoterminowe aktywa finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Groups A, B and C under "Aktywa_A_IV_3" each hold four Kwota leaves with the same four
        ' labels. Only the group letter in the key tells them apart, so the keys stay distinct
        ' even though the labels repeat.
        AddPozycjaBilansu("Aktywa_A_IV_3", eAktywaPasywa.A, "Aktywa_A_IV_3_A", "a) w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_A", eAktywaPasywa.A, "Aktywa_A_IV_3_A_1", "– udziały lub akcje", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_A", eAktywaPasywa.A, "Aktywa_A_IV_3_A_2", "– inne papiery wartościowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_A", eAktywaPasywa.A, "Aktywa_A_IV_3_A_3", "– udzielone pożyczki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_A", eAktywaPasywa.A, "Aktywa_A_IV_3_A_4", "– inne długoterminowe aktywa finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Second of the three parallel groups. Its leaves are keyed "Aktywa_A_IV_3_B_1" to "_4"
        ' and carry the same labels as the A group.
        AddPozycjaBilansu("Aktywa_A_IV_3", eAktywaPasywa.A, "Aktywa_A_IV_3_B", "b) w pozostałych jednostkach, w których jednostka posiada zaangażowanie w kapitale", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_B", eAktywaPasywa.A, "Aktywa_A_IV_3_B_1", "– udziały lub akcje", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_B", eAktywaPasywa.A, "Aktywa_A_IV_3_B_2", "– inne papiery wartościowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_B", eAktywaPasywa.A, "Aktywa_A_IV_3_B_3", "– udzielone pożyczki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_B", eAktywaPasywa.A, "Aktywa_A_IV_3_B_4", "– inne długoterminowe aktywa finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Third parallel group, again four Kwota leaves with repeated labels and distinct keys.
        AddPozycjaBilansu("Aktywa_A_IV_3", eAktywaPasywa.A, "Aktywa_A_IV_3_C", "c) w pozostałych jednostkach", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_C", eAktywaPasywa.A, "Aktywa_A_IV_3_C_1", "– udziały lub akcje", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_C", eAktywaPasywa.A, "Aktywa_A_IV_3_C_2", "– inne papiery wartościowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_C", eAktywaPasywa.A, "Aktywa_A_IV_3_C_3", "– udzielone pożyczki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_IV_3_C", eAktywaPasywa.A, "Aktywa_A_IV_3_C_4", "– inne długoterminowe aktywa finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Item 4 of "Aktywa_A_IV" is added only after the whole "_3" subtree, which is 15 rows, so
        ' the siblings' numbering resumes here.
        AddPozycjaBilansu("Aktywa_A_IV", eAktywaPasywa.A, "Aktywa_A_IV_4", "4. Inne inwestycje długoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Last child of "Aktywa_A": a Suma over two Kwota leaves.
        AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_V", "V. Długoterminowe rozliczenia międzyokresowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_V", eAktywaPasywa.A, "Aktywa_A_V_1", "1. Aktywa z tytułu odroczonego podatku dochodowego", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_A_V", eAktywaPasywa.A, "Aktywa_A_V_2", "2. Inne rozliczenia międzyokresowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Second child of the assets root. Its subtree runs until the two direct Kwota children of
        ' the root at the end of the assets section.
        AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_B", "B. Aktywa obrotowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' A Suma over five Kwota leaves numbered 1 to 5, with no nesting below them.
        AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_I", "I. Zapasy", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_I", eAktywaPasywa.A, "Aktywa_B_I_1", "1. Materiały", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_I", eAktywaPasywa.A, "Aktywa_B_I_2", "2. Półprodukty i produkty w toku", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_I", eAktywaPasywa.A, "Aktywa_B_I_3", "3. Produkty gotowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_I", eAktywaPasywa.A, "Aktywa_B_I_4", "4. Towary", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_I", eAktywaPasywa.A, "Aktywa_B_I_5", "5. Zaliczki na dostawy i usługi", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' "Aktywa_B_II" has three Suma children. Each child opens with an "a)" Suma split into two
        ' Kwota leaves, keyed _A_1 and _A_2. A Kwota sibling follows each "a)" group. The same
        ' layout returns on the liabilities side under "Pasywa_B_III".
        AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_II", "II. Należności krótkoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II", eAktywaPasywa.A, "Aktywa_B_II_1", "1. Należności od jednostek powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Two-level split inside "Aktywa_B_II_1": the "a)" row is a Suma over two leaves, while
        ' the "b)" row that follows it is a plain Kwota.
        AddPozycjaBilansu("Aktywa_B_II_1", eAktywaPasywa.A, "Aktywa_B_II_1_A", "a) z tytułu dostaw i usług, o okresie spłaty:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_1_A", eAktywaPasywa.A, "Aktywa_B_II_1_A_1", "– do 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_1_A", eAktywaPasywa.A, "Aktywa_B_II_1_A_2", "– powyżej 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_1", eAktywaPasywa.A, "Aktywa_B_II_1_B", "b) inne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II", eAktywaPasywa.A, "Aktywa_B_II_2", "2. Należności od pozostałych jednostek, w których jednostka posiada zaangażowanie w kapitale", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_2", eAktywaPasywa.A, "Aktywa_B_II_2_A", "a) z tytułu dostaw i usług, o okresie spłaty:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_2_A", eAktywaPasywa.A, "Aktywa_B_II_2_A_1", "– do 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_2_A", eAktywaPasywa.A, "Aktywa_B_II_2_A_2", "– powyżej 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_2", eAktywaPasywa.A, "Aktywa_B_II_2_B", "b) inne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' "Aktywa_B_II_3" differs from its two siblings. After the "a)" Suma it has three Kwota
        ' rows, B to D, and then an optional detail row, so it ends up with five children.
        AddPozycjaBilansu("Aktywa_B_II", eAktywaPasywa.A, "Aktywa_B_II_3", "3. Należności od pozostałych jednostek", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_3", eAktywaPasywa.A, "Aktywa_B_II_3_A", "a) z tytułu dostaw i usług, o okresie spłaty:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_3_A", eAktywaPasywa.A, "Aktywa_B_II_3_A_1", "– do 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_3_A", eAktywaPasywa.A, "Aktywa_B_II_3_A_2", "– powyżej 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_3", eAktywaPasywa.A, "Aktywa_B_II_3_B", "b) z tytułu podatków, dotacji, ceł, ubezpieczeń społecznych i zdrowotnych oraz innych tytułów publicznoprawnych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_3", eAktywaPasywa.A, "Aktywa_B_II_3_C", "c) inne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_II_3", eAktywaPasywa.A, "Aktywa_B_II_3_D", "d) dochodzone na drodze sądowej", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' An optional detail row: key "PozycjaUszczegolawiajaca_5", an empty label, and type
        ' Opcjonalna. Every Opcjonalna row in this method has an empty label and a key that does
        ' not follow the parent-plus-segment pattern.
        AddPozycjaBilansu("Aktywa_B_II_3", eAktywaPasywa.A, "PozycjaUszczegolawiajaca_5", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

        ' Third child of "Aktywa_B". Its item 1 is a Suma over three lettered Suma groups, and
        ' item 2 is a single Kwota.
        AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_III", "III. Inwestycje krótkoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III", eAktywaPasywa.A, "Aktywa_B_III_1", "1. Krótkoterminowe aktywa finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Groups A and B under "Aktywa_B_III_1" repeat the four-leaf layout of the long-term
        ' groups. The key prefix "Aktywa_B_III_1" keeps them apart from the "Aktywa_A_IV_3" rows
        ' that carry the same labels.
        AddPozycjaBilansu("Aktywa_B_III_1", eAktywaPasywa.A, "Aktywa_B_III_1_A", "a) w jednostkach powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_A", eAktywaPasywa.A, "Aktywa_B_III_1_A_1", "– udziały lub akcje", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_A", eAktywaPasywa.A, "Aktywa_B_III_1_A_2", "– inne papiery wartościowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_A", eAktywaPasywa.A, "Aktywa_B_III_1_A_3", "– udzielone pożyczki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_A", eAktywaPasywa.A, "Aktywa_B_III_1_A_4", "– inne krótkoterminowe aktywa finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1", eAktywaPasywa.A, "Aktywa_B_III_1_B", "b) w pozostałych jednostkach", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_B", eAktywaPasywa.A, "Aktywa_B_III_1_B_1", "– udziały lub akcje", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_B", eAktywaPasywa.A, "Aktywa_B_III_1_B_2", "– inne papiery wartościowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_B", eAktywaPasywa.A, "Aktywa_B_III_1_B_3", "– udzielone pożyczki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_B", eAktywaPasywa.A, "Aktywa_B_III_1_B_4", "– inne krótkoterminowe aktywa finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Group C has three leaves instead of four, keyed _C_1 to _C_3.
        AddPozycjaBilansu("Aktywa_B_III_1", eAktywaPasywa.A, "Aktywa_B_III_1_C", "c) Środki pieniężne i inne aktywa pieniężne", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_C", eAktywaPasywa.A, "Aktywa_B_III_1_C_1", "– środki pieniężne w kasie i na rachunkach", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_C", eAktywaPasywa.A, "Aktywa_B_III_1_C_2", "– inne środki pieniężne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa_B_III_1_C", eAktywaPasywa.A, "Aktywa_B_III_1_C_3", "– inne aktywa pieniężne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Item 2 of "Aktywa_B_III" follows the whole "_1" subtree, which is 14 rows.
        AddPozycjaBilansu("Aktywa_B_III", eAktywaPasywa.A, "Aktywa_B_III_2", "2. Inne inwestycje krótkoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Last child of "Aktywa_B". Its three children all use the key "PozycjaUszczegolawiajaca".
        AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_IV", "IV. Krótkoterminowe rozliczenia międzyokresowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' This row has the key "PozycjaUszczegolawiajaca" yet is typed Stala and carries a
        ' numbered label. It is the only such key used with Stala here.
        AddPozycjaBilansu("Aktywa_B_IV", eAktywaPasywa.A, "PozycjaUszczegolawiajaca", "1. Inne krótkoterminowe rozliczenia międzyokresowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' This call and the next reuse the exact key of the row above under the same parent. The
        ' three rows under "Aktywa_B_IV" share a key and differ only in label and position type,
        ' so a lookup by key alone cannot single one out.
        AddPozycjaBilansu("Aktywa_B_IV", eAktywaPasywa.A, "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaBilansu("Aktywa_B_IV", eAktywaPasywa.A, "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

        ' Items C and D are Kwota rows placed straight under the root. The root "Aktywa" therefore
        ' has four children: two Suma (A, B) and two Kwota (C, D).
        AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_C", "C. Należne wpłaty na kapitał (fundusz) podstawowy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_D", "D. Udziały (akcje) własne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


        ' Root of the liabilities tree, again marked by an empty parent key. Every row from here
        ' to the end passes eAktywaPasywa.P.
        AddPozycjaBilansu("", eAktywaPasywa.P, "Pasywa", "Pasywa razem", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa", eAktywaPasywa.P, "Pasywa_A", "A. Kapitał (fundusz) własny", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' "Pasywa_A_I" is typed Kwota, yet four optional detail rows are added beneath it. A Kwota
        ' row can still have children in this method.
        AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_I", "I. Kapitał (fundusz) podstawowy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Four identical calls: same parent, key "PozycjaUszczegolawiajaca", empty label and
        ' Opcjonalna. Only their order tells them apart.
        AddPozycjaBilansu("Pasywa_A_I", eAktywaPasywa.P, "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaBilansu("Pasywa_A_I", eAktywaPasywa.P, "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaBilansu("Pasywa_A_I", eAktywaPasywa.P, "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaBilansu("Pasywa_A_I", eAktywaPasywa.P, "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        ' Items II, III and IV of "Pasywa_A" carry "w tym:" labels and are typed Kwota, not Suma.
        ' Each still has Kwota rows beneath it, so in this tree having children does not by itself
        ' make a row a Suma.
        AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_II", "II. Kapitał (fundusz) zapasowy, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_A_II", eAktywaPasywa.P, "Pasywa_A_II_1", "- nadwyżka wartości sprzedaży (wartości emisyjnej) nad wartością nominalną udziałów (akcji)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Two optional rows share the key "PozycjaUszczegolawiajaca_2". They follow the one fixed
        ' breakdown row "Pasywa_A_II_1".
        AddPozycjaBilansu("Pasywa_A_II", eAktywaPasywa.P, "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaBilansu("Pasywa_A_II", eAktywaPasywa.P, "PozycjaUszczegolawiajaca_2", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        ' A single fixed breakdown row under a Kwota parent, with no optional rows.
        AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_III", "III. Kapitał (fundusz) z aktualizacji wyceny, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_A_III", eAktywaPasywa.P, "Pasywa_A_III_1", "– z tytułu aktualizacji wartości godziwej", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Two fixed breakdown rows, "Pasywa_A_IV_1" and "_2", under a Kwota parent.
        AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_IV", "IV. Pozostałe kapitały (fundusze) rezerwowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_A_IV", eAktywaPasywa.P, "Pasywa_A_IV_1", "– tworzone zgodnie z umową (statutem) spółki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_A_IV", eAktywaPasywa.P, "Pasywa_A_IV_2", "– na udziały (akcje) własne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Items V, VI and VII are childless Kwota rows. The label of VII describes a negative
        ' amount, but these calls pass no sign or other flag that would enforce it.
        AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_V", "V. Zysk (strata) z lat ubiegłych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_VI", "VI. Zysk (strata) netto", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_VII", "VII. Odpisy z zysku netto w ciągu roku obrotowego (wielkość ujemna)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa", eAktywaPasywa.P, "Pasywa_B", "B. Zobowiązania i rezerwy na zobowiązania", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Item 1 is a Kwota leaf. Items 2 and 3 are each a Suma over two Kwota leaves.
        AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_I", "I. Rezerwy na zobowiązania", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_I", eAktywaPasywa.P, "Pasywa_B_I_1", "1. Rezerwa z tytułu odroczonego podatku dochodowego", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_I", eAktywaPasywa.P, "Pasywa_B_I_2", "2. Rezerwa na świadczenia emerytalne i podobne", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_I_2", eAktywaPasywa.P, "Pasywa_B_I_2_1", "– długoterminowa", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_I_2", eAktywaPasywa.P, "Pasywa_B_I_2_2", "– krótkoterminowa", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_I", eAktywaPasywa.P, "Pasywa_B_I_3", "3. Pozostałe rezerwy", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_I_3", eAktywaPasywa.P, "Pasywa_B_I_3_1", "– długoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_I_3", eAktywaPasywa.P, "Pasywa_B_I_3_2", "– krótkoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Items 1 and 2 are leaves. Item 3 is a Suma over five lettered Kwota leaves, A to E.
        AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_II", "II. Zobowiązania długoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_II", eAktywaPasywa.P, "Pasywa_B_II_1", "1. Wobec jednostek powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_II", eAktywaPasywa.P, "Pasywa_B_II_2", "2. Wobec pozostałych jednostek, w których jednostka posiada zaangażowanie w kapitale", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_II", eAktywaPasywa.P, "Pasywa_B_II_3", "3. Wobec pozostałych jednostek", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_II_3", eAktywaPasywa.P, "Pasywa_B_II_3_A", "a) kredyty i pożyczki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_II_3", eAktywaPasywa.P, "Pasywa_B_II_3_B", "b) z tytułu emisji dłużnych papierów wartościowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_II_3", eAktywaPasywa.P, "Pasywa_B_II_3_C", "c) inne zobowiązania finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_II_3", eAktywaPasywa.P, "Pasywa_B_II_3_D", "d) zobowiązania wekslowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_II_3", eAktywaPasywa.P, "Pasywa_B_II_3_E", "e) inne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Mirrors "Aktywa_B_II": items 1 and 2 each contain an "a)" Suma split into two leaves
        ' plus a "b)" Kwota.
        AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_III", "III. Zobowiązania krótkoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III", eAktywaPasywa.P, "Pasywa_B_III_1", "1. Zobowiązania wobec jednostek powiązanych", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_1", eAktywaPasywa.P, "Pasywa_B_III_1_A", "a) z tytułu dostaw i usług, o okresie wymagalności:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_1_A", eAktywaPasywa.P, "Pasywa_B_III_1_A_1", "– do 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_1_A", eAktywaPasywa.P, "Pasywa_B_III_1_A_2", "– powyżej 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_1", eAktywaPasywa.P, "Pasywa_B_III_1_B", "b) inne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III", eAktywaPasywa.P, "Pasywa_B_III_2", "2. Zobowiązania wobec pozostałych jednostek, w których jednostka posiada zaangażowanie w kapitale", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_2", eAktywaPasywa.P, "Pasywa_B_III_2_A", "a) z tytułu dostaw i usług, o okresie wymagalności:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_2_A", eAktywaPasywa.P, "Pasywa_B_III_2_A_1", "– do 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_2_A", eAktywaPasywa.P, "Pasywa_B_III_2_A_2", "– powyżej 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_2", eAktywaPasywa.P, "Pasywa_B_III_2_B", "b) inne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' "Pasywa_B_III_3" has nine lettered children, A to I. Only D is a Suma, with two leaves.
        ' Three optional rows follow them, for twelve direct children in all.
        AddPozycjaBilansu("Pasywa_B_III", eAktywaPasywa.P, "Pasywa_B_III_3", "3. Zobowiązania wobec pozostałych jednostek", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "Pasywa_B_III_3_A", "a) kredyty i pożyczki", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "Pasywa_B_III_3_B", "b) z tytułu emisji dłużnych papierów wartościowych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "Pasywa_B_III_3_C", "c) inne zobowiązania finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The two-leaf "a)"-style split appears here at letter D. The keys are _D_1 and _D_2,
        ' following the segment letter rather than a fixed "A".
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "Pasywa_B_III_3_D", "d) z tytułu dostaw i usług, o okresie wymagalności:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3_D", eAktywaPasywa.P, "Pasywa_B_III_3_D_1", "– do 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3_D", eAktywaPasywa.P, "Pasywa_B_III_3_D_2", "– powyżej 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "Pasywa_B_III_3_E", "e) zaliczki otrzymane na dostawy i usługi", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "Pasywa_B_III_3_F", "f) zobowiązania wekslowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "Pasywa_B_III_3_G", "g) z tytułu podatków, ceł, ubezpieczeń społecznych i zdrowotnych oraz innych tytułów publicznoprawnych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "Pasywa_B_III_3_H", "h) z tytułu wynagrodzeń", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "Pasywa_B_III_3_I", "i) inne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Three optional rows, all keyed "PozycjaUszczegolawiajaca_10", appended after the fixed
        ' lettered children of the same parent.
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "PozycjaUszczegolawiajaca_10", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "PozycjaUszczegolawiajaca_10", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaBilansu("Pasywa_B_III_3", eAktywaPasywa.P, "PozycjaUszczegolawiajaca_10", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

        ' A Kwota row with a "w tym:" label. Its children below are the only ones of their amount
        ' type.
        AddPozycjaBilansu("Pasywa_B_III", eAktywaPasywa.P, "Pasywa_B_III_4", "4. Fundusze specjalne, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The three optional rows here use KwotaNieSumuj. No other row in this method has that
        ' amount type; every other optional row uses Kwota.
        AddPozycjaBilansu("Pasywa_B_III_4", eAktywaPasywa.P, "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.KwotaNieSumuj, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaBilansu("Pasywa_B_III_4", eAktywaPasywa.P, "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.KwotaNieSumuj, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        AddPozycjaBilansu("Pasywa_B_III_4", eAktywaPasywa.P, "PozycjaUszczegolawiajaca", "", CSFKrsBasePozycjaBRZR.eTypKwoty.KwotaNieSumuj, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)
        ' Last section of "Pasywa_B": a Kwota leaf, a Suma with two leaves, and then one optional
        ' row.
        AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_IV", "IV. Rozliczenia międzyokresowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_IV", eAktywaPasywa.P, "Pasywa_B_IV_1", "1. Ujemna wartość firmy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_IV", eAktywaPasywa.P, "Pasywa_B_IV_2", "2. Inne rozliczenia międzyokresowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_IV_2", eAktywaPasywa.P, "Pasywa_B_IV_2_1", "– długoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        AddPozycjaBilansu("Pasywa_B_IV_2", eAktywaPasywa.P, "Pasywa_B_IV_2_2", "– krótkoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' The optional row "PozycjaUszczegolawiajaca_3" is added after the "_2" subtree. It is the
        ' last row this method creates.
        AddPozycjaBilansu("Pasywa_B_IV", eAktywaPasywa.P, "PozycjaUszczegolawiajaca_3", "", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna)

        ' Set last, after every row has been added. It records which report variant this instance
        ' now holds, namely the one built here.
        TypBilansu = eTypSprawozdania.SprFinJednostkaInna
    End Sub
#End Region

End Class
End Namespace
