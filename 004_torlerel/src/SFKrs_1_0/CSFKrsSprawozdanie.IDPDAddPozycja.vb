Imports torlerel.SFKrsBase
Namespace SFKrs_1_0
Partial Public Class CSFKrsSprawozdanie
    Inherits CSFKrsBaseObject

    ''' <summary>
    ''' Builds the tax-base reconciliation rows. Each AddPozycjaIDPD result is discarded, so a
    ''' parent row must be added before the rows that name it as parent; otherwise those rows are
    ''' left out without any error. A variant other than Prosty or Rozszerzony adds no rows but
    ''' still sets TypIDPD below. Nothing here clears PozycjeIDPD, so a second call adds every row
    ''' again.
    ''' </summary>
    Private Sub CreatePozycjeIDPD(ByVal lWariantIDPD As eWariantIDPD)
        ' Both variants add the top-level rows P_ID_1 to P_ID_11 in the same order. Only
        ' Rozszerzony also adds rows beneath them, so the variant decides whether PozycjeIDPD ends
        ' up as a flat list or as a two-level tree.
        Select Case lWariantIDPD
            ' Prosty makes eleven calls, each with an empty parent and the default row type Stala.
            ' No row from this variant is switched to Opcjonalna, and none keeps ", w tym:" in its
            ' label, because nothing is added under it.
            Case eWariantIDPD.Prosty
                ' An empty parent symbol sends the row straight to the top level of PozycjeIDPD.
                ' This call can never fail on a missing parent, whatever was added before it.
                AddPozycjaIDPD("", "P_ID_1",
                               "A. Zysk (strata) brutto za dany rok")
                AddPozycjaIDPD("", "P_ID_2",
                               "B. Przychody zwolnione z opodatkowania (trwałe różnice pomiędzy zyskiem/stratą dla celów rachunkowych a dochodem/stratą dla celów podatkowych)")
                AddPozycjaIDPD("", "P_ID_3",
                               "C. Przychody niepodlegające opodatkowania w roku bieżącym")
                AddPozycjaIDPD("", "P_ID_4",
                               "D. Przychody podlegające opodatkowania w roku bieżącym, ujęte w księgach rachunkowych lat ubiegłych")
                AddPozycjaIDPD("", "P_ID_5",
                               "E. Koszty niestanowiące kosztów uzyskania przychodów (trwałe różnice pomiędzy zyskiem/stratą dla celów rachunkowych a dochodem/stratą dla celów podatkowych)")
                AddPozycjaIDPD("", "P_ID_6",
                               "F. Koszty nieuznawane za koszty uzyskania przychodów w bieżącym roku")
                AddPozycjaIDPD("", "P_ID_7",
                               "G. Koszty uznawane za koszty uzyskania przychodów w roku bieżącym ujęte w księgach lat ubiegłych")
                AddPozycjaIDPD("", "P_ID_8",
                               "H. Strata z lat ubiegłych")
                AddPozycjaIDPD("", "P_ID_9",
                               "I. Inne zmiany podstawy opodatkowania")
                AddPozycjaIDPD("", "P_ID_10",
                               "J. Podstawa opodatkowania podatkiem dochodowym")
                AddPozycjaIDPD("", "P_ID_11",
                               "K. Podatek dochodowy")
            Case eWariantIDPD.Rozszerzony
                ' A has no child rows in either variant, so its label and its call are the same as
                ' in Prosty.
                AddPozycjaIDPD("", "P_ID_1",
                               "A. Zysk (strata) brutto za dany rok")
                ' The label of each parent that receives children ends with ", w tym:". This only
                ' changes Nazwa; the symbol P_ID_2 is the same as in Prosty, and the child rows
                ' below find their parent through that symbol.
                AddPozycjaIDPD("", "P_ID_2",
                               "B. Przychody zwolnione z opodatkowania (trwałe różnice pomiędzy zyskiem/stratą dla celów rachunkowych a dochodem/stratą dla celów podatkowych), w tym:")
                ' User rows have an empty name and all share the symbol "PozycjaUzytkownika".
                ' Because their type is not Stala, AddPozycjaIDPD makes them Opcjonalna.
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                ' A group offers exactly as many user slots as there are repeated calls. Adding or
                ' removing one of these lines changes that number, because no count is kept
                ' anywhere else in this method.
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_2", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                ' Per its label, this row holds the combined total of differences below 20 000 zł.
                AddPozycjaIDPD("P_ID_2", "Pozostale", "Pozostale (łącznie różnice o wartościach niższych niż 20 000 zł)", CSFKrsBasePozycjaBRZR.eTypIDPD.Pozostale)
                ' P_ID_3 must reach the top level before its children below it, because
                ' AddPozycjaIDPD looks the parent up at the moment each child is added. If this
                ' call moved after the block below, all eleven C rows would be dropped without an
                ' error.
                AddPozycjaIDPD("", "P_ID_3",
                               "C. Przychody niepodlegające opodatkowania w roku bieżącym, w tym:")
                ' Every child names a top-level P_ID symbol as its parent and never names
                ' PozycjaUzytkownika. The symbol that all user rows share is therefore never used
                ' for a parent lookup in this method.
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_3", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                ' The Pozostale row has type Pozostale, not Stala, so AddPozycjaIDPD also makes it
                ' Opcjonalna. It is added after the ten user rows of its group, as in every group
                ' that has one.
                AddPozycjaIDPD("P_ID_3", "Pozostale", "Pozostale (łącznie różnice o wartościach niższych niż 20 000 zł)", CSFKrsBasePozycjaBRZR.eTypIDPD.Pozostale)
                ' D follows the same layout as B and C: the parent first, then ten PozUzPodstPr
                ' user rows, then one Pozostale row.
                AddPozycjaIDPD("", "P_ID_4",
                               "D. Przychody podlegające opodatkowania w roku bieżącym, ujęte w księgach rachunkowych lat ubiegłych, w tym:")
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_4", "Pozostale", "Pozostale (łącznie różnice o wartościach niższych niż 20 000 zł)", CSFKrsBasePozycjaBRZR.eTypIDPD.Pozostale)
                ' E repeats the same layout. Only its parent symbol and its label differ from the
                ' groups above.
                AddPozycjaIDPD("", "P_ID_5",
                               "E. Koszty niestanowiące kosztów uzyskania przychodów (trwałe różnice pomiędzy zyskiem/stratą dla celów rachunkowych a dochodem/stratą dla celów podatkowych), w tym:")
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_5", "Pozostale", "Pozostale (łącznie różnice o wartościach niższych niż 20 000 zł)", CSFKrsBasePozycjaBRZR.eTypIDPD.Pozostale)
                ' F has the same eleven children as B to E. Only the parent symbol in the calls
                ' below changes.
                AddPozycjaIDPD("", "P_ID_6",
                               "F. Koszty nieuznawane za koszty uzyskania przychodów w bieżącym roku, w tym:")
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_6", "Pozostale", "Pozostale (łącznie różnice o wartościach niższych niż 20 000 zł)", CSFKrsBasePozycjaBRZR.eTypIDPD.Pozostale)
                ' G completes the run of identically built groups, B to G, each with ten user rows
                ' and a closing Pozostale row.
                AddPozycjaIDPD("", "P_ID_7",
                               "G. Koszty uznawane za koszty uzyskania przychodów w roku bieżącym ujęte w księgach lat ubiegłych, w tym:")
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_7", "Pozostale", "Pozostale (łącznie różnice o wartościach niższych niż 20 000 zł)", CSFKrsBasePozycjaBRZR.eTypIDPD.Pozostale)
                ' H ends up with 10 children, while every other group under this variant has 11.
                AddPozycjaIDPD("", "P_ID_8",
                               "H. Strata z lat ubiegłych, w tym:")
                ' Loss-from-previous-years rows use PozUzBezPodstPr instead of PozUzPodstPr, and
                ' this group has no Pozostale row.
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("P_ID_8", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzBezPodstPr)
                AddPozycjaIDPD("", "P_ID_9",
                               "I. Inne zmiany podstawy opodatkowania, w tym:")
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "PozycjaUzytkownika", "", CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr)
                AddPozycjaIDPD("P_ID_9", "Pozostale", "Pozostale (łącznie różnice o wartościach niższych niż 20 000 zł)", CSFKrsBasePozycjaBRZR.eTypIDPD.Pozostale)
                ' J and K end both variants as top-level rows with no children. They are Stala,
                ' and their labels match Prosty.
                AddPozycjaIDPD("", "P_ID_10",
                               "J. Podstawa opodatkowania podatkiem dochodowym")
                AddPozycjaIDPD("", "P_ID_11",
                               "K. Podatek dochodowy")
        End Select
        ' Set after the rows and for every variant, including one that added no rows.
        ' JednostkaInna is a value of the statement's own TypIDPD, not one of the row types passed
        ' to AddPozycjaIDPD.
        Me.TypIDPD = eTypIDPD.JednostkaInna
    End Sub

    ''' <summary>
    ''' Follows the same parent rules as AddPozycjaIDPD. An empty or Nothing parent adds the item to
    ''' PozycjeBilansu. An unknown parent returns a failed CRet, and the new item is dropped.
    ''' </summary>
    Private Function AddPozycjaBilansu(ByVal lStrParentSymbol As String,
                                       ByVal lAktywaPasywa As eAktywaPasywa,
                                       ByVal lSymbol As String,
                                       ByVal lNazwa As String,
                                       Optional ByVal lTypKwoty As CSFKrsBasePozycjaBRZR.eTypKwoty = CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota,
                                       Optional ByVal lTypPozycji As CSFKrsBasePozycjaBRZR.eTypPozycji = CSFKrsBasePozycjaBRZR.eTypPozycji.Stala) As CRet
        ' lRet is a newly constructed CRet, and it is returned only when the item was attached.
        ' The failure path returns a CRet of its own, so lRet is then never used.
        Dim lRet As CRet = New CRet
        Dim lNewPoz As CSFKrsPozycjaBilansu = Nothing
        Dim lParent As CSFKrsPozycjaBilansu = Nothing

        ' The item is created with Me and filled in completely before the parent lookup. When the
        ' lookup fails, the object has been built but is never attached to any collection.
        lNewPoz = New CSFKrsPozycjaBilansu(Me)
        ' A value other than A or P leaves TypAktywaPasywa as the constructor set it.
        Select Case lAktywaPasywa
            ' Two different enums are involved: eAktywaPasywa.A becomes the row value Aktywa and P
            ' becomes Pasywa. Without this Select, the side passed by the caller would never reach
            ' the item.
            Case eAktywaPasywa.A
                lNewPoz.TypAktywaPasywa = CSFKrsBasePozycjaBRZR.eTypAktywaPasywa.Aktywa
            Case eAktywaPasywa.P
                lNewPoz.TypAktywaPasywa = CSFKrsBasePozycjaBRZR.eTypAktywaPasywa.Pasywa
        End Select
        ' Symbol is the value that later GetPozycjaBySymbol calls match when this item is named as
        ' a parent. It is stored as given, with no check for an item that already has the same
        ' symbol.
        lNewPoz.Symbol = lSymbol
        lNewPoz.Nazwa = lNazwa
        lNewPoz.TypKwoty = lTypKwoty
        ' When the caller leaves out the last two arguments, the item is stored with TypKwoty
        ' Kwota and TypPozycji Stala.
        lNewPoz.TypPozycji = lTypPozycji

        If lStrParentSymbol <> "" Then
            ' Only PozycjeBilansu is searched, so the parent must have been added to this same
            ' collection by an earlier call. A symbol that exists only in PozycjeRZiS or in
            ' another collection is reported as missing.
            lParent = PozycjeBilansu.GetPozycjaBySymbol(lStrParentSymbol)
            If IsNothing(lParent) Then
                ' The message puts the symbol in parentheses. For example, parent "X" gives "Brak
                ' wskazanej pozycji nadrzędnej! (X)", so a caller that checks the CRet can tell
                ' which parent was missing.
                Return New CRet(False, "Brak wskazanej pozycji nadrzędnej! (" & lStrParentSymbol & ")")
            Else
                ' The child goes into the parent's own Pozycje and not into PozycjeBilansu, which
                ' is what builds the nesting.
                lParent.Pozycje.Add(lNewPoz)
            End If
        Else
            ' With no parent symbol, the item becomes a top-level entry of PozycjeBilansu.
            PozycjeBilansu.Add(lNewPoz)
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Works like AddPozycjaBilansu, but for PozycjeRZiS. lStrFormula is stored only when lTypKwoty
    ''' is Formula, so a formula passed with the default Kwota has no effect.
    ''' </summary>
    Private Function AddPozycjaRZiS(ByVal lStrParentSymbol As String,
                                    ByVal lSymbol As String,
                                    ByVal lNazwa As String,
                                    Optional ByVal lTypKwoty As CSFKrsBasePozycjaBRZR.eTypKwoty = CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota,
                                    Optional ByVal lStrFormula As String = "",
                                    Optional ByVal lTypPozycji As CSFKrsBasePozycjaBRZR.eTypPozycji = CSFKrsBasePozycjaBRZR.eTypPozycji.Stala) As CRet
        Dim lRet As CRet = New CRet
        Dim lNewPoz As CSFKrsPozycjaRZiS = Nothing
        Dim lParent As CSFKrsPozycjaRZiS = Nothing

        ' Unlike AddPozycjaBilansu, there is no assets or liabilities side to set. The item gets
        ' only its symbol, name, amount type and row type before the formula check.
        lNewPoz = New CSFKrsPozycjaRZiS(Me)
        lNewPoz.Symbol = lSymbol
        lNewPoz.Nazwa = lNazwa
        lNewPoz.TypKwoty = lTypKwoty
        lNewPoz.TypPozycji = lTypPozycji
        ' The check reads TypKwoty back from the item that was just filled in. Only an item stored
        ' as Formula receives lStrFormula; any other item keeps the Formula the constructor gave
        ' it.
        If lNewPoz.TypKwoty = CSFKrsBasePozycjaBRZR.eTypKwoty.Formula Then
            lNewPoz.Formula = lStrFormula
        End If

        If lStrParentSymbol <> "" Then
            ' Parents are searched only in PozycjeRZiS, so a parent symbol from the balance sheet
            ' or from another collection fails here.
            lParent = PozycjeRZiS.GetPozycjaBySymbol(lStrParentSymbol)
            If IsNothing(lParent) Then
                Return New CRet(False, "Brak wskazanej pozycji nadrzędnej! (" & lStrParentSymbol & ")")
            Else
                lParent.Pozycje.Add(lNewPoz)
            End If
        Else
            ' With no parent symbol, the item is added to the top level of PozycjeRZiS.
            PozycjeRZiS.Add(lNewPoz)
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Follows the same rules as AddPozycjaRZiS, for PozycjeZZW.
    ''' </summary>
    Private Function AddPozycjaZZW(ByVal lStrParentSymbol As String,
                                   ByVal lSymbol As String,
                                   ByVal lNazwa As String,
                                   Optional ByVal lTypKwoty As CSFKrsBasePozycjaBRZR.eTypKwoty = CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota,
                                   Optional ByVal lStrFormula As String = "",
                                   Optional ByVal lTypPozycji As CSFKrsBasePozycjaBRZR.eTypPozycji = CSFKrsBasePozycjaBRZR.eTypPozycji.Stala) As CRet
        Dim lRet As CRet = New CRet
        Dim lNewPoz As CSFKrsPozycjaZZW = Nothing
        Dim lParent As CSFKrsPozycjaZZW = Nothing

        ' Building, filling in and attaching work exactly as in AddPozycjaRZiS. Only the item
        ' class and the collection differ.
        lNewPoz = New CSFKrsPozycjaZZW(Me)
        lNewPoz.Symbol = lSymbol
        lNewPoz.Nazwa = lNazwa
        lNewPoz.TypKwoty = lTypKwoty
        lNewPoz.TypPozycji = lTypPozycji
        ' As in AddPozycjaRZiS, a formula passed with any amount type other than Formula is not
        ' stored.
        If lNewPoz.TypKwoty = CSFKrsBasePozycjaBRZR.eTypKwoty.Formula Then
            lNewPoz.Formula = lStrFormula
        End If

        If lStrParentSymbol <> "" Then
            ' Parents are searched only in PozycjeZZW.
            lParent = PozycjeZZW.GetPozycjaBySymbol(lStrParentSymbol)
            If IsNothing(lParent) Then
                Return New CRet(False, "Brak wskazanej pozycji nadrzędnej! (" & lStrParentSymbol & ")")
            Else
                lParent.Pozycje.Add(lNewPoz)
            End If
        Else
            PozycjeZZW.Add(lNewPoz)
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Follows the same rules as AddPozycjaRZiS, for PozycjeRP. It has no lTypPozycji parameter, so
    ''' TypPozycji stays as the constructor set it.
    ''' </summary>
    Private Function AddPozycjaRP(ByVal lStrParentSymbol As String,
                                  ByVal lSymbol As String,
                                  ByVal lNazwa As String,
                                  Optional ByVal lTypKwoty As CSFKrsBasePozycjaBRZR.eTypKwoty = CSFKrsBasePozycjaBRZR.eTypKwoty.Kwota,
                                  Optional ByVal lStrFormula As String = "") As CRet
        Dim lRet As CRet = New CRet
        Dim lNewPoz As CSFKrsPozycjaRP = Nothing
        Dim lParent As CSFKrsPozycjaRP = Nothing

        ' The item gets its symbol, name and amount type. The row type is never passed in, so it
        ' stays as the constructor set it.
        lNewPoz = New CSFKrsPozycjaRP(Me)
        lNewPoz.Symbol = lSymbol
        lNewPoz.Nazwa = lNazwa
        lNewPoz.TypKwoty = lTypKwoty
        If lNewPoz.TypKwoty = CSFKrsBasePozycjaBRZR.eTypKwoty.Formula Then
            lNewPoz.Formula = lStrFormula
        End If

        If lStrParentSymbol <> "" Then
            ' Parents are searched only in PozycjeRP, so the parent must already have been added
            ' there with an empty parent symbol or under another RP item.
            lParent = PozycjeRP.GetPozycjaBySymbol(lStrParentSymbol)
            If IsNothing(lParent) Then
                Return New CRet(False, "Brak wskazanej pozycji nadrzędnej! (" & lStrParentSymbol & ")")
            Else
                lParent.Pozycje.Add(lNewPoz)
            End If
        Else
            PozycjeRP.Add(lNewPoz)
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Adds one reconciliation row under the row whose symbol is lStrParentSymbol. When that symbol
    ''' is empty or Nothing, the row goes to the top level, since VB compares Nothing as equal to
    ''' "". If the parent is not found, it returns a failed CRet naming the missing symbol and the
    ''' new row is not attached anywhere. Duplicate symbols are not checked.
    ''' </summary>
    Private Function AddPozycjaIDPD(ByVal lStrParentSymbol As String,
                                    ByVal lSymbol As String,
                                    ByVal lNazwa As String,
                                    Optional ByVal lTypIDPD As CSFKrsBasePozycjaBRZR.eTypIDPD = CSFKrsBasePozycjaBRZR.eTypIDPD.Stala) As CRet
        ' lRet is returned as built when the row is attached. The failure path returns a separate
        ' CRet.
        Dim lRet As CRet = New CRet
        Dim lNewPoz As CSFKrsPozycjaIDPD = Nothing
        Dim lParent As CSFKrsPozycjaIDPD = Nothing

        ' The row is created and filled in before the parent lookup, so a failed lookup leaves a
        ' finished row that is not stored anywhere.
        lNewPoz = New CSFKrsPozycjaIDPD(Me)
        lNewPoz.Symbol = lSymbol
        lNewPoz.Nazwa = lNazwa
        ' TypIDPD must be set before the test below, because that test reads it back from the row
        ' to decide TypPozycji. For example, PozUzPodstPr leads to Opcjonalna, while the default
        ' Stala leaves TypPozycji unchanged.
        lNewPoz.TypIDPD = lTypIDPD
        ' Every row type except Stala becomes Opcjonalna. Stala rows keep the TypPozycji the
        ' constructor gave them.
        If lNewPoz.TypIDPD <> CSFKrsBasePozycjaBRZR.eTypIDPD.Stala Then
            lNewPoz.TypPozycji = CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna
        End If

        If lStrParentSymbol <> "" Then
            ' Only PozycjeIDPD is searched. In CreatePozycjeIDPD, every parent named is a
            ' top-level row added a few calls earlier, so these lookups find it.
            lParent = PozycjeIDPD.GetPozycjaBySymbol(lStrParentSymbol)
            If IsNothing(lParent) Then
                Return New CRet(False, "Brak wskazanej pozycji nadrzędnej! (" & lStrParentSymbol & ")")
            Else
                ' The row is nested under its parent and is not added to the top level of
                ' PozycjeIDPD as well.
                lParent.Pozycje.Add(lNewPoz)
            End If
        Else
            ' Every P_ID_1 to P_ID_11 row from CreatePozycjeIDPD takes this branch.
            PozycjeIDPD.Add(lNewPoz)
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Sets the schema version first, then the codes. For SprFinJednostkaMala and
    ''' SprFinJednostkaMikro the version is forced to "1-2" whatever lKodSprWersjaSchemy asked for;
    ''' only SprFinJednostkaInna keeps the requested version. Any schema value other than Schema_1_2
    ''' falls back to "1-3".
    ''' </summary>
    Private Sub SetKodSpr(ByVal lTypSprawozdania As eTypSprawozdania, ByVal lWaluta As eWaluta, ByVal lKodSprWersjaSchemy As EWersjaSchemy)

        ' The value written here stays final only for SprFinJednostkaInna and for statement types
        ' with no case in the next Select. For example, Schema_1_2 writes "1-2" and Schema_1_3
        ' writes "1-3".
        Select Case lKodSprWersjaSchemy
            Case EWersjaSchemy.Schema_1_2
                KodSprWersjaSchemy = "1-2"
            Case EWersjaSchemy.Schema_1_3
                KodSprWersjaSchemy = "1-3"
            ' Case Else covers any other EWersjaSchemy value. As a result, every call writes
            ' KodSprWersjaSchemy, even when the two codes below stay as they were.
            Case Else
                KodSprWersjaSchemy = "1-3"
        End Select

        ' A statement type with no case here, or a currency other than Tysiace or Zlote, leaves
        ' KodSprKodSystemowy and KodSprawozdaniaValue untouched. They then keep whatever an
        ' earlier call set, or Nothing on a new object, while KodSprWersjaSchemy is still written.
        ' For example, SprFinJednostkaInna with Zlote and Schema_1_2 gives "SFJINZ (1)",
        ' "SprFinJednostkaInnaWZlotych" and "1-2".
        Select Case lTypSprawozdania
            ' There is no version override in this case. For example, SprFinJednostkaInna with
            ' Tysiace and Schema_1_3 ends as "SFJINT (1)", "SprFinJednostkaInnaWTysiacach" and
            ' "1-3".
            Case eTypSprawozdania.SprFinJednostkaInna
                Select Case lWaluta
                    ' Both codes are assigned together in each currency case, so they always
                    ' change as a pair.
                    Case eWaluta.Tysiace
                        KodSprKodSystemowy = "SFJINT (1)"
                        KodSprawozdaniaValue = "SprFinJednostkaInnaWTysiacach"
                    Case eWaluta.Zlote
                        KodSprKodSystemowy = "SFJINZ (1)"
                        KodSprawozdaniaValue = "SprFinJednostkaInnaWZlotych"
                End Select
            Case eTypSprawozdania.SprFinJednostkaMala
                ' Overrides the version chosen above. Moving this line above the first Select
                ' would let the requested version win. For example, SprFinJednostkaMala with
                ' Schema_1_3 still ends with "1-2".
                KodSprWersjaSchemy = "1-2"
                ' As for SprFinJednostkaInna, only Tysiace and Zlote set the codes. A currency
                ' with neither value still gets the forced "1-2" version but leaves both codes
                ' unchanged.
                Select Case lWaluta
                    Case eWaluta.Tysiace
                        KodSprKodSystemowy = "SFJMAT (1)"
                        KodSprawozdaniaValue = "SprFinJednostkaMalaWTysiacach"
                    Case eWaluta.Zlote
                        KodSprKodSystemowy = "SFJMAZ (1)"
                        KodSprawozdaniaValue = "SprFinJednostkaMalaWZlotych"
                End Select
            ' Mikro follows the Mala layout. For example, SprFinJednostkaMikro with Tysiace and
            ' Schema_1_3 gives "SFJMIT (1)", "SprFinJednostkaMikroWTysiacach" and "1-2".
            Case eTypSprawozdania.SprFinJednostkaMikro
                ' This line overwrites the version from the first Select in the same way as the
                ' Mala case, so it too has to run after that Select.
                KodSprWersjaSchemy = "1-2"
                Select Case lWaluta
                    Case eWaluta.Tysiace
                        KodSprKodSystemowy = "SFJMIT (1)"
                        KodSprawozdaniaValue = "SprFinJednostkaMikroWTysiacach"
                    Case eWaluta.Zlote
                        KodSprKodSystemowy = "SFJMIZ (1)"
                        KodSprawozdaniaValue = "SprFinJednostkaMikroWZlotych"
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Returns display text for WprTypWprowadzenia. Any value not listed returns an empty string
    ''' rather than throwing.
    ''' </summary>
    Public ReadOnly Property WprTypWprowadzeniaAsString As String
        Get
            ' WprTypWprowadzenia is compared with eTypSprawozdania values, including Brak, which
            ' has no case in SetKodSpr. The property only reads the field and changes nothing on
            ' the object.
            Select Case WprTypWprowadzenia
                Case eTypSprawozdania.Brak
                    ' Each listed value maps to one fixed Polish label. Brak also gets a label, so
                    ' only values that are not listed fall through to the empty string.
                    Return "Wprowadzenie do sprawozdania - brak"
                Case eTypSprawozdania.SprFinJednostkaInna
                    Return "Wprowadzenie do sprawozdania - jednostka inna"
                Case eTypSprawozdania.SprFinJednostkaMala
                    Return "Wprowadzenie do sprawozdania - jednostka mała"
                Case eTypSprawozdania.SprFinJednostkaMikro
                    Return "Wprowadzenie do sprawozdania - jednostka mikro"
                Case Else
                    Return ""
            End Select
        End Get
    End Property

End Class
End Namespace
