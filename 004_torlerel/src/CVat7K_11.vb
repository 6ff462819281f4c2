' Builds, fills and totals the quarterly VAT-7K(11) declaration on top of CBaseFormularz.
' PreparePola creates the tabs, sections and fields, and Oblicz and Przelicz then find those
' fields by their P_ names through GetPole and SetPoleValue. Oblicz copies company and user data
' from ObjApp into the header and statement fields. It also writes net and tax totals per category
' from the GetWrSprzDokumentyVat, GetWrZakDokumentyVat and GetWrInneDokumentyVat helpers into
' sections C and D, then calls Przelicz. Przelicz derives the summary and settlement fields from
' whatever the fields hold at that moment, so it can also be rerun after manual edits.
Imports System.Data.SqlClient
Imports torlerel.CBaseDbObject.eToken


''' <summary>
''' Each instance carries its own field tree in Zakladki. The values set in the parameterless
''' constructor tell the base class this form is the Vat7 type, the Vat_7_K_11 subtype, with a
''' quarterly period.
''' </summary>
Public Class CVat7K_11
    Inherits CBaseFormularz

    ''' <summary>
    ''' Sets the identity every constructor shares: symbol, type and subtype, period type, report
    ''' name and display name. The other two constructors chain here through Me.New, so none of them
    ''' can skip these values.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        mvarSymbol = "VAT-7K(11)"
        mvarTyp = CBaseFormularz.eTyp.Vat7
        mvarSubTyp = CBaseFormularz.eSubTyp.Vat_7_K_11
        mvarTypOkresu = CBaseFormularz.eTypOkresu.Kwartal
        mvarReportName = "Vat_7K_11"
        Me.Nazwa = "VAT-7K(11) Deklaracja dla podatku od towarów i usług"
    End Sub

    ''' <summary>
    ''' For callers that already hold a database object. It is stored in Db after the common setup,
    ''' and no data is loaded.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' Calls Fill only for a positive id. An id of 0 or below gives an instance with just the
    ''' metadata from New(). Db is not assigned here, unlike in the CDb overload.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Returns Nothing on every call, so this override hands back no CBaseReport object.
    ''' </summary>
    Friend Overloads Overrides Function ReportObject() As CBaseReport
        ReportObject = Nothing
    End Function

    ''' <summary>
    ''' Recomputes P_40, P_41, P_51, P_54, P_56, P_57 and P_61 from the values currently in the fields,
    ''' including values typed by the user. Every field named here must exist as a
    ''' CPoleFormularzaDec, because CType to a different field class throws
    ''' InvalidCastException. It always returns a new, unchanged CRet.
    ''' </summary>
    Friend Overloads Overrides Function Przelicz() As CRet
        Dim lRet As New CRet
        ' lSumaDec serves as the running total for P_40, then P_41, then P_51, and is reset to 0
        ' before each of them.
        Dim lSumaDec As Decimal

        lSumaDec = 0
        'poz. 40
        lSumaDec = 0
        ' P_40 totals the net column of section C: P_10, P_11, P_13, P_15, P_17, P_19, P_21, P_22,
        ' P_23, P_25, P_27, P_29, P_31, P_32 and P_34. P_12 and P_14 are not added; their captions
        ' mark them as "w tym" parts of P_11 and P_13. Example: P_10=1000, P_13=500, P_19=2000 and
        ' all others 0 give P_40=3500.
        lSumaDec += CType(GetPole("P_10"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_11"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_13"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_15"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_17"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_19"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_21"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_22"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_23"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_25"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_27"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_29"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_31"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_32"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_34"), CPoleFormularzaDec).Value
        ' Nothing later in this method reads P_40 back; it is only shown as the section C net
        ' total.
        SetPoleValue("P_40", lSumaDec)

        'poz. 41
        lSumaDec = 0
        ' P_41 adds the tax column from P_16 to P_37 and then subtracts P_38 and P_39, so it drops
        ' below zero when those two exceed the rest. Example: P_20=2300, P_24=0, P_38=100 and all
        ' others 0 give P_41=2200.
        lSumaDec += CType(GetPole("P_16"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_18"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_20"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_24"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_26"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_28"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_30"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_33"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_35"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_36"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_37"), CPoleFormularzaDec).Value
        lSumaDec -= CType(GetPole("P_38"), CPoleFormularzaDec).Value
        lSumaDec -= CType(GetPole("P_39"), CPoleFormularzaDec).Value
        ' P_41 has to be stored here, before the comparisons further down, because they read it
        ' back with GetPole instead of using lSumaDec.
        SetPoleValue("P_41", lSumaDec)

        'poz. 51
        lSumaDec = 0
        ' P_51 is the deductible tax total. It adds the carried surplus P_42, the purchase tax
        ' P_44 and P_46, and the corrections P_47 to P_50. A correction entered as a negative
        ' number lowers it. Example: P_42=0, P_44=230, P_46=460, P_50=-10 give P_51=680.
        lSumaDec += CType(GetPole("P_42"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_44"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_46"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_47"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_48"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_49"), CPoleFormularzaDec).Value
        lSumaDec += CType(GetPole("P_50"), CPoleFormularzaDec).Value
        ' Like P_41, P_51 is read back from its field in both branches below, so this write must
        ' stay ahead of them.
        SetPoleValue("P_51", lSumaDec)

        ' Payable tax P_54 is only computed when output tax P_41 is strictly greater than
        ' deductible tax P_51. The cash register amount P_52 and the waived amount P_53 are then
        ' taken off that difference. Example: P_41=2200, P_51=680, P_52=100, P_53=0 give 1520 -
        ' 100 = 1420.
        If CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value > 0 Then
            SetPoleValue("P_54", CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_52"), CPoleFormularzaDec).Value - CType(GetPole("P_53"), CPoleFormularzaDec).Value)
        Else
            ' When P_51 equals or exceeds P_41 nothing is payable, so P_54 is set to 0 and P_52
            ' and P_53 are not used.
            SetPoleValue("P_54", 0)
        End If

        ' The surplus test uses >= rather than >, so equal totals still take the first branch and
        ' add the refundable cash register amount P_55. Example: P_41=500, P_51=500, P_55=40 give
        ' P_54=0 and P_56=40. With P_41=600 and P_51=500, P_56 becomes 0 whatever P_55 holds.
        If CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value >= 0 Then
            SetPoleValue("P_56", CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value + CType(GetPole("P_55"), CPoleFormularzaDec).Value)
        Else
            SetPoleValue("P_56", 0)
        End If

        'poz. 57 i 61
        If CType(GetPole("P_56"), CPoleFormularzaDec).Value > 0 Then
            ' Runs only when P_56, just written above, is positive. The refund P_57 is the sum of
            ' the three refund term fields P_58, P_59 and P_60. Example: P_56=800, P_58=200,
            ' P_59=0, P_60=100 give P_57=300.
            SetPoleValue("P_57", CType(GetPole("P_58"), CPoleFormularzaDec).Value + CType(GetPole("P_59"), CPoleFormularzaDec).Value + CType(GetPole("P_60"), CPoleFormularzaDec).Value)
            ' The carry-forward P_61 is what is left of the surplus, e.g. 800 - 300 = 500. It
            ' reads P_57 back after the previous line set it, so these two lines cannot be
            ' swapped.
            SetPoleValue("P_61", CType(GetPole("P_56"), CPoleFormularzaDec).Value - CType(GetPole("P_57"), CPoleFormularzaDec).Value)
        Else
            ' Without a positive surplus, both the refund and the carry-forward are zeroed, even
            ' if P_58 to P_60 hold amounts.
            SetPoleValue("P_57", 0)
            SetPoleValue("P_61", 0)
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Fills the declaration in this order: header and sections A and B, section C, section D,
    ''' section H, and finally Przelicz, so the derived totals match the inputs just written. lRet
    ''' is returned as created, nothing here sets an error on it, and the CRet that Przelicz returns
    ''' is discarded.
    ''' </summary>
    Friend Overloads Overrides Function Oblicz() As CRet
        Dim lRet As New CRet
        ' lDecSumaNetto and lDecSumaVat are passed to every GetWr...DokumentyVat call and read
        ' right after it. The ...Kor pair adds up two purchase queries that share one form row.
        Dim lDecSumaNetto As Decimal = 0
        Dim lDecSumaVat As Decimal = 0
        Dim lDecSumaVatKor As Decimal = 0
        Dim lDecSumaNettoKor As Decimal = 0


        'A. MIEJSCE
        SetPoleValue("P_1", ObjApp.Config.FirmaNip)

        ' P_4 takes the quarter from the end month of the period: 3 gives "1", 6 gives "2", 9
        ' gives "3" and 12 gives "4". Any other end month matches no Case, so P_4 keeps whatever
        ' value it had.
        Select Case Me.OkresDo.Miesiac
            Case 3
                SetPoleValue("P_4", "1")
            Case 6
                SetPoleValue("P_4", "2")
            Case 9
                SetPoleValue("P_4", "3")
            Case 12
                SetPoleValue("P_4", "4")
        End Select

        ' The year also comes from OkresDo, so the period is placed by the month and year in which
        ' it ends.
        SetPoleValue("P_5", Me.OkresDo.Rok)
        ' The tax office name and the company data below are upper-cased with UCase before they
        ' are stored.
        SetPoleValue("P_6", UCase(ObjApp.Config.FirmaUrzadSkarbowy))
        ' P_9 joins the company name and the REGON with a comma and a space, for example "Abc" and
        ' "123" become "ABC, 123".
        SetPoleValue("P_9", UCase(ObjApp.Config.FirmaNazwa) & ", " & UCase(ObjApp.Config.FirmaRegon))

        'C. ROZLICZENIE PODATKU NALEZNEGO

        'Poz. 10 - SPRZEDAŻ VAT ZWOLNIONA
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        ' Only the net total is used for exempt sales. Format(..., "0") turns it into a
        ' whole-number string, e.g. 1234.56 becomes "1235". Every amount written in this method
        ' goes through the same formatting.
        SetPoleValue("P_10", Format(lDecSumaNetto, "0"))

        'Poz. 13 - SPRZEDAŻ OPODATKOWANA 0%
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        ' This call matches the P_10 call except for the Opodatkowane tax class. Only the net
        ' result is kept, in P_13.
        SetPoleValue("P_13", Format(lDecSumaNetto, "0"))

        'Poz. 15/16 - SPRZEDAŻ VAT OPODATKOWANA 5
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 3, 5, Nothing)
        ' The three domestic taxed rows (P_15/P_16, P_17/P_18, P_19/P_20) differ from the P_13
        ' query only in their pair of numeric arguments. The net result goes to the left field and
        ' the VAT to the right one.
        SetPoleValue("P_15", Format(lDecSumaNetto, "0"))
        SetPoleValue("P_16", Format(lDecSumaVat, "0"))

        'Poz. 17/18 - SPRZEDAŻ VAT OPODATKOWANA 7/8
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, Nothing)
        SetPoleValue("P_17", Format(lDecSumaNetto, "0"))
        SetPoleValue("P_18", Format(lDecSumaVat, "0"))

        'Poz. 19/20 - SPRZEDAŻ VAT OPODATKOWANA 22/23
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, Nothing)
        ' Both cells of a row come from the same call, so they always describe the same set of
        ' documents.
        SetPoleValue("P_19", Format(lDecSumaNetto, "0"))
        SetPoleValue("P_20", Format(lDecSumaVat, "0"))

        'Poz. 21 - SPRZEDAŻ TOWAROW DO KRAJÓW WSPÓLNOTY
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, Nothing)
        ' From here on every sales query passes eTypPtu.Any with -1, -1 and is told apart by its
        ' eTypPod category alone. P_21 and P_22 keep only the net amount.
        SetPoleValue("P_21", Format(lDecSumaNetto, "0"))

        'Poz. 22 - EKSPORT
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, Nothing)
        SetPoleValue("P_22", Format(lDecSumaNetto, "0"))

        'Poz. 23/24 - NABYCIE TOWAROW WEWN. WSPOLNOTOWE
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, Nothing)
        ' Intra-community acquisition fills both columns. P_24 is also the amount that the P_38
        ' caption refers to.
        SetPoleValue("P_23", Format(lDecSumaNetto, "0"))
        SetPoleValue("P_24", Format(lDecSumaVat, "0"))

        'Poz. 25/26 - IMPORT
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, Nothing)
        ' The import rows P_25 to P_30 each fill both columns from a single query per category.
        SetPoleValue("P_25", Format(lDecSumaNetto, "0"))
        SetPoleValue("P_26", Format(lDecSumaVat, "0"))

        'Poz. 27/28 - import usług z wyłączeniem art. 28b
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, Nothing)
        SetPoleValue("P_27", Format(lDecSumaNetto, "0"))
        SetPoleValue("P_28", Format(lDecSumaVat, "0"))

        'Poz. 29/30 - import usług art. 28b
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, Nothing)
        SetPoleValue("P_29", Format(lDecSumaNetto, "0"))
        SetPoleValue("P_30", Format(lDecSumaVat, "0"))

        'Poz. 31 - dostawa, dla której podatnikiem jest nabywca (art. 17 ust. 1 pkt 7 lub 8)
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, -1, -1, Nothing)
        ' P_31 keeps only the net figure, while the next two buyer-side categories, P_32/P_33 and
        ' P_34/P_35, keep both net and VAT.
        SetPoleValue("P_31", Format(lDecSumaNetto, "0"))

        'Poz. 32/33 - nabycie, art. 17 ust. 1 pkt 5
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, Nothing)
        SetPoleValue("P_32", Format(lDecSumaNetto, "0"))
        SetPoleValue("P_33", Format(lDecSumaVat, "0"))

        'Poz. 34/35 - nabycie, art. 17 ust. 1 pkt 7 lub 8
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, -1, -1, Nothing)
        SetPoleValue("P_34", Format(lDecSumaNetto, "0"))
        SetPoleValue("P_35", Format(lDecSumaVat, "0"))

        'Poz. 36 - SPIS NATURY
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)
        ' Rows 36, 37 and 38 exist only in the tax column, so only lDecSumaVat is written and the
        ' net result of each query is ignored.
        SetPoleValue("P_36", Format(lDecSumaVat, "0"))

        'Poz. 37 - Odliczenia i zwroty
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)
        ' P_37 is added into P_41 by Przelicz, while P_38, written next, is subtracted from it.
        SetPoleValue("P_37", Format(lDecSumaVat, "0"))

        'Poz. 38 - Wewnatrz wsp. nabycie trans pod
        GetWrSprzDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)
        ' P_38 takes the VAT of its own category. Przelicz subtracts it when it derives P_41.
        SetPoleValue("P_38", Format(lDecSumaVat, "0"))
        ' P_39 has no query and is written as 0 every time Oblicz runs, replacing any earlier
        ' entry. Przelicz subtracts it from P_41 as well.
        SetPoleValue("P_39", Format(0, "0"))


        'D. ROZLICZENIE PODATKU NALICZONEGO
        '  Poz. 42 - kwota nadwyżki z poprzedniej deklaracji
        SetPoleValue("P_42", Format(0, "0"))

        ' P_42, just above, is likewise reset to 0. The Kor accumulators start at 0 so the two
        ' fixed-asset purchase queries can be added together. Each query overwrites lDecSumaNetto
        ' and lDecSumaVat, so the sum has to be taken right after each call.
        lDecSumaNettoKor = 0
        lDecSumaVatKor = 0

        'Poz. 43/44 - nabycie środków trwałych
        GetWrZakDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
        ' Example: the first query returns 1000 net and 230 VAT, the second returns 500 and 115,
        ' giving P_43=1500 and P_44=345.
        lDecSumaNettoKor += lDecSumaNetto
        lDecSumaVatKor += lDecSumaVat

        GetWrZakDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
        lDecSumaNettoKor += lDecSumaNetto
        lDecSumaVatKor += lDecSumaVat
        SetPoleValue("P_43", Format(lDecSumaNettoKor, "0"))
        SetPoleValue("P_44", Format(lDecSumaVatKor, "0"))

        ' Resetting here keeps the fixed-asset amounts out of P_45 and P_46. Without it, P_45
        ' would also include the P_43 total.
        lDecSumaNettoKor = 0
        lDecSumaVatKor = 0

        'Poz. 45/46 - nabycie towarów i usług pozostałych
        GetWrZakDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
        lDecSumaNettoKor += lDecSumaNetto
        lDecSumaVatKor += lDecSumaVat

        GetWrZakDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
        lDecSumaNettoKor += lDecSumaNetto
        lDecSumaVatKor += lDecSumaVat

        ' P_45 and P_46 are built the same way as P_43 and P_44, from the two remaining purchase
        ' categories.
        SetPoleValue("P_45", Format(lDecSumaNettoKor, "0"))
        SetPoleValue("P_46", Format(lDecSumaVatKor, "0"))

        'Poz. 47-50 inne
        GetWrInneDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
        ' The corrections P_47 to P_50 come from GetWrInneDokumentyVat and keep only the VAT. Each
        ' one is written straight after its own query, because the next call overwrites
        ' lDecSumaVat.
        SetPoleValue("P_47", Format(lDecSumaVat, "0"))
        GetWrInneDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
        SetPoleValue("P_48", Format(lDecSumaVat, "0"))
        GetWrInneDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
        SetPoleValue("P_49", Format(lDecSumaVat, "0"))
        GetWrInneDokumentyVat(lDecSumaNetto, lDecSumaVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
        SetPoleValue("P_50", Format(lDecSumaVat, "0"))

        'H. OŚWIADCZENIE PODATNIKA... 
        SetPoleValue("P_70", UCase(ObjApp.CurrentUser.Imie))            'imie
        ' The name fields come from ObjApp.CurrentUser and are upper-cased like the header data.
        ' The signature field P_72 is not filled.
        SetPoleValue("P_71", UCase(ObjApp.CurrentUser.Nazwisko))        'nazwisko
        SetPoleValue("P_73", ObjApp.Config.FirmaTelefonPod)      'telefon 
        ' The filling date is the user's configured system date, not the clock, stored as a
        ' yyyy-MM-dd string. It replaces the Now default that PreparePola gives P_74.
        SetPoleValue("P_74", Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd"))        'data wypełnienia

        ' Must stay last: Przelicz reads the fields written above, so calling it earlier would
        ' build the totals from old values.
        Przelicz()
        Return lRet
    End Function

    ''' <summary>
    ''' Builds the field tree the other methods work on. Tabs (CZakladkaFormularza) hold sections
    ''' (CSekcjaFormularza), and each section holds an ordered Pola list. Value fields use the P_
    ''' names that Oblicz and Przelicz look up, and captions use L_ names. A field that sets NewRow
    ''' = False stays on the row of the field before it. No check is made, and the CRet is returned
    ''' as created.
    ''' </summary>
    Friend Overloads Overrides Function PreparePola() As CRet
        Dim lRet As New CRet

        Dim lZakladka As CZakladkaFormularza = Nothing

        Dim lSekcja As CSekcjaFormularza = Nothing
        Dim lPole As CBasePoleFormularza = Nothing

        'parametry Pol ********************************************************************************
        Dim lShtSpaceLeft As Short = 40
        ' The left value column sits at 600 and the right at 850. Long captions get the column
        ' minus lShtWdtH02 as width, e.g. 600 - 80 = 520. Position number labels sit at the column
        ' minus lShtWdtH03, e.g. 600 - 25 = 575 or 850 - 25 = 825, just before their value field.
        ' lShtSpaceLeft (40) indents the simple fields.
        Dim lShtWdtStdLeftCol As Short = 600
        Dim lShtWdtStdRightCol As Short = 850

        Dim lShtWdtH02 As Short = 80
        Dim lShtWdtH03 As Short = 25

        '################################################################################################
        '###    Zakładka A
        lZakladka = New CZakladkaFormularza(Me)
        ' The first tab, AB, collects the header section and sections A and B. It is added to
        ' Zakladki only after all three sections are attached.
        With lZakladka
            .Symbol = "AB"
            .Nazwa = "A - B"
        End With

        '"Dane identyfikacyjne"
        lSekcja = Nothing
        ' The header section holds the NIP, the quarter and the year. All three are disabled
        ' because Oblicz fills them.
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "VAT7"
            .Nazwa = "VAT-7"
        End With

        ' poz. 1 Pole
        lPole = New CPoleFormularzaLabel("L_1", "1. Identyfikator podatkowy NIP podatnika")
        lSekcja.Pola.Add(lPole)
        ' P_1 is a disabled text field of up to 10 characters, so it is not edited in the form.
        ' Oblicz writes the configured NIP into it.
        lPole = New CPoleFormularzaText("P_1", "")
        lPole.Enabled = False
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.Width = 120
        lPole.MaxLenght = 10
        lSekcja.Pola.Add(lPole)

        ' poz. 4 Kwartał 
        lPole = New CPoleFormularzaLabel("L_4", "4. Kwartał")
        lSekcja.Pola.Add(lPole)
        ' P_4 is an integer text field with format "0" and one character, enough for the quarter
        ' numbers 1 to 4 that Oblicz writes as strings.
        lPole = New CPoleFormularzaIntText("P_4", 0, "0")
        lPole.Enabled = False
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.Width = 20
        lPole.MaxLenght = 1
        lSekcja.Pola.Add(lPole)

        ' poz. 5 Rok 
        lPole = New CPoleFormularzaLabel("L_5", "5. Rok")
        lSekcja.Pola.Add(lPole)
        ' P_5 uses the "0000" format and four characters for the year taken from OkresDo.Rok.
        lPole = New CPoleFormularzaIntText("P_5", 0, "0000")
        lPole.Enabled = False
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.Width = 40
        lPole.MaxLenght = 4
        lSekcja.Pola.Add(lPole)

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        'Miejsce i cel ....
        lSekcja = Nothing
        ' Section A holds the tax office and the purpose option pair. Unlike the header fields,
        ' these are left enabled.
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "A"
            .Nazwa = "A. MIEJSCE I CEL SKLADANIA DEKLARACJI"
        End With

        'poz 6
        lPole = New CPoleFormularzaLabel("L_6", "6. Urząd skarbowy")
        lSekcja.Pola.Add(lPole)
        ' The tax office name stays editable, so the upper-cased default that Oblicz writes can be
        ' changed. It takes up to 255 characters.
        lPole = New CPoleFormularzaText("P_6", "")
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.MaxLenght = 255
        lPole.Width = 700
        lSekcja.Pola.Add(lPole)

        'Poz 7
        lPole = New CPoleFormularzaLabel("L_7", "7. Cel złożenia formularza")
        lSekcja.Pola.Add(lPole)

        'poz 7.1
        lPole = New CPoleFormularzaYesNo("P_7_1", CApp.YesNo.Yes, "7.1. złozenie deklaracji", "P_7")
        ' P_7_1 and P_7_2 both pass "P_7" as their last argument, the same pattern used for P_8,
        ' P_66, P_67 and P_68. Option 7.1 starts as Yes and 7.2 as No. The checkboxes P_62 to P_65
        ' pass an empty string there instead.
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)

        'poz 7.2
        lPole = New CPoleFormularzaYesNo("P_7_2", CApp.YesNo.No, "7.2. korekta deklaracji", "P_7")
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        'Dane identyfikacyjne
        lSekcja = Nothing
        ' Section B holds the taxpayer-kind option pair and the P_9 name line.
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "B"
            .Nazwa = "B. DANE IDENTYFIKACYJNE PODATNIKA"
        End With

        'poz8 
        lPole = New CPoleFormularzaLabel("L_8", "8. Rodzaj podatnika")
        lSekcja.Pola.Add(lPole)

        'poz8 - punkt 1
        lPole = New CPoleFormularzaYesNo("P_8_1", CApp.YesNo.Yes, "8.1. podatnik niebędący osobą fizyczną", "P_8")
        ' P_8_1 starts as Yes and P_8_2 as No, and Oblicz leaves both unchanged.
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)

        'poz8 - punkt 2 
        lPole = New CPoleFormularzaYesNo("P_8_2", CApp.YesNo.No, "8.2. osoba fizyczna", "P_8")
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)

        'poz 9
        lPole = New CPoleFormularzaLabel("L_9", "9. Nazwa pełna, REGON* / Nazwisko, pierwsze imię, data urodzenia**")
        lSekcja.Pola.Add(lPole)
        ' P_9 receives the upper-cased name and REGON from Oblicz. The 255-character limit applies
        ' to the combined string.
        lPole = New CPoleFormularzaText("P_9", "")
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.MaxLenght = 255
        lPole.Width = 700
        lSekcja.Pola.Add(lPole)

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        'Dodanie zakładki z formularzem
        Me.Zakladki.Add(lZakladka)

        '##############################################################################
        '###    Zakładka C
        lZakladka = New CZakladkaFormularza(Me)
        ' Tab C holds a single section, C, with one row per form item.
        With lZakladka
            .Symbol = "C"
            .Nazwa = "    C"
        End With

        '"C. ROZLICZENIE PODATKU NALEŻNEGO"
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "C"
            .Nazwa = "C. ROZLICZENIE PODATKU NALEŻNEGO"
        End With

        'Szerokości kolumn
        lPole = New CPoleFormularzaLabel("L_C_K1", "Podst. opod. w zł")
        ' This is the column header row. The first caption starts at 600 over the net column, and
        ' the second stays on the same row at 850 over the tax column.
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_C_K2", "Podatek nal. w zł")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)


        'poz. 10
        lPole = New CPoleFormularzaLabel("L_C_1", "1. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku")
        ' Each item row starts with a wrapped caption (AutoSize off, 520 wide, 30 high). On the
        ' same row follow the number label at 575 and the value field at 600.
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 10 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_10", "10.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 10 pole z wartością
        lPole = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
        ' P_10 is the first field of the net column. Like every CPoleFormularzaDec in this method,
        ' it starts at 0 with the "### ### ##0" mask.
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 2 etykieta
        lPole = New CPoleFormularzaLabel("L_C_2", "2. Dostawa towarów oraz świadczenie usług poza terytorium kraju")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 11 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_11", "11.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 11 pole z wartością
        lPole = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 2a etykieta
        lPole = New CPoleFormularzaLabel("L_C_2A", "2a. w tym świadczenie usług, októrych mowa w art 100, ust. 1 pkt 4 ustawy")
        ' This caption sets SpaceLeft = 40 as well, like L_C_3A, L_C_12, L_C_14, L_C_15 and L_E_6.
        ' The other captions keep the default start position.
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.SpaceLeft = lShtSpaceLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 12 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_12", "12.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 12 pole z wartością
        lPole = New CPoleFormularzaDec("P_12", 0, "### ### ##0")
        ' P_12 and P_14 are editable. Oblicz does not fill them and Przelicz does not add them
        ' into P_40.
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 3 etykieta
        lPole = New CPoleFormularzaLabel("L_C_3", "3. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 13 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_13", "13.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 13 pole z wartością
        lPole = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)


        'poz. 3a etykieta
        lPole = New CPoleFormularzaLabel("L_C_3A", "3a. w tym dostawa towarów, októrej mowa w art 129 ustawy")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.SpaceLeft = lShtSpaceLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 14 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_14", "14.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 14 pole z wartością
        lPole = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 4 etykieta 
        lPole = New CPoleFormularzaLabel("L_C_4", "4. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 15 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_15", "15.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 15 pole z wartością
        lPole = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)


        'poz. 16 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_16", "16.")
        ' Rows with both columns add a second number label at 850 - 25 = 825 and the tax field at
        ' 850, all on the same row.
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 5 etykieta
        lPole = New CPoleFormularzaLabel("L_C_5", "5. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 17 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_17", "17.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 17 pole z wartością
        lPole = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 18 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_18", "18.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 18 pole z wartością
        lPole = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 6 etykieta
        lPole = New CPoleFormularzaLabel("L_C_6", "6. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 19 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_19", "19.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 19 pole z wartością
        lPole = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 20 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_20", "20.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 20 pole z wartością
        lPole = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 7 etykieta
        lPole = New CPoleFormularzaLabel("L_C_7", "7. Wewnątrzwspólnotowa dostawa towarów")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 21 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_21", "21.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 21 pole z wartością
        lPole = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'Poz. 8 Eksport
        lPole = New CPoleFormularzaLabel("L_C_8", "8. Eksport towarów")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'Poz. 22 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_22", "22.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'Poz. 22 pole z wartością
        lPole = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 9 etykieta
        lPole = New CPoleFormularzaLabel("L_C_9", "9. Wewnątrzwspólnotowe nabycie towarów")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 23 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_23", "23.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 23 pole z wartością
        lPole = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 24 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_24", "24.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 24 pole z wartością
        lPole = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz 10 naglowek
        lPole = New CPoleFormularzaLabel("L_C_10", "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 25 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_25", "25.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 25 pole z wartością
        lPole = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 26 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_26", "26.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 26 pole z wartością
        lPole = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 11 etykieta
        lPole = New CPoleFormularzaLabel("L_C_11", "11. Import usług z wyłączeniem usług nabywanych przez podatników..., do których stosuje się art. 28b")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 27 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_27", "27.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 27 pole z wartością
        lPole = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 28 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_28", "28.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 28 pole z wartością
        lPole = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 12 etykieta
        lPole = New CPoleFormularzaLabel("L_C_12", "12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.SpaceLeft = lShtSpaceLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 29 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_29", "29.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 29 pole z wartością
        lPole = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 30 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_30", "30.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 30 pole z wartością
        lPole = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 13 etykieta
        lPole = New CPoleFormularzaLabel("L_C_13", "13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 31 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_31", "31.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 31 pole z wartością
        lPole = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 14 etykieta
        lPole = New CPoleFormularzaLabel("L_C_14", "14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.SpaceLeft = lShtSpaceLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 32 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_32", "32.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 32 pole z wartością
        lPole = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 33 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_33", "33.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 33 pole z wartością
        lPole = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 15 etykieta
        lPole = New CPoleFormularzaLabel("L_C_15", "15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.SpaceLeft = lShtSpaceLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 34 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_34", "34.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 34 pole z wartością
        lPole = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 35 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_35", "35.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 35 pole z wartością
        lPole = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 16 etykieta
        lPole = New CPoleFormularzaLabel("L_C_16", "16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
        ' Rows 16 to 19 have only a tax value, so the caption is widened to 850 - 80 = 770 and the
        ' net column stays empty.
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 36 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_36", "36.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 36 pole z wartością
        lPole = New CPoleFormularzaDec("P_36", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 17 etykieta
        lPole = New CPoleFormularzaLabel("L_C_17", "17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 37 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_37", "37.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 37 pole z wartością
        lPole = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 18 etykieta
        lPole = New CPoleFormularzaLabel("L_C_18", "18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        'poz. 38 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_38", "38.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 38 pole z wartością
        lPole = New CPoleFormularzaDec("P_38", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 19 etykieta
        lPole = New CPoleFormularzaLabel("L_C_19", "19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        'poz. 39 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_39", "39.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 39 pole z wartością
        lPole = New CPoleFormularzaDec("P_39", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. R
        lPole = New CPoleFormularzaLabel("L_C_RAZEM", "Razem: (Poz.40=suma kwot z poz. 10,11,13,15,17,19,21,22,23,25,27,29,31,32 i 34; Poz. 41= suma kwot z poz. 16,18,20,24,26,28,30,33,35,36 i 37 pomniejszona o kwotę z poz. 38 i 39)")
        ' This caption spells out the P_40 and P_41 formulas that Przelicz computes.
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 40 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_40", "40.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 40 pole z wartością
        lPole = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
        ' P_40 and P_41 are disabled because Przelicz overwrites them from other fields. The same
        ' holds later for P_51, P_54, P_56, P_57 and P_61.
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        'poz. 41 pozycja wypełnienia
        lPole = New CPoleFormularzaLabel("L_41", "41.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        'poz. 41 pole z wartością
        lPole = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)



        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        'Dodanie zakładki z formularzem
        Me.Zakladki.Add(lZakladka)

        '##############################################################################
        '###    Zakładka D
        lZakladka = New CZakladkaFormularza(Me)
        With lZakladka
            .Symbol = "D"
            .Nazwa = "    D"
        End With

        '"D. ROZLICZENIE PODATKU NALICZONEGO"
        lSekcja = Nothing
        ' Section D has no fields of its own. It is added ahead of D.1, D.2 and D.3, and section E
        ' follows on this same tab.
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "D"
            .Nazwa = "D. ROZLICZENIE PODATKU NALICZONEGO"
        End With

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        '"D.1. PRZENIESIENIA"
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "D1"
            .Nazwa = "D.1. PRZENIESIENIA"
        End With

        'Szerokości kolumn
        lPole = New CPoleFormularzaLabel("L_D1_K2", "Podatek do odl. w zł")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 42
        lPole = New CPoleFormularzaLabel("L_D1_1", "Kwota nadwyżki z poprzedniej deklaracji. Kwota z poz. 'Kwota do przeniesienia na następny okres rozliczeniowy' z poprzedniej deklaracji lub wynikająca z decyzji.")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 42 pole z wartością
        lPole = New CPoleFormularzaLabel("L_42", "42.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        ' P_42 is editable, but Oblicz resets it to 0. A carried surplus therefore has to be
        ' entered after Oblicz and before Przelicz, which adds it into P_51.
        lPole = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        '"D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "D2"
            .Nazwa = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"
        End With

        'Szerokości kolumn
        lPole = New CPoleFormularzaLabel("L_D2_K1", "Wart. netto w zł")
        ' The D.2 header row repeats the two-column layout of section C, with the net caption at
        ' 600.
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_D2_K2", "Podatek nal. w zł")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 1
        lPole = New CPoleFormularzaLabel("L_D2_1", "Nabycie towarów i usług zaliczanych u podatnika do środków trwałych")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz.43
        lPole = New CPoleFormularzaLabel("L_43", "43.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 43 pole z wartością
        lPole = New CPoleFormularzaDec("P_43", 0, "### ### ##0")
        ' P_43 and P_45 are filled by Oblicz but not used by Przelicz; P_44 and P_46 feed P_51.
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)
        'poz. 44
        lPole = New CPoleFormularzaLabel("L_44", "44.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 44 pole z wartością
        lPole = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 2
        lPole = New CPoleFormularzaLabel("L_D2_2", "Nabycie towarów i usług pozostałych")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdLeftCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz.45
        lPole = New CPoleFormularzaLabel("L_45", "45.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 45 pole z wartością
        lPole = New CPoleFormularzaDec("P_45", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdLeftCol
        lSekcja.Pola.Add(lPole)
        'poz. 46
        lPole = New CPoleFormularzaLabel("L_46", "46.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 46 pole z wartością
        lPole = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        '"D.3. PODATEK NALICZONY - DO ODLICZENIA"
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "D3"
            .Nazwa = "D.3. PODATEK NALICZONY - DO ODLICZENIA (w zł)"
        End With

        'poz. 1
        lPole = New CPoleFormularzaLabel("L_D3_1", "Korekta podatku naliczonego od nabycia środków trwałych.")
        ' The D.3 rows are tax-only. They use the 770-wide caption and the 825 and 850 positions.
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 47
        lPole = New CPoleFormularzaLabel("L_47", "47.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 47 pole z wartością
        lPole = New CPoleFormularzaDec("P_47", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 2
        lPole = New CPoleFormularzaLabel("L_D3_2", "Korekta podatku naliczonego od pozostałych nabyć.")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 48
        lPole = New CPoleFormularzaLabel("L_48", "48.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 48 pole z wartością
        lPole = New CPoleFormularzaDec("P_48", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 3
        lPole = New CPoleFormularzaLabel("L_D3_3", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 1 ustawy")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 49
        lPole = New CPoleFormularzaLabel("L_49", "49.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 49 pole z wartością
        lPole = New CPoleFormularzaDec("P_49", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 4
        lPole = New CPoleFormularzaLabel("L_D3_4", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 4 ustawy")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 50
        lPole = New CPoleFormularzaLabel("L_50", "50.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 50 pole z wartością
        lPole = New CPoleFormularzaDec("P_50", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 5
        lPole = New CPoleFormularzaLabel("L_D3_5", "Razem kwota podatku naliczonego do odliczenia" & vbCrLf & "Należy wpisać sumę kwot z poz. 42,44,46,47,48,49,50")
        ' The caption lists the same fields that Przelicz adds into P_51.
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 51
        lPole = New CPoleFormularzaLabel("L_51", "51.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 51 pole z wartością
        lPole = New CPoleFormularzaDec("P_51", 0, "### ### ##0")
        ' P_51 is disabled because Przelicz derives it.
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        '"E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU"
        lSekcja = Nothing
        ' Section E goes on the D tab, so that tab shows D, D.1, D.2, D.3 and E in that order.
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "E"
            .Nazwa = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"
        End With

        'poz. 1
        lPole = New CPoleFormularzaLabel("L_E_1", "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym " & vbCrLf & _
                                                   "Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51" & vbCrLf & _
                                                   "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 52
        lPole = New CPoleFormularzaLabel("L_52", "52.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 52 pole z wartością
        lPole = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
        ' P_52 is entered by hand. Przelicz subtracts whatever it holds, and only in the branch
        ' where P_41 exceeds P_51.
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 2
        lPole = New CPoleFormularzaLabel("L_E_2", "Kwota podatku objęta zaniechaniem poboru." & vbCrLf & _
                                                    "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52" & vbCrLf & _
                                                    "Jeżeli różnica kwot pomiędzy poz. 41 i 51 pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 53
        lPole = New CPoleFormularzaLabel("L_53", "53.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 53 pole z wartością
        lPole = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
        ' P_53 is also entered by hand and is subtracted in the same branch as P_52.
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 3
        lPole = New CPoleFormularzaLabel("L_E_3", "Kwota podatku podlegającego wpłacie do urzędu skarbowego)" & vbCrLf & _
                                                    "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0, wówczas poz. 54= poz. 41 - poz. 51 - poz. 52 - poz. 53, w przeciwnym wypadku należy wpisać 0")
        ' The caption states the P_54 rule that Przelicz computes, and P_54 below is disabled for
        ' that reason.
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 54
        lPole = New CPoleFormularzaLabel("L_54", "54.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 54 pole z wartością
        lPole = New CPoleFormularzaDec("P_54", 0, "### ### ##0")
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 4
        lPole = New CPoleFormularzaLabel("L_E_4", "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym")
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 55
        lPole = New CPoleFormularzaLabel("L_55", "55.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 55 pole z wartością
        lPole = New CPoleFormularzaDec("P_55", 0, "### ### ##0")
        ' P_55 is entered by hand. Przelicz adds it to the surplus P_56 only when P_51 is at least
        ' P_41.
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 5
        lPole = New CPoleFormularzaLabel("L_E_5", "Nadwyżka podatku naliczonego nad należnym." & vbCrLf & _
                                                    "Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0, wówczas poz. 56= poz. 51 - poz. 41 + poz. 55, w przeciwnym wypadku należy wpisać 0")
        ' This caption describes the >= test that Przelicz uses for P_56.
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 56
        lPole = New CPoleFormularzaLabel("L_56", "56.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 56 pole z wartością
        lPole = New CPoleFormularzaDec("P_56", 0, "### ### ##0")
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 6
        lPole = New CPoleFormularzaLabel("L_E_6", "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika")
        ' This caption sets its properties one per line instead of on one line, with the same
        ' effect. It is also indented to 40.
        lPole.AutoSize = False
        lPole.Width = lShtWdtStdRightCol - lShtWdtH02
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 57
        lPole = New CPoleFormularzaLabel("L_57", "57.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 57 pole z wartością
        lPole = New CPoleFormularzaDec("P_57", 0, "### ### ##0")
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'poz. 7
        lPole = New CPoleFormularzaLabel("L_E_7", "w tym kwota do zwrotu")
        ' The refund-term block breaks the two-column layout. It has a caption row at 40, then
        ' three labels on the same row at 250 - 25 = 225, 450 - 25 = 425 and 700 - 25 = 675.
        lPole.SpaceLeft = 40
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_58", "58. W term. 25 dni")
        lPole.NewRow = False
        lPole.SpaceLeft = 250 - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_59", "59. W term. 60 dni")
        lPole.NewRow = False
        lPole.SpaceLeft = 450 - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_60", "60. W term. 180 dni")
        lPole.NewRow = False
        lPole.SpaceLeft = 700 - lShtWdtH03
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaDec("P_58", 0, "### ### ##0")
        ' NewRow = True starts a new row, so P_58, P_59 and P_60 sit under their labels at 250,
        ' 450 and 700. Przelicz adds these three into P_57.
        lPole.NewRow = True
        lPole.SpaceLeft = 250
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaDec("P_59", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = 450
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaDec("P_60", 0, "### ### ##0")
        lPole.NewRow = False
        lPole.SpaceLeft = 700
        lSekcja.Pola.Add(lPole)

        'poz. 8
        lPole = New CPoleFormularzaLabel("L_E_8", "Kwota do przeniesienia na następny okres rozliczeniowy" & vbCrLf & _
                                                    "Od kwoty z poz. 56 należy odjąć kwotę z poz. 57")
        ' This caption is indented to 45, while the other indented captions use 40.
        lPole.AutoSize = False : lPole.Width = lShtWdtStdRightCol - lShtWdtH02 : lPole.SpaceLeft = 45 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 61
        lPole = New CPoleFormularzaLabel("L_61", "61.")
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol - lShtWdtH03
        lSekcja.Pola.Add(lPole)
        'poz. 61 pole z wartością
        lPole = New CPoleFormularzaDec("P_61", 0, "### ### ##0")
        ' Przelicz sets P_61 to P_56 - P_57, or to 0 when there is no surplus.
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = lShtWdtStdRightCol
        lSekcja.Pola.Add(lPole)

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        'Dodanie zakładki z formularzem
        Me.Zakladki.Add(lZakladka)

        '##############################################################################
        '###    Zakładka F - H
        lZakladka = New CZakladkaFormularza(Me)
        ' The last tab groups sections F, G and H.
        With lZakladka
            .Symbol = "FH"
            .Nazwa = "   F - H   "
        End With

        '" F. INFORMACJE DODATKOWE"
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "F"
            .Nazwa = "F. INFORMACJE DODATKOWE"
        End With

        'poz. 1
        lPole = New CPoleFormularzaLabel("L_F_1", "Podatnik wykonywał w okresie rozliczeniowym" & vbCrLf & _
                                                    "czynności, o których mowa w (zaznaczyć wł. kwadraty)")
        ' The F caption is a fixed 150 by 30 box. The checkboxes P_62 to P_65 follow on its row at
        ' 200, 330, 550 and 700, all starting as No.
        lPole.AutoSize = False : lPole.Width = 150 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)

        'poz. 62
        lPole = New CPoleFormularzaYesNo("P_62", CApp.YesNo.No, "art. 119 ustawy", "")
        lPole.NewRow = False
        lPole.SpaceLeft = 200
        lSekcja.Pola.Add(lPole)

        'poz. 63
        lPole = New CPoleFormularzaYesNo("P_63", CApp.YesNo.No, "art. 120 ust. 4 lub 5 ustawy", "")
        lPole.NewRow = False
        lPole.SpaceLeft = 330
        lSekcja.Pola.Add(lPole)

        'poz. 64
        lPole = New CPoleFormularzaYesNo("P_64", CApp.YesNo.No, "art. 122 ustawy", "")
        lPole.NewRow = False
        lPole.SpaceLeft = 550
        lSekcja.Pola.Add(lPole)

        'poz. 65
        lPole = New CPoleFormularzaYesNo("P_65", CApp.YesNo.No, "art. 136 ustawy", "")
        lPole.NewRow = False
        lPole.SpaceLeft = 700
        lSekcja.Pola.Add(lPole)

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        '" G. INFORMACJA O ZAŁĄCZNIKACH"
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "G"
            .Nazwa = "G. INFORMACJA O ZAŁĄCZNIKACH"
        End With

        'poz. G
        lPole = New CPoleFormularzaLabel("L_G", "Do niniejszej deklaracji dołączono (zaznaczyć właściwy kwadrat)")
        lSekcja.Pola.Add(lPole)


        'poz. 66
        lPole = New CPoleFormularzaLabel("L_66", "66. Wniosek o zwrot podatku")
        lSekcja.Pola.Add(lPole)
        ' Each attachment question is a tak/nie pair passing the question's P_ name as last
        ' argument. The "1. tak" option starts as No and "2. nie" as Yes.
        lPole = New CPoleFormularzaYesNo("P_66_1", CApp.YesNo.No, "1. tak", "P_66")
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_66_2", CApp.YesNo.Yes, "2. nie", "P_66")
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)

        'poz. 67
        lPole = New CPoleFormularzaLabel("L_67", "67. Wniosek o przyspieszenie terminu zwrotu podatku")
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_67_1", CApp.YesNo.No, "1. tak", "P_67")
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_67_2", CApp.YesNo.Yes, "2. nie", "P_67")
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)

        'poz. 68
        lPole = New CPoleFormularzaLabel("L_68", "68. Zawiadomienie o skorygowaniu podstawy opodatkowania oraz kwoty podatku należnego (VAT-ZD)")
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_68_1", CApp.YesNo.No, "1. tak", "P_68")
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_68_2", CApp.YesNo.Yes, "2. nie", "P_68")
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_69", "69. Jeżeli w poz. 68 zaznaczono kwadrat nr 1, należy podać liczbę załączników VAT-ZD")
        lSekcja.Pola.Add(lPole)
        ' P_69 is a plain integer field, unlike the IntText fields P_4 and P_5, limited to two
        ' characters.
        lPole = New CPoleFormularzaInt("P_69", 0, "0")
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.MaxLenght = 2
        lPole.Width = 30
        lSekcja.Pola.Add(lPole)

        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        'H. OŚWIADCZENIE....
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        With lSekcja
            .Symbol = "H"
            .Nazwa = "H. OŚWIADCZENIE PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"
        End With

        ' Poz 70 Imię podatnika
        lPole = New CPoleFormularzaLabel("L_70", "70. Imię")
        lSekcja.Pola.Add(lPole)
        ' P_70 and P_71 are filled by Oblicz from the current user, up to 50 characters each.
        lPole = New CPoleFormularzaText("P_70", "")
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.MaxLenght = 50
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        ' Poz 71 Nazwisko 
        lPole = New CPoleFormularzaLabel("L_71", "71. Nazwisko")
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaText("P_71", "")
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.MaxLenght = 50
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        'Podpis podatnika
        lPole = New CPoleFormularzaLabel("L_72", "72. Podpis podatnika lub osoby reprezentującej podatnika")
        lSekcja.Pola.Add(lPole)
        ' P_72 is built like the other text fields, but nothing in this class writes to it.
        lPole = New CPoleFormularzaText("P_72", "")
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.MaxLenght = 50
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        ' Poz 73 Telefon kontaktowy
        lPole = New CPoleFormularzaLabel("L_73", "73. Telefon kontaktowy")
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaText("P_73", "")
        lPole.SpaceLeft = lShtSpaceLeft
        lPole.MaxLenght = 50
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        'poz. 74
        lPole = New CPoleFormularzaLabel("L_74", "74. Data wypełnienia")
        lSekcja.Pola.Add(lPole)
        ' P_74 starts at Now. Oblicz later overwrites it with the configured system date in
        ' yyyy-MM-dd form.
        lPole = New CPoleFormularzaDate("P_74", Now)
        lPole.SpaceLeft = lShtSpaceLeft
        lSekcja.Pola.Add(lPole)


        'Dodanie sekcji do zakładki
        lZakladka.Sekcje.Add(lSekcja)

        'Dodanie zakładki z formularzem
        Me.Zakladki.Add(lZakladka)


        ' Returned unchanged, whatever was built above.
        Return lRet
    End Function


End Class
