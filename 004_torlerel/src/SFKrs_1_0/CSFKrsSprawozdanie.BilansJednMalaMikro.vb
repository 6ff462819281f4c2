' Builds the fixed line items of a balance sheet in one of two layouts: a fuller one for small
' entities and a shorter one for micro entities. Each layout is built by repeated calls to
' AddPozycjaBilansu on this object. Each call passes the parent item's key (empty for a root), the
' side (A for assets, P for liabilities and equity), the item's own key, its printed label, an
' amount type of Suma or Kwota, and the position type, which is Stala for every item here. The
' calls are ordered so that each parent key is added before any item that names it. Each method
' ends by storing its layout in TypBilansu. Both methods reuse keys such as Aktywa_A for different
' items, so the meaning of a key depends on which method ran.
Namespace SFKrs_1_0
Partial Public Class CSFKrsSprawozdanie
    Inherits SFKrsBase.CSFKrsBaseObject

    ''' <summary>
    ''' Adds the small-entity layout: an assets tree and a liabilities tree, each reaching four
    ''' levels below its root. Each key is its parent key plus one segment, for example Aktywa,
    ''' Aktywa_B, Aktywa_B_II, Aktywa_B_II_A, Aktywa_B_II_A_1, so an item's position in the tree can
    ''' be read from its key alone.
    ''' </summary>
    Private Sub CreatePozycjeBilansJednMala()
        'AKTYWA
        Me.AddPozycjaBilansu("", eAktywaPasywa.A, "Aktywa", "Aktywa razem", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Section items A and B on both sides are marked Suma. The items directly under them are
        ' marked Kwota, even when they have children of their own.
        Me.AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_A", "A. Aktywa trwałe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_I", "I. Wartości niematerialne i prawne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Aktywa_A_II is a Kwota item, yet it is the parent of the next two calls. The same
        ' pattern recurs for Aktywa_A_IV, Aktywa_B_III, Pasywa_A_II, Pasywa_A_III, Pasywa_B_I,
        ' Pasywa_B_II and Pasywa_B_III.
        Me.AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_II", "II. Rzeczowe aktywa trwałe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_A_II", eAktywaPasywa.A, "Aktywa_A_II_1", "1. Środki trwałe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_A_II", eAktywaPasywa.A, "Aktywa_A_II_2", "2. Środki trwałe w budowie", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_III", "III. Należności długoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_IV", "IV. Inwestycje długoterminowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_A_IV", eAktywaPasywa.A, "Aktywa_A_IV_1", "1. Nieruchomości", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_A_IV", eAktywaPasywa.A, "Aktywa_A_IV_2", "2. Długoterminowe aktywa finansowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_A", eAktywaPasywa.A, "Aktywa_A_V", "V. Długoterminowe rozliczenia międzyokresowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        Me.AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_B", "B. Aktywa obrotowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        Me.AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_I", "I. Zapasy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_II", "II. Należności krótkoterminowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Unlike its Kwota parent Aktywa_B_II, this third-level item is marked Suma, as is its
        ' counterpart Pasywa_B_III_B on the other side. By their labels, both split into an
        ' up-to-12-months child and an over-12-months child.
        Me.AddPozycjaBilansu("Aktywa_B_II", eAktywaPasywa.A, "Aktywa_B_II_A", "a) z tytułu dostaw i usług, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_B_II_A", eAktywaPasywa.A, "Aktywa_B_II_A_1", "– do 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_B_II_A", eAktywaPasywa.A, "Aktywa_B_II_A_2", "– powyżej 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_III", "III. Inwestycje krótkoterminowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Aktywa_B_III_A is both a child of Aktywa_B_III and the parent of Aktywa_B_III_A_1. It
        ' must therefore be added between those two calls to keep each parent ahead of its
        ' children.
        Me.AddPozycjaBilansu("Aktywa_B_III", eAktywaPasywa.A, "Aktywa_B_III_A", "a) krótkoterminowe aktywa finansowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_B_III_A", eAktywaPasywa.A, "Aktywa_B_III_A_1", "– środki pieniężne w kasie i na rachunkach", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_IV", "IV. Krótkoterminowe rozliczenia międzyokresowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' C and D hang directly off the root, beside sections A and B. They are plain Kwota items
        ' with no children.
        Me.AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_C", "C. Należne wpłaty na kapitał (fundusz) podstawowy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_D", "D. Udziały (akcje) własne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        'PASYWA
        Me.AddPozycjaBilansu("", eAktywaPasywa.P, "Pasywa", "Pasywa razem", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' The liabilities tree starts from its own root key, Pasywa. Every item below it passes
        ' side P, so an item's side always matches the root its parent chain leads to.
        Me.AddPozycjaBilansu("Pasywa", eAktywaPasywa.P, "Pasywa_A", "A. Kapitał (fundusz) własny", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        Me.AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_I", "I. Kapitał (fundusz) podstawowy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_II", "II. Kapitał (fundusz) zapasowy, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_A_II", eAktywaPasywa.P, "Pasywa_A_II_1", "– nadwyżka wartości sprzedaży (wartości emisyjnej) nad wartością nominalną udziałów (akcji)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_III", "III. Kapitał (fundusz) z aktualizacji wyceny, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_A_III", eAktywaPasywa.P, "Pasywa_A_III_1", "– z tytułu aktualizacji wartości godziwej", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_IV", "IV. Pozostałe kapitały (fundusze) rezerwowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_V", "V. Zysk (strata) z lat ubiegłych", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_VI", "VI. Zysk (strata) netto", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_VII", "VII. Odpisy z zysku netto w ciągu roku obrotowego (wielkość ujemna)", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        Me.AddPozycjaBilansu("Pasywa", eAktywaPasywa.P, "Pasywa_B", "B. Zobowiązania i rezerwy na zobowiązania", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_I", "I. Rezerwy na zobowiązania, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B_I", eAktywaPasywa.P, "Pasywa_B_I_1", "– rezerwa na świadczenia emerytalne i podobne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_II", "II. Zobowiązania długoterminowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B_II", eAktywaPasywa.P, "Pasywa_B_II_1", "– z tytułu kredytów i pożyczek", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_III", "III. Zobowiązania krótkoterminowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Pasywa_B_III has three lettered children, a, b and c. Only b has children of its own.
        Me.AddPozycjaBilansu("Pasywa_B_III", eAktywaPasywa.P, "Pasywa_B_III_A", "a) z tytułu kredytów i pożyczek", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B_III", eAktywaPasywa.P, "Pasywa_B_III_B", "b) z tytułu dostaw i usług, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B_III_B", eAktywaPasywa.P, "Pasywa_B_III_B_1", "– do 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B_III_B", eAktywaPasywa.P, "Pasywa_B_III_B_2", "– powyżej 12 miesięcy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B_III", eAktywaPasywa.P, "Pasywa_B_III_C", "c) fundusze specjalne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_IV", "IV. Rozliczenia międzyokresowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Stores the small-entity layout marker as the last step, after every item above has been
        ' added.
        Me.TypBilansu = eTypSprawozdania.SprFinJednostkaMala
    End Sub

    ''' <summary>
    ''' Adds the micro-entity layout with the same root keys and lettered sections as the small
    ''' layout, but with at most two levels below each root. Only the two roots are Suma; every
    ''' other item is Kwota, including those with children.
    ''' </summary>
    Private Sub CreatePozycjeBilansJednMikro()
        'AKTYWA
        Me.AddPozycjaBilansu("", eAktywaPasywa.A, "Aktywa", "Aktywa", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Aktywa_A reuses the small layout's key, but here it is a single Kwota amount with no
        ' children. In the small layout, the same key is a Suma with five children.
        Me.AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_A", "A. Aktywa trwałe, w tym środki trwałe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        ' Children here take numeric suffixes directly under the letter, as in Aktywa_B_1, with no
        ' Roman-numeral level in between as in the small layout.
        Me.AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_B", "B. Aktywa obrotowe, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_1", "- zapasy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa_B", eAktywaPasywa.A, "Aktywa_B_2", "- należności krótkoterminowe", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_C", "C. Należne wpłaty na kapitał (fundusz) podstawowy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Aktywa", eAktywaPasywa.A, "Aktywa_D", "D. Udziały (akcje) własne", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)


        'PASYWA
        Me.AddPozycjaBilansu("", eAktywaPasywa.P, "Pasywa", "Pasywa", CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Pasywa_A has a single child here, where the small layout gives it seven Roman-numeral
        ' items.
        Me.AddPozycjaBilansu("Pasywa", eAktywaPasywa.P, "Pasywa_A", "A. Kapitał (fundusz) własny, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_A", eAktywaPasywa.P, "Pasywa_A_1", "- kapitał (fundusz) podstawowy", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa", eAktywaPasywa.P, "Pasywa_B", "B. Zobowiązania i rezerwy na zobowiązania, w tym:", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_1", "- rezerwy na zobowiązania", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)
        Me.AddPozycjaBilansu("Pasywa_B", eAktywaPasywa.P, "Pasywa_B_2", "- zobowiązania z tytułu kredytów i pożyczek", CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota, CSFKrsBasePozycjaBRZR.eTypPozycji.Stala)

        ' Stores the micro-entity layout marker as the last step, in the same order as the
        ' small-entity method.
        Me.TypBilansu = eTypSprawozdania.SprFinJednostkaMikro
    End Sub

End Class
End Namespace
