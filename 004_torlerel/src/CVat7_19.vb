''' <summary>
''' Defines the monthly VAT-7(19) declaration form on top of CBaseFormularz. PreparePola builds its
''' tabs, sections and fields. Oblicz fills those fields from company settings, the current user and
''' the period's VAT documents. Przelicz then derives the totals and settlement amounts from the
''' field values. All values pass through the field collection by string keys such as "P_41", using
''' GetPole and SetPoleValue, so these keys tie the three methods together. PreparePola has to
''' create the fields before Oblicz or Przelicz run, because both cast fetched fields to
''' CPoleFormularzaDec by key. Oblicz ends by calling Przelicz, and Przelicz reads only field
''' values, so it can also be run on its own to refresh the totals.
''' </summary>
Public Class CVat7_19
    Inherits CBaseFormularz

    ''' <summary>
    ''' Sets the identity this form keeps in the inherited fields: symbol, type and subtype, a
    ''' monthly period type, report name and display name. Both other constructors chain here first,
    ''' so these values are in place before a database object is attached or data is loaded.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        mvarSymbol = "VAT-7(19)"
        mvarTyp = eTyp.Vat7
        mvarSubTyp = eSubTyp.Vat_7_19
        mvarTypOkresu = eTypOkresu.Miesiac
        mvarReportName = "Vat_7_19"
        Nazwa = "VAT-7(19) Deklaracja dla podatku od towarów i usług"

    End Sub

    ''' <summary>
    ''' Chains to New() so the metadata is set, then attaches the given database object to the base
    ''' class. No data is loaded by this overload.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb)
        Call Me.New()
        MyBase.Db = lObjDb

    End Sub

    ''' <summary>
    ''' Chains to New() but does not set MyBase.Db.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Call Me.New()
        ' Only a positive id triggers Fill. An id of 0 or a negative id leaves a new, empty form
        ' that has only the metadata from New().
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing, so callers get no CBaseReport object from this form. The report name set in
    ''' New() is the only report-related value this class holds.
    ''' </summary>
    Friend Overrides Function ReportObject() As CBaseReport
        Return Nothing
    End Function

    ''' <summary>
    ''' Derives the computed fields from other field values alone, reading each value through
    ''' GetPole and writing through SetPoleValue. The steps run in a fixed order: P_40, P_41 and
    ''' P_51 first, then P_54 and P_56 from P_41 and P_51, then P_57 and P_62 from P_56. Each later
    ''' step reads back fields written earlier in this method, so moving a block above its inputs
    ''' would make it use the value those fields held before the call. The returned CRet is created
    ''' and returned unchanged.
    ''' </summary>
    Friend Overrides Function Przelicz() As CRet
        Dim lRet As CRet = New CRet

        ' lDec is reused as the running sum for each of the three totals and is reset to 0 before
        ' each one.
        Dim lDec As Decimal

        lDec = 0

        ' P_40 sums the base fields of section C. P_12 and P_14 are left out. Oblicz already adds
        ' the P_12 amount into P_11, so including P_12 here would count it twice. Example: P_10 =
        ' 100, P_11 = 250 (with P_12 = 50 inside it), P_19 = 1000 and all others 0 give P_40 =
        ' 1350. Each cast requires the key to have been created as CPoleFormularzaDec in
        ' PreparePola.
        lDec += CType(GetPole("P_10"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_11"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_13"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_15"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_17"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_19"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_21"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_22"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_23"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_25"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_27"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_29"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_31"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_32"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_34"), CPoleFormularzaDec).Value

        ' P_40 is stored, but no later step in this method reads it; only P_41 and P_51 feed the
        ' settlement below.
        SetPoleValue("P_40", lDec)

        lDec = 0

        ' P_41 sums the tax-column fields from P_16 to P_37, then subtracts P_38 and P_39.
        ' Example: P_20 = 230, P_24 = 46, P_38 = 46 and all others 0 give P_41 = 230.
        lDec += CType(GetPole("P_16"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_18"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_20"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_24"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_26"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_28"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_30"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_33"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_35"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_36"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_37"), CPoleFormularzaDec).Value
        lDec -= CType(GetPole("P_38"), CPoleFormularzaDec).Value
        lDec -= CType(GetPole("P_39"), CPoleFormularzaDec).Value

        ' P_41 must be stored before the P_54 and P_56 tests, which read it back through GetPole
        ' rather than from lDec.
        SetPoleValue("P_41", lDec)

        lDec = 0

        ' P_51 totals the carried-over amount P_42, the tax fields P_44 and P_46, and the
        ' corrections P_47 to P_50. The net-value fields P_43 and P_45 are not part of it.
        ' Example: P_44 = 23, P_46 = 115, P_48 = 10 and the rest 0 give P_51 = 148.
        lDec += CType(GetPole("P_42"), CPoleFormularzaDec).Value

        lDec += CType(GetPole("P_44"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_46"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_47"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_48"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_49"), CPoleFormularzaDec).Value
        lDec += CType(GetPole("P_50"), CPoleFormularzaDec).Value

        SetPoleValue("P_51", lDec)

        ' P_54 is filled only when P_41 is strictly greater than P_51; the entered P_52 and P_53
        ' are then taken off the difference. Example: P_41 = 1000, P_51 = 300, P_52 = 100, P_53 =
        ' 50 give P_54 = 550. When P_41 equals P_51 the difference is 0, which is not above 0, so
        ' P_54 becomes 0.
        If (CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value) > 0 Then
            SetPoleValue("P_54", CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_52"), CPoleFormularzaDec).Value - CType(GetPole("P_53"), CPoleFormularzaDec).Value)
        Else
            SetPoleValue("P_54", 0)
        End If

        ' This test uses >= 0, the mirror of the > 0 test above, so at most one of P_54 and P_56
        ' carries a nonzero difference. On a tie P_56 still receives P_55. Example: P_51 = 500,
        ' P_41 = 200, P_55 = 40 give P_56 = 340. P_51 = P_41 = 300 with P_55 = 40 gives P_56 = 40.
        If (CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value) >= 0 Then
            SetPoleValue("P_56", CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value + CType(GetPole("P_55"), CPoleFormularzaDec).Value)
        Else
            SetPoleValue("P_56", 0)
        End If

        ' Depends on P_56 as written just above. With a positive P_56, P_57 becomes the sum of the
        ' entered fields P_58 to P_61, and P_62 is what remains of P_56 after it. Otherwise both
        ' become 0, which also replaces anything typed into P_62. Example: P_56 = 340, P_58 = 100,
        ' P_60 = 40 give P_57 = 140 and P_62 = 200.
        If CType(GetPole("P_56"), CPoleFormularzaDec).Value > 0 Then
            SetPoleValue("P_57", CType(GetPole("P_58"), CPoleFormularzaDec).Value + CType(GetPole("P_59"), CPoleFormularzaDec).Value + CType(GetPole("P_60"), CPoleFormularzaDec).Value + CType(GetPole("P_61"), CPoleFormularzaDec).Value)
            ' Reads P_57 back from the field set on the previous line, so the two lines must keep
            ' this order.
            SetPoleValue("P_62", CType(GetPole("P_56"), CPoleFormularzaDec).Value - CType(GetPole("P_57"), CPoleFormularzaDec).Value)
        Else
            SetPoleValue("P_57", 0)
            SetPoleValue("P_62", 0)
        End If

        Return lRet

    End Function

    ''' <summary>
    ''' Fills the declaration from outside data: company settings in ObjApp.Config, the period in
    ''' OkresDo, the current user, and amounts collected by GetWrSprzDokumentyVat,
    ''' GetWrZakDokumentyVat and GetWrInneDokumentyVat. Each collector receives lPrzychody and
    ''' lRozchody, and the code reads both right after the call, so it relies on the call writing
    ''' them for the given type and pair of numbers. Fields not written here, such as P_14, P_52,
    ''' P_53, P_55, P_58 to P_61 and the yes/no options, keep what they held. Przelicz runs last so
    ''' that the totals match the new inputs.
    ''' </summary>
    Friend Overrides Function Oblicz() As CRet
        Dim lRet As CRet = New CRet

        ' lNetto and lRozchodyNetto add up two purchase calls for each pair of fields in section
        ' D.2. lPrzychody and lRozchody hold only the result of the latest call.
        Dim lPrzychody As Decimal
        Dim lNetto As Decimal
        Dim lRozchody As Decimal

        Dim lRozchodyNetto As Decimal

        lPrzychody = 0

        lRozchody = 0

        lNetto = 0
        lRozchodyNetto = 0

        ' Header values come from company configuration. P_6 and P_9 are upper-cased with UCase
        ' before they are stored.
        SetPoleValue("P_1", ObjApp.Config.FirmaNip)
        ' Month and year are both taken from OkresDo.
        SetPoleValue("P_4", OkresDo.Miesiac)
        SetPoleValue("P_5", OkresDo.Rok)
        SetPoleValue("P_6", UCase(ObjApp.Config.FirmaUrzadSkarbowy))
        ' P_9 joins the company name and FirmaRegon with ", " after upper-casing both, so the
        ' values "Firma" and "123" give "FIRMA, 123".
        SetPoleValue("P_9", UCase(ObjApp.Config.FirmaNazwa) & ", " & UCase(ObjApp.Config.FirmaRegon))

        ' Documents matched by eTypPtu.Zwolnione and eTypPod.SprzedazTowUslKraj with the pair 0, 0
        ' supply P_10. Only the first output is used.
        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        ' Format(…, "0") turns the amount into a string with no decimal places, so each amount
        ' written this way holds whole units; for example, 1234.56 becomes "1235".
        SetPoleValue("P_10", Format(lPrzychody, "0"))

        ' P_11 and P_12 need arithmetic, so the formatted strings are converted back to Decimal
        ' with PVToDecimal before they are added. In Visual Basic, + on two strings would join
        ' them instead of adding them. The rounding from Format still applies first.
        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, Nothing)
        Dim lDecP11 As Decimal = PVToDecimal(Format(lPrzychody, "0"), 2)

        ' The call for P_12 uses SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4 with the pair -1,
        ' -1, unlike the 0, 0 passed for the P_11 amount.
        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, Nothing)
        Dim lDecP12 As Decimal = PVToDecimal(Format(lPrzychody, "0"), 2)

        ' P_11 is the SprzedazTowUslZagranica amount plus the P_12 amount, so P_12 is part of
        ' P_11. Example: 200 and 50 give P_11 = 250 and P_12 = 50. This is why Przelicz leaves
        ' P_12 out of P_40.
        SetPoleValue("P_11", lDecP11 + lDecP12)
        SetPoleValue("P_12", lDecP12)

        ' Domestic Opodatkowane sales with the pair 0, 0 go to P_13. The next three calls pass the
        ' pairs 3, 5 and 7, 8 and 22, 23, and each fills one base field and one tax field. The
        ' labels of the matching rows in PreparePola name the rates 0%, 5%, 7% or 8%, and 22% or
        ' 23%.
        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        SetPoleValue("P_13", Format(lPrzychody, "0"))

        ' Where a row has two columns, lPrzychody goes to the base field and lRozchody to the tax
        ' field, as in P_15 and P_16.
        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 3, 5, Nothing)
        SetPoleValue("P_15", Format(lPrzychody, "0"))
        SetPoleValue("P_16", Format(lRozchody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, Nothing)
        SetPoleValue("P_17", Format(lPrzychody, "0"))
        SetPoleValue("P_18", Format(lRozchody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, Nothing)
        SetPoleValue("P_19", Format(lPrzychody, "0"))
        SetPoleValue("P_20", Format(lRozchody, "0"))

        ' The remaining sales types all pass -1, -1 as the pair. Rows that have only a base column
        ' (P_21, P_22, P_31) use only lPrzychody.
        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, Nothing)
        SetPoleValue("P_21", Format(lPrzychody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, Nothing)
        SetPoleValue("P_22", Format(lPrzychody, "0"))

        ' SprzedazWewWspolnotNabycie fills both P_23 and P_24. P_38 further down is filled from a
        ' separate type, SprzedazWewnWspNabSrTranspArt103Ust3_Ust4.
        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, Nothing)
        SetPoleValue("P_23", Format(lPrzychody, "0"))
        SetPoleValue("P_24", Format(lRozchody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, Nothing)
        SetPoleValue("P_25", Format(lPrzychody, "0"))
        SetPoleValue("P_26", Format(lRozchody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, Nothing)
        SetPoleValue("P_27", Format(lPrzychody, "0"))
        SetPoleValue("P_28", Format(lRozchody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, Nothing)
        SetPoleValue("P_29", Format(lPrzychody, "0"))
        SetPoleValue("P_30", Format(lRozchody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, -1, -1, Nothing)
        SetPoleValue("P_31", Format(lPrzychody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, Nothing)
        SetPoleValue("P_32", Format(lPrzychody, "0"))
        SetPoleValue("P_33", Format(lRozchody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, -1, -1, Nothing)
        SetPoleValue("P_34", Format(lPrzychody, "0"))
        SetPoleValue("P_35", Format(lRozchody, "0"))

        ' P_36 and P_37 take only lRozchody, because their rows have only a tax box in the layout.
        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)
        SetPoleValue("P_36", Format(lRozchody, "0"))

        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)
        SetPoleValue("P_37", Format(lRozchody, "0"))

        ' P_38 receives the tax amount from this call. P_39 is reset to 0; Przelicz subtracts both
        ' from P_41.
        GetWrSprzDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)
        SetPoleValue("P_38", Format(lRozchody, "0"))
        SetPoleValue("P_39", Format(0, "0"))

        ' P_42 is set to 0 on every run, so a carried-over amount typed there earlier is lost when
        ' Oblicz runs again. It has to be typed again, and Przelicz run again, before P_51
        ' includes it.
        SetPoleValue("P_42", Format(0, "0"))

        lNetto = 0
        lRozchodyNetto = 0

        ' The net value (lPrzychody) and the tax (lRozchody) of ZakupSrTrwZwZeSprzOp and
        ' ZakupSrTrwZwZeSprzZwIOp are added together. Example: 1000/230 and 500/115 give P_43 =
        ' 1500 and P_44 = 345. The raw Decimals are summed and the total is formatted once, so 0.4
        ' + 0.4 gives "1", where rounding each part first would give 0.
        GetWrZakDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
        lNetto += lPrzychody
        lRozchodyNetto += lRozchody

        GetWrZakDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
        lNetto += lPrzychody
        lRozchodyNetto += lRozchody

        SetPoleValue("P_43", Format(lNetto, "0"))
        SetPoleValue("P_44", Format(lRozchodyNetto, "0"))

        ' Both sums are reset before the second pair; without this, P_45 and P_46 would also
        ' include the fixed-asset amounts.
        lNetto = 0
        lRozchodyNetto = 0

        GetWrZakDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
        lNetto += lPrzychody
        lRozchodyNetto += lRozchody

        GetWrZakDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
        lNetto += lPrzychody
        lRozchodyNetto += lRozchody

        ' P_45 and P_46 repeat the same pattern for ZakupZwZeSprzOp and ZakupZwZeSprzZwIOp.
        SetPoleValue("P_45", Format(lNetto, "0"))
        SetPoleValue("P_46", Format(lRozchodyNetto, "0"))

        ' The corrections P_47 to P_50 come from GetWrInneDokumentyVat and use only the tax
        ' output.
        GetWrInneDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
        SetPoleValue("P_47", Format(lRozchody, "0"))

        GetWrInneDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
        SetPoleValue("P_48", Format(lRozchody, "0"))

        GetWrInneDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
        SetPoleValue("P_49", Format(lRozchody, "0"))

        GetWrInneDokumentyVat(lPrzychody, lRozchody, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
        SetPoleValue("P_50", Format(lRozchody, "0"))

        ' Contact fields come from the current user and company settings. P_76 gets the date held
        ' in ObjApp.CurrentUser.Config.DataSystemowa, formatted as yyyy-MM-dd, not the clock time.
        SetPoleValue("P_72", UCase(ObjApp.CurrentUser.Imie))
        SetPoleValue("P_73", UCase(ObjApp.CurrentUser.Nazwisko))
        SetPoleValue("P_74", ObjApp.Config.FirmaEMail)
        SetPoleValue("P_75", ObjApp.Config.FirmaTelefonPod)
        SetPoleValue("P_76", Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd"))

        ' Totals are derived only after all source fields are written. The CRet returned by
        ' Przelicz is ignored, and lRet is returned as created.
        Przelicz()

        Return lRet

    End Function

    ''' <summary>
    ''' Builds the form layout: four tabs (AB, C, D and FH), each holding sections that hold labels
    ''' and input fields, added to Zakladki in that order. The keys created here are the names
    ''' Oblicz and Przelicz look up, and each amount key they cast must be built as
    ''' CPoleFormularzaDec. Horizontal placement uses absolute SpaceLeft offsets derived from the
    ''' constants below.
    ''' </summary>
    Friend Overrides Function PreparePola() As CRet
        Dim lRet As CRet = New CRet

        Dim lObjZakl As CZakladkaFormularza = Nothing
        Dim lObjSekcja As CSekcjaFormularza = Nothing

        Dim lObjPole As CBasePoleFormularza = Nothing

        ' cSpaceLeft indents inputs and sub-items beneath their labels.
        Const cSpaceLeft As Int16 = 40

        ' cCol1 and cCol2 are the left offsets of the base column and the tax column. Column
        ' headers, number labels and amount boxes are all placed from them, so changing one moves
        ' a whole column.
        Const cCol1 As Int16 = 600
        Const cCol2 As Int16 = 850

        ' cCol1Szer sizes the description label that ends before a column: 600 - 80 = 520 for rows
        ' that start at the base column, and 850 - 80 = 770 for rows with only a tax column.
        Const cCol1Szer As Int16 = 80
        ' cCol1SzerLab places each position-number label just left of its box: 600 - 25 = 575 and
        ' 850 - 25 = 825.
        Const cCol1SzerLab As Int16 = 25

        ' Tab AB holds the heading section VAT7 plus sections A and B.
        lObjZakl = New CZakladkaFormularza(Me)
        lObjZakl.Symbol = "AB"
        lObjZakl.Nazwa = "A - B"

        lObjSekcja = Nothing

        ' P_1 accepts up to 10 characters. P_4 and P_5 are integer inputs with the formats "00"
        ' and "0000"; Oblicz writes all three.
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "VAT7"
        lObjSekcja.Nazwa = "VAT-7"

        lObjPole = New CPoleFormularzaLabel("L_1", "1. Identyfikator podatkowy NIP podatnika")
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaText("P_1", "")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjPole.Width = 120
        lObjPole.MaxLenght = 10
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_4", "4. Miesiąc")
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaIntText("P_4", 0, "00")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjPole.Width = 20
        lObjPole.MaxLenght = 2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_5", "5. Rok")
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaIntText("P_5", 0, "0000")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjPole.Width = 40
        lObjPole.MaxLenght = 4
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)

        lObjSekcja = Nothing

        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "A"
        lObjSekcja.Nazwa = "A. MIEJSCE I CEL SKLADANIA DEKLARACJI"

        lObjPole = New CPoleFormularzaLabel("L_6", "6. Urząd skarbowy")
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaText("P_6", "")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjPole.MaxLenght = 255
        lObjPole.Width = 700
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_7", "7. Cel złożenia formularza")
        lObjSekcja.Pola.Add(lObjPole)

        ' P_7_1 and P_7_2 pass the same group key "P_7" with opposite defaults, the first set to
        ' Yes. P_8_1/P_8_2 below and P_69_1/P_69_2 in section G follow the same pattern.
        lObjPole = New CPoleFormularzaYesNo("P_7_1", CApp.YesNo.Yes, "7.1. złozenie deklaracji", "P_7")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_7_2", CApp.YesNo.No, "7.2. korekta deklaracji", "P_7")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)

        lObjSekcja = Nothing

        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "B"
        lObjSekcja.Nazwa = "B. DANE IDENTYFIKACYJNE PODATNIKA"

        lObjPole = New CPoleFormularzaLabel("L_8", "8. Rodzaj podatnika")
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_8_1", CApp.YesNo.Yes, "8.1. podatnik niebędący osobą fizyczną", "P_8")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_8_2", CApp.YesNo.No, "8.2. osoba fizyczna", "P_8")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_9", "9. Nazwa pełna, REGON* / Nazwisko, pierwsze imię, data urodzenia**")
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaText("P_9", "")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjPole.MaxLenght = 255
        lObjPole.Width = 700
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)

        ' The tab is added only after all its sections have been added to it.
        Zakladki.Add(lObjZakl)

        ' Tab C holds section C, laid out as a table with the base column at cCol1 and the tax
        ' column at cCol2.
        lObjZakl = New CZakladkaFormularza(Me)
        lObjZakl.Symbol = "C"
        lObjZakl.Nazwa = "    C"

        lObjSekcja = Nothing

        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "C"
        lObjSekcja.Nazwa = "C. ROZLICZENIE PODATKU NALEŻNEGO"

        ' Column headers share their SpaceLeft values with the amount boxes below, so they line up
        ' with them. The second header sets NewRow = False to sit on the same row as the first.
        lObjPole = New CPoleFormularzaLabel("L_C_K1", "Podst. opod. w zł") : lObjPole.SpaceLeft = cCol1 : lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_C_K2", "Podatek nal. w zł") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 : lObjSekcja.Pola.Add(lObjPole)

        ' Each row follows one pattern: a fixed-size description label (AutoSize off, width 520,
        ' height 30), a number label at 575 and a CPoleFormularzaDec at 600 with format "### ###
        ' ##0". Rows with tax add a number label at 825 and a tax box at 850.
        lObjPole = New CPoleFormularzaLabel("L_C_1", "1. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_10", "10.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_10", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_2", "2. Dostawa towarów oraz świadczenie usług poza terytorium kraju")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_11", "11.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_11", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)

        ' Sub-items 2a and 3a (P_12 and P_14) differ from the other rows only by the cSpaceLeft
        ' indent on their description label.
        lObjPole = New CPoleFormularzaLabel("L_C_2A", "2a. w tym świadczenie usług, októrych mowa w art 100, ust. 1 pkt 4 ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.SpaceLeft = cSpaceLeft : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_12", "12.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_12", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_3", "3. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_13", "13.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_13", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_3A", "3a. w tym dostawa towarów, októrej mowa w art 129 ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.SpaceLeft = cSpaceLeft : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_14", "14.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_14", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_4", "4. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_15", "15.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_15", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_16", "16.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_16", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_5", "5. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_17", "17.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_17", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_18", "18.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_18", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_6", "6. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_19", "19.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_19", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_20", "20.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_20", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_7", "7. Wewnątrzwspólnotowa dostawa towarów")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_21", "21.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_21", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_8", "8. Eksport towarów")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_22", "22.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_22", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_9", "9. Wewnątrzwspólnotowe nabycie towarów")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_23", "23.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_23", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_24", "24.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_24", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_10", "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_25", "25.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_25", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_26", "26.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_26", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_11", "11. Import usług z wyłączeniem usług nabywanych przez podatników..., do których stosuje się art. 28b")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_27", "27.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_27", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_28", "28.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_28", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_12", "12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.SpaceLeft = cSpaceLeft : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_29", "29.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_29", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_30", "30.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_30", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_13", "13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_31", "31.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_31", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_14", "14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.SpaceLeft = cSpaceLeft : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_32", "32.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_32", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_33", "33.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_33", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_15", "15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.SpaceLeft = cSpaceLeft : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_34", "34.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_34", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_35", "35.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_35", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        ' Rows 16 to 19 have only a tax box, so their description label is 850 - 80 = 770 wide.
        lObjPole = New CPoleFormularzaLabel("L_C_16", "16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_36", "36.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_36", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_17", "17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_37", "37.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_37", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_18", "18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_38", "38.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_38", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_C_19", "19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_39", "39.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_39", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        ' Summary row. P_40 and P_41 are created with Enabled = False; their values come from
        ' Przelicz, which overwrites them on each run, and the label states the same sums Przelicz
        ' computes.
        lObjPole = New CPoleFormularzaLabel("L_C_RAZEM", "Razem: (Poz.40=suma kwot z poz. 10,11,13,15,17,19,21,22,23,25,27,29,31,32 i 34; Poz. 41= suma kwot z poz. 16,18,20,24,26,28,30,33,35,36 i 37 pomniejszona o kwotę z poz. 38 i 39)")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_40", "40.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_40", Nothing, "### ### ##0") : lObjPole.Enabled = False : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_41", "41.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_41", Nothing, "### ### ##0") : lObjPole.Enabled = False : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)

        Zakladki.Add(lObjZakl)

        ' Tab D holds sections D, D.1, D.2, D.3 and E.
        lObjZakl = New CZakladkaFormularza(Me)
        lObjZakl.Symbol = "D"
        lObjZakl.Nazwa = "    D"

        lObjSekcja = Nothing

        ' Section D holds no fields and is added only as a heading before D.1.
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "D"
        lObjSekcja.Nazwa = "D. ROZLICZENIE PODATKU NALICZONEGO"

        lObjZakl.Sekcje.Add(lObjSekcja)
        lObjSekcja = Nothing

        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "D1"
        lObjSekcja.Nazwa = "D.1. PRZENIESIENIA"

        ' D.1 has only a tax column, so only the second header is created.
        lObjPole = New CPoleFormularzaLabel("L_D1_K2", "Podatek do odl. w zł") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 : lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D1_1", "Kwota nadwyżki z poprzedniej deklaracji. Kwota z poz. 'Kwota do przeniesienia na następny okres rozliczeniowy' z poprzedniej deklaracji lub wynikająca z decyzji.")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_42", "42.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        ' P_42 stays editable, but Oblicz resets it to 0 on each run.
        lObjPole = New CPoleFormularzaDec("P_42", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)
        lObjSekcja = Nothing

        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "D2"
        lObjSekcja.Nazwa = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"

        ' In D.2, P_43 and P_45 receive net values in the first column and are not part of P_51;
        ' P_44 and P_46 form the tax column.
        lObjPole = New CPoleFormularzaLabel("L_D2_K1", "Wart. netto w zł") : lObjPole.SpaceLeft = cCol1 : lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_D2_K2", "Podatek nal. w zł") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 : lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D2_1", "Nabycie towarów i usług zaliczanych u podatnika do środków trwałych")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_43", "43.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_43", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_44", "44.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_44", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D2_2", "Nabycie towarów i usług pozostałych")
        lObjPole.AutoSize = False : lObjPole.Width = cCol1 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_45", "45.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_45", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol1
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_46", "46.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_46", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)

        lObjSekcja = Nothing

        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "D3"
        lObjSekcja.Nazwa = "D.3. PODATEK NALICZONY - DO ODLICZENIA (w zł)"

        ' The D.3 corrections P_47 to P_50 are single tax-column rows, and all of them are added
        ' into P_51.
        lObjPole = New CPoleFormularzaLabel("L_D3_1", "Korekta podatku naliczonego od nabycia środków trwałych.")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_47", "47.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_47", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D3_2", "Korekta podatku naliczonego od pozostałych nabyć.")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_48", "48.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_48", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D3_3", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 1 ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_49", "49.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_49", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D3_4", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 4 ustawy")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_50", "50.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_50", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_D3_5", "Razem kwota podatku naliczonego do odliczenia" & vbCrLf & "Należy wpisać sumę kwot z poz. 42,44,46,47,48,49,50")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_51", "51.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        ' P_51 is disabled like P_40 and P_41; Przelicz writes it.
        lObjPole = New CPoleFormularzaDec("P_51", Nothing, "### ### ##0") : lObjPole.Enabled = False : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)
        lObjSekcja = Nothing

        ' Section E is added to tab D rather than to a tab of its own.
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "E"
        lObjSekcja.Nazwa = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"

        lObjPole = New CPoleFormularzaLabel("L_E_1", "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym " & vbCrLf &
                                                     "Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51" & vbCrLf &
                                                     "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_52", "52.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        ' P_52 and P_53 are inputs that nothing in this class writes; Przelicz subtracts them when
        ' it computes P_54.
        lObjPole = New CPoleFormularzaDec("P_52", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_E_2", "Kwota podatku objęta zaniechaniem poboru." & vbCrLf &
                                                     "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52" & vbCrLf &
                                                     "Jeżeli różnica kwot pomiędzy poz. 41 i 51 pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_53", "53.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_53", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_E_3", "Kwota podatku podlegającego wpłacie do urzędu skarbowego)" & vbCrLf &
                                                     "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0, " &
                                                     "wówczas poz. 54= poz. 41 - poz. 51 - poz. 52 - poz. 53, w przeciwnym wypadku należy wpisać 0")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_54", "54.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        ' P_54, P_56 and P_57 are disabled, since Przelicz computes them. P_55, placed between
        ' them, is an input that Przelicz adds into P_56.
        lObjPole = New CPoleFormularzaDec("P_54", Nothing, "### ### ##0") : lObjPole.Enabled = False : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_E_4", "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_55", "55.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_55", Nothing, "### ### ##0") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_E_5", "Nadwyżka podatku naliczonego nad należnym." & vbCrLf &
                                                     "Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0, " &
                                                     "wówczas poz. 56= poz. 51 - poz. 41 + poz. 55, w przeciwnym wypadku należy wpisać 0")

        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_56", "56.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaDec("P_56", Nothing, "### ### ##0") : lObjPole.Enabled = False : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_E_6", "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.SpaceLeft = cSpaceLeft : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_57", "57.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        ' P_57 is computed as the sum of P_58 to P_61, which are laid out below it.
        lObjPole = New CPoleFormularzaDec("P_57", Nothing, "### ### ##0") : lObjPole.Enabled = False : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        ' In the caption row for P_58 to P_61, each number label sits 25 units left of the box it
        ' names (225, 425, 625 and 825).
        lObjPole = New CPoleFormularzaLabel("L_E_7", "w tym kwota do zwrotu")
        lObjPole.SpaceLeft = 40
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_58", "58. na rachunek VAT")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 250 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_59", "59. W term. 25 dni")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 450 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_60", "60. W term. 60 dni")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 650 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_61", "61. W term. 180 dni")
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = 850 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)

        ' NewRow = True starts the row of the four refund boxes under their captions at 250, 450,
        ' 650 and 850; the other three continue that row.
        lObjPole = New CPoleFormularzaDec("P_58", Nothing, "### ### ##0")
        lObjPole.NewRow = True : lObjPole.SpaceLeft = 250
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_59", Nothing, "### ### ##0")
        lObjPole.NewRow = False : lObjPole.SpaceLeft = 450
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_60", Nothing, "### ### ##0")
        lObjPole.NewRow = False : lObjPole.SpaceLeft = 650
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_61", Nothing, "### ### ##0")
        lObjPole.NewRow = False : lObjPole.SpaceLeft = 850
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_E_8", "Kwota do przeniesienia na następny okres rozliczeniowy" & vbCrLf &
                                                     "Od kwoty z poz. 56 należy odjąć kwotę z poz. 57")
        lObjPole.AutoSize = False : lObjPole.Width = cCol2 - cCol1Szer : lObjPole.SpaceLeft = 45 : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaLabel("L_62", "62.") : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2 - cCol1SzerLab
        lObjSekcja.Pola.Add(lObjPole)
        ' P_62 is explicitly Enabled = True, so it can be typed into, but Przelicz replaces it
        ' with P_56 - P_57, or with 0, whenever it runs.
        lObjPole = New CPoleFormularzaDec("P_62", Nothing, "### ### ##0") : lObjPole.Enabled = True : lObjPole.NewRow = False : lObjPole.SpaceLeft = cCol2
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)
        lObjSekcja = Nothing

        Zakladki.Add(lObjZakl)

        ' Tab FH holds sections F, G and H.
        lObjZakl = New CZakladkaFormularza(Me)
        lObjZakl.Symbol = "FH"
        lObjZakl.Nazwa = "   F - H   "

        lObjSekcja = Nothing

        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "F"
        lObjSekcja.Nazwa = "F. INFORMACJE DODATKOWE"

        lObjPole = New CPoleFormularzaLabel("L_F_1", "Podatnik wykonywał w okresie rozliczeniowym" & vbCrLf & "czynności, o których mowa w (zaznaczyć wł. kwadraty)")
        lObjPole.AutoSize = False : lObjPole.Width = 150 : lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_63 to P_68 pass an empty group key instead of a shared one, and all default to No.
        ' P_63 to P_66 share one row, and P_67 and P_68 each start a new row.
        lObjPole = New CPoleFormularzaYesNo("P_63", CApp.YesNo.No, "art. 119 ustawy", "")
        lObjPole.NewRow = False : lObjPole.SpaceLeft = 200
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_64", CApp.YesNo.No, "art. 120 ust. 4 lub 5 ustawy", "")
        lObjPole.NewRow = False : lObjPole.SpaceLeft = 330
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_65", CApp.YesNo.No, "art. 122 ustawy", "")
        lObjPole.NewRow = False : lObjPole.SpaceLeft = 550
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_66", CApp.YesNo.No, "art. 136 ustawy", "")
        lObjPole.NewRow = False : lObjPole.SpaceLeft = 700
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_67", CApp.YesNo.No, "67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy", "")
        lObjPole.NewRow = True : lObjPole.SpaceLeft = 200
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaYesNo("P_68", CApp.YesNo.No, "68. Podatnik wnioskuje o zwrot podatku na rachunek VAT (wyk. w poz. 58)", "")
        lObjPole.NewRow = True : lObjPole.SpaceLeft = 200
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)

        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "G"
        lObjSekcja.Nazwa = "G. INFORMACJA O ZAŁĄCZNIKACH"

        lObjPole = New CPoleFormularzaLabel("L_G", "Do niniejszej deklaracji dołączono (zaznaczyć właściwy kwadrat)")
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_69", "69. Zawiadomienie o skorygowaniu podstawy opodatkowania oraz kwoty podatku należnego (VAT-ZD)")
        lObjSekcja.Pola.Add(lObjPole)

        ' Under group key P_69, P_69_2 defaults to Yes and P_69_1 defaults to No.
        lObjPole = New CPoleFormularzaYesNo("P_69_1", CApp.YesNo.No, "1. tak", "P_69")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjSekcja.Pola.Add(lObjPole)
        lObjPole = New CPoleFormularzaYesNo("P_69_2", CApp.YesNo.Yes, "2. nie", "P_69")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)

        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "H"
        lObjSekcja.Nazwa = "H. DANE KONTAKTOWE PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"

        ' Keys P_72 to P_76 carry labels numbered 70 to 74. Oblicz writes to these keys, so
        ' renumbering the keys to match the labels would require changing Oblicz as well.
        lObjPole = New CPoleFormularzaLabel("L_72", "70. Imię")
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaText("P_72", "")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjPole.MaxLenght = 50
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_73", "71. Nazwisko")
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaText("P_73", "")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjPole.MaxLenght = 50
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_74", "72. Adres e-mail")
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaText("P_74", "")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjPole.MaxLenght = 100
        lObjPole.Width = 300
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_75", "73. Telefon kontaktowy")
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaText("P_75", "")
        lObjPole.SpaceLeft = cSpaceLeft
        lObjPole.MaxLenght = 50
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_76", "74. Data wypełnienia")
        lObjSekcja.Pola.Add(lObjPole)

        ' P_76 starts with the current time from Now, but Oblicz replaces it with the configured
        ' system date as a yyyy-MM-dd string.
        lObjPole = New CPoleFormularzaDate("P_76", Now)
        lObjPole.SpaceLeft = cSpaceLeft
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakl.Sekcje.Add(lObjSekcja)

        Zakladki.Add(lObjZakl)

        ' lRet is returned exactly as created; nothing in this method changes it.
        Return lRet

    End Function

End Class
