''' <summary>
''' CVat7K_13 is the quarterly VAT-7K(13) return. PreparePola lays out its fields, Oblicz fills them
''' from records for the period, and Przelicz derives the totals and the amount to pay, refund or
''' carry over.
''' </summary>
Public Class CVat7K_13
    Inherits CBaseFormularz

    ''' <summary>
    ''' The parameterless constructor fixes the form's identity: symbol, type Vat7, subtype,
    ''' quarterly period and report name. The other constructors chain to it so these are always
    ''' set.
    ''' </summary>
    Friend Sub New()
        ' mvarTyp and mvarSubTyp pair the general Vat7 type with the Vat_7_K_13 subtype.
        ' mvarTypOkresu set to Kwartal fits Oblicz, which turns the end month of the period into a
        ' quarter number rather than a month.
        mvarSymbol = "VAT-7K(13)"
        mvarTyp = CBaseFormularz.eTyp.Vat7
        mvarSubTyp = CBaseFormularz.eSubTyp.Vat_7_K_13
        mvarTypOkresu = CBaseFormularz.eTypOkresu.Kwartal

        ' The report name is stored here as a plain string. ReportObject below still returns
        ' Nothing for this class, so nothing in this file turns the name into a report instance.
        mvarReportName = "Vat_7K_13"

        ' Nazwa is the long display title. It is kept separate from the short symbol above, so
        ' changing one does not change the other.
        Nazwa = "VAT-7K(13) Deklaracja dla podatku od towarów i usług"

    End Sub
    ''' <summary>
    ''' Use this overload when the form must work against a given CDb. It sets the form identity
    ''' first and assigns Db only afterwards.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb)
        ' VB requires a call to another constructor of the same class to be the first statement,
        ' so the symbol, type and period fields are set before Db is assigned.
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' This overload never assigns Db before calling Fill. It relies on whatever Db the object
    ''' already holds once Me.New() has run.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        ' An id of 0 or below leaves an empty form without calling Fill.
        If lInt32Id > 0 Then
            ' Fill runs after Me.New(), so the symbol, subtype and period type are already in
            ' place when the stored form with this id is loaded.
            Me.Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' This override returns Nothing. Any caller of ReportObject on this form gets no CBaseReport
    ''' instance and has to cope with Nothing.
    ''' </summary>
    Friend Overrides Function ReportObject() As CBaseReport
        Return Nothing
    End Function

    ''' <summary>
    ''' Przelicz recomputes the derived fields P_40, P_41, P_51, P_54, P_56, P_57 and P_62 from the
    ''' entered ones; these are the fields PreparePola disables. The order matters. P_54 and P_56
    ''' read P_41 and P_51 back through GetPole, and P_62 reads P_57, so each total must be set
    ''' before it is read. Every key read here must exist in PreparePola as a CPoleFormularzaDec,
    ''' otherwise CType throws.
    ''' </summary>
    Friend Overrides Function Przelicz() As CRet
        ' lRet is created and returned without change. A missing key or a field of the wrong class
        ' makes CType throw rather than record anything in lRet.
        Dim lRet As New CRet

        ' One accumulator serves all three totals. It is set back to 0 before each group so that
        ' P_41 and P_51 do not inherit the previous sum.
        Dim lSum As Decimal = 0

        ' P_40 adds the base amounts of rows 10, 11, 13, 15, 17, 19, 21, 22, 23, 25, 27, 29, 31,
        ' 32 and 34. P_12 and P_14 are left out because they are "w tym" parts already inside P_11
        ' and P_13; adding them would count those amounts twice.
        lSum = 0

        'obliczamy należny
        '---------------------------------------
        lSum = lSum + CType(GetPole("P_10"), CPoleFormularzaDec).Value
        ' P_11 is added once, and P_12 is not added again. Example: P_10 = 100, P_11 = 300 (of
        ' which P_12 = 100), P_13 = 50 and the rest 0 gives P_40 = 450, not 550.
        lSum = lSum + CType(GetPole("P_11"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_13"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_15"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_17"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_19"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_21"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_22"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_23"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_25"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_27"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_29"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_31"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_32"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_34"), CPoleFormularzaDec).Value
        ' P_40 is written here and no later step reads it back. Only the display and whatever
        ' consumes the stored fields see it.
        SetPoleValue("P_40", lSum)

        ' P_41 adds the tax column, then subtracts P_38 and P_39 instead of adding them, as the
        ' L_C_RAZEM label states. Example: P_20 = 230, P_24 = 46 and P_38 = 46 give P_41 = 230.
        lSum = 0
        ' This column pairs each tax field with its base field in P_40: P_16 with P_15, P_18 with
        ' P_17, P_20 with P_19, P_24 with P_23, and so on. P_36 and P_37 have no base partner.
        lSum = lSum + CType(GetPole("P_16"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_18"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_20"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_24"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_26"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_28"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_30"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_33"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_35"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_36"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_37"), CPoleFormularzaDec).Value
        ' The subtraction has no lower bound. If P_38 plus P_39 exceed the added tax, P_41 goes
        ' negative. The P_54 test below then fails, and P_56 grows by the same amount. Example:
        ' P_41 = -20 and P_51 = 100 give P_56 = 120 plus P_55.
        lSum = lSum - CType(GetPole("P_38"), CPoleFormularzaDec).Value
        lSum = lSum - CType(GetPole("P_39"), CPoleFormularzaDec).Value
        ' P_41 must be stored before the P_54 and P_56 tests, because both read it back through
        ' GetPole rather than from lSum.
        SetPoleValue("P_41", lSum)

        ' P_51 is the input tax to deduct: the amount in P_42, the tax columns P_44 and P_46, and
        ' the corrections P_47 to P_50. The net columns P_43 and P_45 are not part of it.
        lSum = 0
        ' P_42 is whatever the field holds at this moment. After Oblicz that is 0 unless the user
        ' typed a carried-over amount since.
        lSum = lSum + CType(GetPole("P_42"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_44"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_46"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_47"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_48"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_49"), CPoleFormularzaDec).Value
        lSum = lSum + CType(GetPole("P_50"), CPoleFormularzaDec).Value
        ' P_51 is stored before the comparisons below, which read it back. Reordering this block
        ' after them would compare against the previous P_51.
        SetPoleValue("P_51", lSum)

        ' P_54, the tax to pay, is filled only when output tax P_41 exceeds input tax P_51; P_52
        ' and P_53 are then taken off that difference. Example: P_41 = 1000, P_51 = 400, P_52 =
        ' 100 and P_53 = 50 give P_54 = 450. When P_41 is not above P_51, P_54 is 0.
        If (CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value) > 0 Then
            ' The result is not clamped. P_54 stays at or above 0 only while P_52 plus P_53 do not
            ' exceed P_41 minus P_51, which are the limits the L_E_1 and L_E_2 labels state for
            ' those entries.
            SetPoleValue("P_54", CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_52"), CPoleFormularzaDec).Value - CType(GetPole("P_53"), CPoleFormularzaDec).Value)
        Else
            ' In this branch P_52 and P_53 have no effect at all, whatever the user typed into
            ' them.
            SetPoleValue("P_54", 0)
        End If

        ' The test is >= 0, so when P_41 equals P_51 this branch runs and P_56 equals P_55 alone,
        ' while P_54 above is 0. Together the two tests leave at most one of P_54 and P_56
        ' nonzero. Example: P_51 = 500, P_41 = 300 and P_55 = 50 give P_56 = 250.
        If (CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value) >= 0 Then
            ' P_55 counts only in this branch. When P_41 exceeds P_51, any amount in P_55 is
            ' ignored and P_56 is 0.
            SetPoleValue("P_56", CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value + CType(GetPole("P_55"), CPoleFormularzaDec).Value)
        Else
            ' This is reached only when P_41 is strictly above P_51, which is exactly when P_54
            ' was computed above. That is why at most one of the two is nonzero.
            SetPoleValue("P_56", 0)
        End If

        ' P_57 and P_62 are worked out only when there is an excess to refund or carry over.
        ' Otherwise both are forced to 0, whatever was typed in P_58 to P_61. Example: P_56 = 250,
        ' P_58 = 100 and P_59 to P_61 = 0 give P_57 = 100 and P_62 = 150.
        If CType(GetPole("P_56"), CPoleFormularzaDec).Value > 0 Then
            'suma pól w sekcji I.10
            SetPoleValue("P_57", CType(GetPole("P_58"), CPoleFormularzaDec).Value + CType(GetPole("P_59"), CPoleFormularzaDec).Value + CType(GetPole("P_60"), CPoleFormularzaDec).Value + CType(GetPole("P_61"), CPoleFormularzaDec).Value)
            ' P_57 is read back here, so the line above must set it first.
            SetPoleValue("P_62", CType(GetPole("P_56"), CPoleFormularzaDec).Value - CType(GetPole("P_57"), CPoleFormularzaDec).Value)
        Else
            ' P_56 can be 0 even though the >= branch ran. Example: P_41 = P_51 = 300 and P_55 = 0
            ' give P_56 = 0, so P_57 and P_62 are forced to 0 here.
            SetPoleValue("P_57", 0)
            ' P_62 is zeroed together with P_57, so a refund split typed in P_58 to P_61 leaves no
            ' trace in the totals while there is no excess.
            SetPoleValue("P_62", 0)
        End If

        ' The caller gets a fresh CRet. Every derived field has been overwritten in place by this
        ' point.
        Return lRet
    End Function

    ''' <summary>
    ''' Oblicz fills the form from the company settings, the current user and the period's sales,
    ''' purchase and other VAT records. It calls Przelicz last so the derived totals match the
    ''' values just fetched. It never writes P_14, P_52, P_53, P_55, P_58 to P_61 or the checkbox
    ''' fields, so those keep whatever the user entered.
    ''' </summary>
    Friend Overrides Function Oblicz() As CRet
        ' Oblicz returns its own lRet. The CRet that Przelicz returns at the end is not kept.
        Dim lRet As New CRet
        ' The four locals are passed to the fetch calls, and the fields are written from them
        ' right after each call, so each fetch delivers its totals through these arguments.
        Dim lNetto As Decimal = 0
        Dim lVat As Decimal = 0
        ' lNettoZak and lVatZak are used only for the two purchase groups, where two record types
        ' are added before a single rounding.
        Dim lNettoZak As Decimal = 0
        Dim lVatZak As Decimal = 0

        ' The NIP is copied without UCase, unlike P_6 and P_9. P_1 accepts at most 10 characters
        ' as set in PreparePola.
        SetPoleValue("P_1", ObjApp.Config.FirmaNip)

        ' The quarter number comes from the end month of the period: 3 gives 1, 6 gives 2, 9 gives
        ' 3 and 12 gives 4. Any other end month leaves P_4 unchanged, so the period has to end on
        ' a quarter boundary for P_4 to be filled.
        Select Case OkresDo.Miesiac
            Case 3
                SetPoleValue("P_4", "1")
            Case 6
                SetPoleValue("P_4", "2")
            Case 9
                SetPoleValue("P_4", "3")
            Case 12
                SetPoleValue("P_4", "4")
        End Select
        ' The year, like the quarter, is taken from OkresDo, the end of the period. The start of
        ' the period is not read anywhere in Oblicz.
        SetPoleValue("P_5", OkresDo.Rok)
        ' The tax office name from the company settings is upper-cased before it is stored, like
        ' the name and REGON in P_9.
        SetPoleValue("P_6", UCase(ObjApp.Config.FirmaUrzadSkarbowy))
        ' P_9 joins the company name and REGON with ", ", both upper-cased, which fits the "Nazwa
        ' pełna, REGON" form of the label.
        SetPoleValue("P_9", UCase(ObjApp.Config.FirmaNazwa) + ", " + UCase(ObjApp.Config.FirmaRegon))

        ' lNetto and lVat are reused by every fetch. The fields fed by a fetch are always set
        ' right after it and before the next one; moving a SetPoleValue past the next fetch would
        ' store the wrong record type. Format with "0" rounds to whole zloty, so 12.50 becomes
        ' "13" and 12.49 becomes "12", matching the whole-zloty masks of the fields.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        ' This is the only sales fetch with eTypPtu.Zwolnione. It shares the record type and the
        ' trailing 0, 0 with the P_13 fetch, so the tax-rate kind alone separates rows 1 and 3.
        SetPoleValue("P_10", Format(lNetto, "0"))
        ' This is the first of the two parts of P_11. Its lNetto must be captured into lVal10
        ' before the next fetch overwrites it.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, Nothing)
        ' The two parts of P_11 are each rounded before they are added, so P_11 can differ by a
        ' zloty from rounding their sum. Example: 100.40 + 200.40 gives 300 here, not 301. P_12
        ' holds the art. 100 part alone; that part is also inside P_11 because row 2a is "w tym"
        ' of row 2.
        Dim lVal10 As Decimal = PVToDecimal(Format(lNetto, "0"), 2)
        ' This second part uses -1, -1 as its trailing numbers, unlike the 0, 0 of the first part.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, Nothing)
        ' Both parts go back through PVToDecimal because adding the two Format strings with +
        ' would join them as text instead of summing them.
        Dim lVal12 As Decimal = PVToDecimal(Format(lNetto, "0"), 2)
        ' P_11 receives a Decimal here, while the neighbouring fields receive Format strings. P_12
        ' gets the same rounded part that was added into P_11.
        SetPoleValue("P_11", lVal10 + lVal12)
        SetPoleValue("P_12", lVal12)
        ' This fetch is the same as the P_10 fetch except for eTypPtu.Opodatkowane. The calls for
        ' P_13, P_15, P_17 and P_19 differ only in their two trailing numbers, which alone
        ' separate rows 3 to 6.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        SetPoleValue("P_13", Format(lNetto, "0"))
        ' This is the first row that also stores the tax. Both values come from the same fetch, so
        ' P_15 and P_16 always describe the same records.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 3, 5, Nothing)
        SetPoleValue("P_15", Format(lNetto, "0"))
        SetPoleValue("P_16", Format(lVat, "0"))
        ' The same pattern as the row above, with the trailing numbers 7 and 8. The results go
        ' into P_17 and its tax field P_18.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, Nothing)
        SetPoleValue("P_17", Format(lNetto, "0"))
        SetPoleValue("P_18", Format(lVat, "0"))
        ' The same pattern with the trailing numbers 22 and 23. The results go into P_19 and P_20.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, Nothing)
        SetPoleValue("P_19", Format(lNetto, "0"))
        SetPoleValue("P_20", Format(lVat, "0"))
        ' Row 7 has only a base column, so lVat from this fetch is dropped. The next fetch
        ' overwrites it.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, Nothing)
        SetPoleValue("P_21", Format(lNetto, "0"))
        ' Export also has only a base column. Only lNetto is written, into P_22.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, Nothing)
        SetPoleValue("P_22", Format(lNetto, "0"))
        ' Both columns are filled here. P_24 is also the tax that the P_38 label refers to, and
        ' P_38 is subtracted again in Przelicz.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, Nothing)
        SetPoleValue("P_23", Format(lNetto, "0"))
        SetPoleValue("P_24", Format(lVat, "0"))
        ' From here to P_35, every fetch with a tax column writes both values, and P_31 writes the
        ' base alone.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, Nothing)
        SetPoleValue("P_25", Format(lNetto, "0"))
        SetPoleValue("P_26", Format(lVat, "0"))
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, Nothing)
        SetPoleValue("P_27", Format(lNetto, "0"))
        SetPoleValue("P_28", Format(lVat, "0"))
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, Nothing)
        SetPoleValue("P_29", Format(lNetto, "0"))
        SetPoleValue("P_30", Format(lVat, "0"))
        ' Row 13 has no tax field, so only the base amount reaches P_31 and from there P_40.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, -1, -1, Nothing)
        SetPoleValue("P_31", Format(lNetto, "0"))
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, Nothing)
        SetPoleValue("P_32", Format(lNetto, "0"))
        SetPoleValue("P_33", Format(lVat, "0"))
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, -1, -1, Nothing)
        SetPoleValue("P_34", Format(lNetto, "0"))
        SetPoleValue("P_35", Format(lVat, "0"))
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)
        ' Rows 36 and 37 have only a tax column, so lNetto from these fetches is not used.
        SetPoleValue("P_36", Format(lVat, "0"))
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)
        SetPoleValue("P_37", Format(lVat, "0"))
        ' P_38 is filled from its own record type. Przelicz subtracts it from P_41, so these
        ' amounts lower the output tax total.
        GetWrSprzDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)
        SetPoleValue("P_38", Format(lVat, "0"))
        ' P_39 is always written as 0 on fill. A value entered afterwards is subtracted from P_41
        ' by the next Przelicz.
        SetPoleValue("P_39", Format(0, "0"))
        ' P_42 is written as 0 on every run of Oblicz. An amount carried over from the previous
        ' return has to be entered after filling, and Przelicz then picks it up into P_51.
        SetPoleValue("P_42", Format(0, "0"))
        ' The purchase totals start from zero for each group. The two record types of a group are
        ' added unrounded and rounded once. Example: 10.40 + 10.40 = 20.80 shows as 21, where
        ' rounding each first would give 20.
        lNettoZak = 0
        ' Both accumulators must be 0 before the first purchase fetch, because each group adds to
        ' them rather than assigning them.
        lVatZak = 0

        ' Unlike the sales fetch, this call takes no seventh argument. It fills lNetto and lVat in
        ' the same way before they are added below.
        GetWrZakDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
        ' The values are added unrounded. Rounding happens only once, when the group total is
        ' written.
        lNettoZak = lNettoZak + lNetto
        lVatZak = lVatZak + lVat

        ' The second record type of the fixed-asset group. Its amounts add to the same totals as
        ' the first.
        GetWrZakDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
        lNettoZak = lNettoZak + lNetto
        lVatZak = lVatZak + lVat

        ' P_43 is the net column and is not part of P_51. Only P_44 from this row feeds the
        ' deductible tax.
        SetPoleValue("P_43", Format(lNettoZak, "0"))
        SetPoleValue("P_44", Format(lVatZak, "0"))

        ' This second reset keeps the fixed-asset purchases of P_43 and P_44 out of P_45 and P_46.
        lNettoZak = 0
        ' Without this reset, P_45 and P_46 would include the fixed-asset amounts already shown in
        ' P_43 and P_44.
        lVatZak = 0

        ' The remaining purchases use the two record types without the fixed-asset marker, added
        ' the same way as above.
        GetWrZakDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
        lNettoZak = lNettoZak + lNetto
        lVatZak = lVatZak + lVat

        GetWrZakDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
        lNettoZak = lNettoZak + lNetto
        lVatZak = lVatZak + lVat

        ' As with P_43, the net value P_45 is shown only. Przelicz takes P_46 from this row into
        ' P_51.
        SetPoleValue("P_45", Format(lNettoZak, "0"))
        SetPoleValue("P_46", Format(lVatZak, "0"))

        ' Rows 47 to 50 come from the "other" VAT records and carry tax only, so only lVat is
        ' written.
        GetWrInneDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
        ' Each correction is written straight from its own fetch. Nothing is accumulated here, so
        ' the order of these four calls does not matter.
        SetPoleValue("P_47", Format(lVat, "0"))
        GetWrInneDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
        SetPoleValue("P_48", Format(lVat, "0"))
        GetWrInneDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
        SetPoleValue("P_49", Format(lVat, "0"))
        GetWrInneDokumentyVat(lNetto, lVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
        ' P_47 to P_50 all go into P_51, so every correction fetched here changes the deductible
        ' total once Przelicz runs.
        SetPoleValue("P_50", Format(lVat, "0"))

        ' First and last name come from the logged-in user and are upper-cased. The e-mail and
        ' phone below come from the company settings unchanged.
        SetPoleValue("P_72", UCase(ObjApp.CurrentUser.Imie))
        SetPoleValue("P_73", UCase(ObjApp.CurrentUser.Nazwisko))
        SetPoleValue("P_74", ObjApp.Config.FirmaEMail)
        SetPoleValue("P_75", ObjApp.Config.FirmaTelefonPod)

        ' The fill date is the user's configured system date, not the clock. It overwrites the Now
        ' default given to P_76 in PreparePola.
        SetPoleValue("P_76", Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd"))

        ' Przelicz has to come after every field above is set, or the totals would reflect the
        ' previous values.
        Przelicz()
        ' All fields have been written by this point. Przelicz has refreshed P_40, P_41, P_51,
        ' P_54, P_56, P_57 and P_62 from them.
        Return lRet
    End Function

    ''' <summary>
    ''' PreparePola builds four tabs (AB, C, D and FH) with their sections and fields, in display
    ''' order. The P_ keys given here are the ones Oblicz and Przelicz look up. The fields they cast
    ''' must stay CPoleFormularzaDec, and renaming a key here without renaming it there breaks those
    ''' lookups.
    ''' </summary>
    Friend Overrides Function PreparePola() As CRet
        ' PreparePola does not fill lRet. A failure while building the fields would surface as an
        ' exception rather than in the returned CRet.
        Dim lRet As New CRet

        ' These three holders are reused for every tab, section and field. Each object must be
        ' added to its parent collection before the holder is pointed at the next one, or it is
        ' lost.
        Dim lObjZak As CZakladkaFormularza = Nothing
        Dim lObjSekcja As CSekcjaFormularza = Nothing
        Dim lObjPole As CBasePoleFormularza = Nothing
        '---------------------------------------
        Dim W1_POS1_SPACE_LEFT As Int16 = 40
        Dim W1_SPACE_LEFT As Int16 = 600
        Dim W2_SPACE_LEFT As Int16 = 850

        Dim SZ2 As Int16 = 80
        Dim SZ_POLA As Int16 = 25


        '------------------------------------------------------------------------------
        'Zakładka "AB" - Strona 1
        '------------------------------------------------------------------------------
        lObjZak = New CZakladkaFormularza(Me)
        lObjZak.Symbol = "AB"
        lObjZak.Nazwa = "A - B"

        '------------------------------------------------------------------------------
        'Sekcja "VAT7"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "VAT7"
        lObjSekcja.Nazwa = "VAT-7"


        ' Each label key pairs with its field by number, for example L_1 with P_1. Only the P_
        ' keys are read by Oblicz and Przelicz.
        lObjPole = New CPoleFormularzaLabel("L_1", "1. Identyfikator podatkowy NIP podatnika")
        lObjSekcja.Pola.Add(lObjPole)
        ' P_1 is a plain text field that starts empty until Oblicz copies the NIP into it.
        lObjPole = New CPoleFormularzaText("P_1", "")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.Width = 120
        lObjPole.MaxLenght = 10
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_4", "4. Miesiąc")
        lObjSekcja.Pola.Add(lObjPole)
        ' This field holds the quarter number 1 to 4 written by Oblicz, so one digit is enough.
        lObjPole = New CPoleFormularzaIntText("P_4", 0, "0")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.Width = 20
        lObjPole.MaxLenght = 1
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_5", "5. Rok")
        lObjSekcja.Pola.Add(lObjPole)
        ' The year field uses the mask "0000" and accepts four characters, matching the
        ' OkresDo.Rok value that Oblicz writes.
        lObjPole = New CPoleFormularzaIntText("P_5", 0, "0000")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.Width = 40
        lObjPole.MaxLenght = 4
        lObjSekcja.Pola.Add(lObjPole)
        ' The VAT7 section is added only after all its fields, so the tab holds it in its final
        ' form.
        lObjZak.Sekcje.Add(lObjSekcja)

        '------------------------------------------------------------------------------
        'Sekcja "A"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "A"
        lObjSekcja.Nazwa = "A. MIEJSCE I CEL SKLADANIA DEKLARACJI"

        lObjPole = New CPoleFormularzaLabel("L_6", "6. Urząd skarbowy")
        lObjSekcja.Pola.Add(lObjPole)
        ' P_6 gets 700 width and up to 255 characters because it holds the full tax office name in
        ' capitals.
        lObjPole = New CPoleFormularzaText("P_6", "")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.MaxLenght = 255
        lObjPole.Width = 700
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_7", "7. Cel złożenia formularza")
        lObjSekcja.Pola.Add(lObjPole)
        ' P_7_1 and P_7_2 share the group name "P_7". A new form starts as a filing (Yes) rather
        ' than a correction.
        lObjPole = New CPoleFormularzaYesNo("P_7_1", CApp.YesNo.Yes, "7.1. złozenie deklaracji", "P_7")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        ' This is the correction option of the P_7 group and starts as No. No method here changes
        ' it.
        lObjPole = New CPoleFormularzaYesNo("P_7_2", CApp.YesNo.No, "7.2. korekta deklaracji", "P_7")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' Section A goes onto the same AB tab after VAT7, so the tab shows the sections in the
        ' order of these Add calls.
        lObjZak.Sekcje.Add(lObjSekcja)

        '------------------------------------------------------------------------------
        'Sekcja "B"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "B"
        lObjSekcja.Nazwa = "B. DANE IDENTYFIKACYJNE PODATNIKA"

        lObjPole = New CPoleFormularzaLabel("L_8", "8. Rodzaj podatnika")
        lObjSekcja.Pola.Add(lObjPole)
        ' P_8_1 and P_8_2 share the group name "P_8". The non-natural-person option starts as Yes,
        ' matching the name and REGON that Oblicz writes into P_9.
        lObjPole = New CPoleFormularzaYesNo("P_8_1", CApp.YesNo.Yes, "8.1. podatnik niebędący osobą fizyczną", "P_8")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        ' This is the natural-person option of the P_8 group and starts as No. Oblicz still fills
        ' P_9 with company data whichever option is chosen.
        lObjPole = New CPoleFormularzaYesNo("P_8_2", CApp.YesNo.No, "8.2. osoba fizyczna", "P_8")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_9", "9. Nazwa pełna, REGON* / Nazwisko, pierwsze imię, data urodzenia**")
        lObjSekcja.Pola.Add(lObjPole)
        ' P_9 has the same 700 by 255 size as P_6 and holds the text built by Oblicz from the name
        ' and REGON.
        lObjPole = New CPoleFormularzaText("P_9", "")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.MaxLenght = 255
        lObjPole.Width = 700
        lObjSekcja.Pola.Add(lObjPole)

        lObjZak.Sekcje.Add(lObjSekcja)

        ' The AB tab is added last, after its three sections, so Zakladki gets a complete first
        ' tab.
        Zakladki.Add(lObjZak)


        '------------------------------------------------------------------------------
        'Zakładka "C" - Strona 2
        '------------------------------------------------------------------------------
        lObjZak = New CZakladkaFormularza(Me)
        lObjZak.Symbol = "C"
        lObjZak.Nazwa = "    C"

        '------------------------------------------------------------------------------
        'Sekcja "C"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "C"
        lObjSekcja.Nazwa = "C. ROZLICZENIE PODATKU NALEŻNEGO"

        ' The two column headers sit at the same SpaceLeft as the fields under them: 600 for the
        ' base column and 850 for the tax column.
        lObjPole = New CPoleFormularzaLabel("L_C_K1", "Podst. opod. w zł")
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_K2", "Podatek nal. w zł")
        ' Items with NewRow = False continue the row of the item before, so each row is built as
        ' description, number label and field or fields, in that order.
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' The description is given a fixed 520 by 30 box instead of sizing itself, so long texts
        ' stay left of the number label at 575.
        lObjPole = New CPoleFormularzaLabel("L_C_1", "1. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        ' The number label sits SZ_POLA to the left of its field. Changing W1_SPACE_LEFT moves the
        ' label and the field together.
        lObjPole = New CPoleFormularzaLabel("L_10", "10.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' Every money field starts at 0 and uses the "### ### ##0" mask, so digits are grouped in
        ' threes with no decimal places.
        lObjPole = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_2", "2. Dostawa towarów oraz świadczenie usług poza terytorium kraju")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_11", "11.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' The "w tym" row is indented by W1_POS1_SPACE_LEFT to set it off from row 2 above, while
        ' its field stays in the base column.
        lObjPole = New CPoleFormularzaLabel("L_C_2A", "2a. w tym świadczenie usług, októrych mowa w art 100, ust. 1 pkt 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_12", "12.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_12 is shown but not added into P_40. Its amount is already part of P_11.
        lObjPole = New CPoleFormularzaDec("P_12", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_3", "3. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_13", "13.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' Row 3a is indented like 2a. Its field P_14 sits in the base column but, like P_12, stays
        ' out of the P_40 sum.
        lObjPole = New CPoleFormularzaLabel("L_C_3A", "3a. w tym dostawa towarów, októrej mowa w art 129 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_14", "14.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_4", "4. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_15", "15.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' From this row on, a row can hold two fields. The base field comes first at 600, then its
        ' tax label and field at 850.
        lObjPole = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_16", "16.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_5", "5. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_17", "17.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' Row 5 follows the same two-column pattern, with P_17 as the base and P_18 as the tax.
        lObjPole = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_18", "18.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_6", "6. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_19", "19.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' Row 6 follows the same pattern, with P_19 as the base and P_20 as the tax.
        lObjPole = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_20", "20.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_7", "7. Wewnątrzwspólnotowa dostawa towarów")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_21", "21.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' Rows 7 and 8 have a base field only. Nothing is placed at 850 on these rows.
        lObjPole = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_8", "8. Eksport towarów")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_22", "22.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_9", "9. Wewnątrzwspólnotowe nabycie towarów")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_23", "23.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' Row 9 has both columns. Its tax field P_24 is added into P_41 in full before P_38 is
        ' taken off.
        lObjPole = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_24", "24.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_10", "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_25", "25.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_26", "26.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_11", "11. Import usług z wyłączeniem usług nabywanych przez podatników..., do których stosuje się art. 28b")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_27", "27.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_28", "28.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' Row 12 is indented like the "w tym" rows, but P_29 and P_30 are still added into P_40
        ' and P_41 in full.
        lObjPole = New CPoleFormularzaLabel("L_C_12", "12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_29", "29.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_30", "30.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_13", "13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_31", "31.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' Rows 14 and 15 are also indented, and their fields P_32 to P_35 are likewise part of
        ' both totals.
        lObjPole = New CPoleFormularzaLabel("L_C_14", "14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_32", "32.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_33", "33.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_15", "15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_34", "34.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_35", "35.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' Rows 36 to 39 have no base column, so their descriptions use the wider W2_SPACE_LEFT -
        ' SZ2 width.
        lObjPole = New CPoleFormularzaLabel("L_C_16", "16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_36", "36.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_36", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_17", "17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_37", "37.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_18", "18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_38", "38.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_38", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_19", "19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_39", "39.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_39", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' The totals label repeats the formulas that Przelicz applies. Changing the sums in
        ' Przelicz would leave this text out of step.
        lObjPole = New CPoleFormularzaLabel("L_C_RAZEM", "Razem: (Poz.40=suma kwot z poz. 10,11,13,15,17,19,21,22,23,25,27,29,31,32 i 34; Poz. 41= suma kwot z poz. 16,18,20,24,26,28,30,33,35,36 i 37 pomniejszona o kwotę z poz. 38 i 39)")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_40", "40.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
        ' P_40 is disabled because Przelicz overwrites it. P_41, P_51, P_54, P_56, P_57 and P_62
        ' are disabled for the same reason.
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_41", "41.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_41 sits in the tax column next to P_40 on the same row, and like P_40 it is only
        ' written by Przelicz.
        lObjPole = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' Section C is the only section on tab C. The tab is added once the totals row is in
        ' place.
        lObjZak.Sekcje.Add(lObjSekcja)
        Zakladki.Add(lObjZak)


        '------------------------------------------------------------------------------
        'Zakładka "D" - Strona 3
        '------------------------------------------------------------------------------
        lObjZak = New CZakladkaFormularza(Me)
        lObjZak.Symbol = "D"
        lObjZak.Nazwa = "    D"

        '------------------------------------------------------------------------------
        'Sekcja "D"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "D"
        lObjSekcja.Nazwa = "D. ROZLICZENIE PODATKU NALICZONEGO"
        ' Section D has no fields of its own. It is added first so its title heads D.1 to D.3 on
        ' this tab.
        lObjZak.Sekcje.Add(lObjSekcja)

        '------------------------------------------------------------------------------
        'Sekcja "D.1"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "D1"
        lObjSekcja.Nazwa = "D.1. PRZENIESIENIA"

        ' The single column header of D.1 sits at 850 above P_42, since this section has a tax
        ' column only.
        lObjPole = New CPoleFormularzaLabel("L_D1_K2", "Podatek do odl. w zł")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' The description box is 770 wide because there is no base field on this row to leave room
        ' for.
        lObjPole = New CPoleFormularzaLabel("L_D1_1", "Kwota nadwyżki z poprzedniej deklaracji. Kwota z poz. 'Kwota do przeniesienia na następny okres rozliczeniowy' z poprzedniej deklaracji lub wynikająca z decyzji.")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_42", "42.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_42 stays enabled. Oblicz writes 0 into it and the user can overwrite it before
        ' Przelicz adds it into P_51.
        lObjPole = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjZak.Sekcje.Add(lObjSekcja)

        '------------------------------------------------------------------------------
        'Sekcja "D2"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "D2"
        lObjSekcja.Nazwa = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"

        ' D.2 is the only part of tab D with two columns. Its net headers and fields sit at 600
        ' and its tax ones at 850.
        lObjPole = New CPoleFormularzaLabel("L_D2_K1", "Wart. netto w zł")
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_D2_K2", "Podatek nal. w zł")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D2_1", "Nabycie towarów i usług zaliczanych u podatnika do środków trwałych")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_43", "43.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_43 is the net value of fixed-asset purchases. It is filled by Oblicz, but Przelicz
        ' never reads it.
        lObjPole = New CPoleFormularzaDec("P_43", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_44", "44.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_44 is the fixed-asset input tax and one of the seven fields summed into P_51.
        lObjPole = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D2_2", "Nabycie towarów i usług pozostałych")
        lObjPole.AutoSize = False
        lObjPole.Width = W1_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_45", "45.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' Like P_43, P_45 is shown for information. Only its tax partner P_46 reaches P_51.
        lObjPole = New CPoleFormularzaDec("P_45", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_46", "46.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjZak.Sekcje.Add(lObjSekcja)

        '------------------------------------------------------------------------------
        'Sekcja "D3"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "D3"
        lObjSekcja.Nazwa = "D.3. PODATEK NALICZONY - DO ODLICZENIA (w zł)"

        lObjPole = New CPoleFormularzaLabel("L_D3_1", "Korekta podatku naliczonego od nabycia środków trwałych.")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_47", "47.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_47 to P_50 are single tax fields at 850, filled from the other VAT records and summed
        ' into P_51.
        lObjPole = New CPoleFormularzaDec("P_47", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D3_2", "Korekta podatku naliczonego od pozostałych nabyć.")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_48", "48.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_48", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D3_3", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 1 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_49", "49.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_49", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D3_4", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_50", "50.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_50", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' vbCrLf splits the label into a title line and the formula line. The formula lists the
        ' same seven fields that Przelicz adds into P_51.
        lObjPole = New CPoleFormularzaLabel("L_D3_5", "Razem kwota podatku naliczonego do odliczenia" & vbCrLf & "Należy wpisać sumę kwot z poz. 42,44,46,47,48,49,50")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_51", "51.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_51 is disabled because Przelicz overwrites it on every run.
        lObjPole = New CPoleFormularzaDec("P_51", 0, "### ### ##0")
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' Section D3 is done. Section E follows on the same tab, since no new CZakladkaFormularza
        ' is created before it.
        lObjZak.Sekcje.Add(lObjSekcja)

        '------------------------------------------------------------------------------
        'Sekcja "E"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        ' Section E holds the fields that Przelicz compares and derives: P_52 to P_62.
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "E"
        lObjSekcja.Nazwa = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"

        lObjPole = New CPoleFormularzaLabel("L_E_1", "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym " & vbCrLf & "Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51" & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_52", "52.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_52 stays enabled for user input. Przelicz uses it only when P_41 exceeds P_51.
        lObjPole = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_E_2", "Kwota podatku objęta zaniechaniem poboru." & vbCrLf & "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52" & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_53", "53.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_53 is entered by the user and is taken off P_54 together with P_52.
        lObjPole = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_E_3", "Kwota podatku podlegającego wpłacie do urzędu skarbowego)" & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0, wówczas poz. 54= poz. 41 - poz. 51 - poz. 52 - poz. 53, w przeciwnym wypadku należy wpisać 0")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_54", "54.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_54 is disabled. Its value is set by the P_41 against P_51 test in Przelicz.
        lObjPole = New CPoleFormularzaDec("P_54", 0, "### ### ##0")
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_E_4", "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_55", "55.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_55 is a user entry that Przelicz adds only when P_51 is at least P_41.
        lObjPole = New CPoleFormularzaDec("P_55", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_E_5", "Nadwyżka podatku naliczonego nad należnym." & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0, wówczas poz. 56= poz. 51 - poz. 41 + poz. 55, w przeciwnym wypadku należy wpisać 0")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_56", "56.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_56 is disabled. It decides in Przelicz whether P_57 and P_62 are worked out or forced
        ' to 0.
        lObjPole = New CPoleFormularzaDec("P_56", 0, "### ### ##0")
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' The refund label is indented by W1_POS1_SPACE_LEFT and its field P_57 sits in the tax
        ' column.
        lObjPole = New CPoleFormularzaLabel("L_E_6", "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_57", "57.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_57 is disabled because Przelicz sets it to the sum of P_58 to P_61, or to 0 when P_56
        ' is not positive.
        lObjPole = New CPoleFormularzaDec("P_57", 0, "### ### ##0")
        ' Because the user cannot type into P_57, the refund total can only change through P_58 to
        ' P_61.
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' The value 40 is written literally here, not as W1_POS1_SPACE_LEFT, so changing that
        ' constant does not move this label.
        lObjPole = New CPoleFormularzaLabel("L_E_7", "w tym kwota do zwrotu")
        lObjPole.SpaceLeft = 40
        lObjSekcja.Pola.Add(lObjPole)
        ' The labels for 58 to 61 sit on their own row, each SZ_POLA to the left of the field
        ' below it at 250, 450, 700 and 900.
        lObjPole = New CPoleFormularzaLabel("L_58", "58. na rachunek VAT")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 250 - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_59", "59. W term. 25 dni")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 450 - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_60", "60. W term. 60 dni")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 700 - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_61", "61. W term. 180 dni")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 900 - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)

        ' NewRow = True starts the field row beneath the labels. The SpaceLeft values here must
        ' stay in step with the label positions above.
        lObjPole = New CPoleFormularzaDec("P_58", 0, "### ### ##0")
        lObjPole.NewRow = True
        lObjPole.SpaceLeft = 250
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_59", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 450
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_60", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 700
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_61", 0, "### ### ##0")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 900
        lObjSekcja.Pola.Add(lObjPole)

        ' This label uses its own literal indent of 45, close to but not equal to the other
        ' indented descriptions.
        lObjPole = New CPoleFormularzaLabel("L_E_8", "Kwota do przeniesienia na następny okres rozliczeniowy" & vbCrLf & "Od kwoty z poz. 56 należy odjąć kwotę z poz. 57")
        lObjPole.AutoSize = False
        lObjPole.Width = W2_SPACE_LEFT - SZ2
        lObjPole.SpaceLeft = 45
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_62", "62.")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT - SZ_POLA
        lObjSekcja.Pola.Add(lObjPole)
        ' P_62 is disabled. Przelicz sets it to P_56 minus P_57, or to 0 when there is no excess.
        lObjPole = New CPoleFormularzaDec("P_62", 0, "### ### ##0")
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = W2_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        ' Section E is added to tab D, and then tab D goes into Zakladki as the third tab.
        lObjZak.Sekcje.Add(lObjSekcja)
        Zakladki.Add(lObjZak)

        '------------------------------------------------------------------------------
        'Zakładka "FH" - Strona 4
        '------------------------------------------------------------------------------
        lObjZak = New CZakladkaFormularza(Me)
        lObjZak.Symbol = "FH"
        lObjZak.Nazwa = "   F - H   "

        '------------------------------------------------------------------------------
        'Sekcja "F"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "F"
        lObjSekcja.Nazwa = "F. INFORMACJE DODATKOWE"

        ' The description box is only 150 wide, leaving room for the four checkboxes placed to its
        ' right on the same row.
        lObjPole = New CPoleFormularzaLabel("L_F_1", "Podatnik wykonywał w okresie rozliczeniowym" & vbCrLf & "czynności, o których mowa w (zaznaczyć wł. kwadraty)")
        lObjPole.AutoSize = False
        lObjPole.Width = 150
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        ' Unlike the P_7, P_8 and P_69 pairs, these checkboxes pass an empty group name.
        lObjPole = New CPoleFormularzaYesNo("P_63", CApp.YesNo.No, "art. 119 ustawy", "")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 200
        lObjSekcja.Pola.Add(lObjPole)

        ' P_64 to P_66 continue the row at 330, 550 and 700. Each is an independent Yes/No field
        ' that starts as No.
        lObjPole = New CPoleFormularzaYesNo("P_64", CApp.YesNo.No, "art. 120 ust. 4 lub 5 ustawy", "")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 330
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_65", CApp.YesNo.No, "art. 122 ustawy", "")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 550
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_66", CApp.YesNo.No, "art. 136 ustawy", "")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 700
        lObjSekcja.Pola.Add(lObjPole)

        ' P_67 starts a row of its own at 200, lining up with P_63 above.
        lObjPole = New CPoleFormularzaYesNo("P_67", CApp.YesNo.No, "67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy", "")
        lObjPole.NewRow = True
        lObjPole.SpaceLeft = 200
        lObjSekcja.Pola.Add(lObjPole)

        ' P_68 refers to P_58 in its text only. Przelicz neither reads P_68 nor links it to the
        ' P_58 amount.
        lObjPole = New CPoleFormularzaYesNo("P_68", CApp.YesNo.No, "68. Podatnik wnioskuje o zwrot podatku na rachunek VAT (wyk. w poz. 58)", "")
        lObjPole.NewRow = True
        lObjPole.SpaceLeft = 200
        lObjSekcja.Pola.Add(lObjPole)

        lObjZak.Sekcje.Add(lObjSekcja)

        '------------------------------------------------------------------------------
        'Sekcja "G"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "G"
        lObjSekcja.Nazwa = "G. INFORMACJA O ZAŁĄCZNIKU"

        ' Both labels come before the two choices and take full rows of their own.
        lObjPole = New CPoleFormularzaLabel("L_G", "Do niniejszej deklaracji dołączono (zaznaczyć właściwy kwadrat)")
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_69", "69. Zawiadomienie o skorygowaniu podstawy opodatkowania oraz kwoty podatku należnego (VAT-ZD)")
        lObjSekcja.Pola.Add(lObjPole)
        ' P_69_1 and P_69_2 share the group name "P_69". The form starts with "nie" set to Yes.
        lObjPole = New CPoleFormularzaYesNo("P_69_1", CApp.YesNo.No, "1. tak", "P_69")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)
        ' P_69_2, the "nie" option, is the one created with Yes, so the opposite option P_69_1
        ' starts as No.
        lObjPole = New CPoleFormularzaYesNo("P_69_2", CApp.YesNo.Yes, "2. nie", "P_69")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjZak.Sekcje.Add(lObjSekcja)

        '------------------------------------------------------------------------------
        'Sekcja "H"
        '------------------------------------------------------------------------------
        lObjSekcja = Nothing
        ' Section H holds the contact data that Oblicz fills from the current user and the company
        ' settings.
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "H"
        lObjSekcja.Nazwa = "H. DANE KONTAKTOWE PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"

        ' The printed numbers 70 to 74 differ from the keys P_72 to P_76. Oblicz writes by key, so
        ' the keys must stay as they are even if the printed numbering changes.
        lObjPole = New CPoleFormularzaLabel("L_72", "70. Imię")
        lObjSekcja.Pola.Add(lObjPole)
        ' P_72 and P_73 take up to 50 characters each and receive the upper-cased name parts from
        ' Oblicz.
        lObjPole = New CPoleFormularzaText("P_72", "")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.MaxLenght = 50
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_73", "71. Nazwisko")
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaText("P_73", "")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.MaxLenght = 50
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_74", "72. Adres e-mail")
        lObjSekcja.Pola.Add(lObjPole)
        ' The e-mail field is wider than the others, at 300 wide with up to 100 characters.
        lObjPole = New CPoleFormularzaText("P_74", "")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.MaxLenght = 100
        lObjPole.Width = 300
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_75", "73. Telefon kontaktowy")
        lObjSekcja.Pola.Add(lObjPole)
        ' The phone number field takes up to 50 characters and is filled from the company settings
        ' as stored.
        lObjPole = New CPoleFormularzaText("P_75", "")
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjPole.MaxLenght = 50
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_76", "74. Data wypełnienia")
        lObjSekcja.Pola.Add(lObjPole)
        ' The Now default is replaced by the user's system date whenever Oblicz runs.
        lObjPole = New CPoleFormularzaDate("P_76", Now)
        lObjPole.SpaceLeft = W1_POS1_SPACE_LEFT
        lObjSekcja.Pola.Add(lObjPole)

        lObjZak.Sekcje.Add(lObjSekcja)
        ' The FH tab is added last, so Zakladki ends with the four tabs in the order AB, C, D, FH.
        Zakladki.Add(lObjZak)

        ' lRet goes back unchanged. The result of PreparePola is the tab, section and field tree
        ' added to Zakladki.
        Return lRet
    End Function

End Class
