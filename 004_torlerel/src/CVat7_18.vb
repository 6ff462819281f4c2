''' <summary>
''' The monthly VAT-7 return, form version 18. PreparePola builds the tabs and fields, Oblicz fills
''' them from data, and Przelicz computes the totals.
''' </summary>
Public Class CVat7_18
    Inherits CBaseFormularz
    ''' <summary>
    ''' Sets the identifiers shared by every constructor: symbol, form type and subtype, a monthly
    ''' period and the report name.
    ''' </summary>
    Friend Sub New()
        ' MyBase.New() has to be the first statement of a Visual Basic constructor, so every
        ' assignment below runs after the base class has set itself up.
        MyBase.New()

        ' mvarSymbol, mvarSubTyp, mvarReportName and Nazwa all carry the version 18 marking. If
        ' this class is copied for another form version, change them together so the symbol,
        ' subtype, report and displayed name stay consistent.
        mvarSymbol = "VAT-7(18)"
        mvarTyp = eTyp.Vat7
        mvarSubTyp = eSubTyp.Vat_7_18
        ' A monthly period is what allows Oblicz to take both P_4 and P_5 from OkresDo alone,
        ' without also looking at the start of the period.
        mvarTypOkresu = eTypOkresu.Miesiac
        mvarReportName = "Vat_7_18"
        Nazwa = "VAT-7(18) Deklaracja dla podatku od towarów i usług"
    End Sub

    ''' <summary>
    ''' This overload runs the parameterless constructor first, so the form identifiers are set
    ''' before the database object is attached. It loads no record.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' The form is loaded only for a positive id; 0 or a negative id leaves an empty form with the
    ''' defaults from New().
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        ' Me.New() sets symbol, type, subtype and period before Fill runs, so Fill works on a form
        ' whose identifiers are already in place.
        Me.New()
        ' This overload never assigns Db, so Fill works with whatever Db holds after the base
        ' constructor has run.
        If (lInt32Id > 0) Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' This form supplies no report object; callers receive Nothing.
    ''' </summary>
    Friend Overrides Function ReportObject() As CBaseReport
        ' Callers must test the result for Nothing before they use it.
        Return Nothing
    End Function

    ''' <summary>
    ''' Recalculates every derived field from the values now on the form: P_40, P_41, P_51, P_54,
    ''' P_56, P_57 and P_62. The order is required. Section E reads P_41 and P_51 back from the
    ''' fields, so the totals must be stored first. Every id read here must exist as a
    ''' CPoleFormularzaDec in PreparePola, or the CType cast throws.
    ''' </summary>
    Friend Overrides Function Przelicz() As CRet
        ' lRet is returned exactly as created, because nothing below sets it. A missing field or a
        ' failed cast shows up as an exception, not through the returned CRet.
        Dim lRet As New CRet
        ' One accumulator is reused for P_40, P_41 and P_51, which is why it is reset to 0 before
        ' each total.
        Dim lDecRazem As Decimal

        '********************* oblicz c.Rozliczenie podatku należnego ********************
        lDecRazem = 0
        lDecRazem = 0
        ' P_40 is the sum of the tax-base column for items 10, 11, 13, 15, 17, 19, 21, 22, 23, 25,
        ' 27, 29, 31, 32 and 34. P_12 and P_14 are not added, because they are "of which" parts of
        ' P_11 and P_13.
        lDecRazem += CType(GetPole("P_10"), CPoleFormularzaDec).Value
        ' As Oblicz writes it, P_11 already contains the 11a amount that is also stored in P_12.
        ' For example, parts of 300 and 100 give P_11=400 and P_12=100, and P_40 takes the 400
        ' once.
        lDecRazem += CType(GetPole("P_11"), CPoleFormularzaDec).Value
        ' P_13 is the 0% base. Its "of which" part, P_14, is left out for the same reason as P_12.
        lDecRazem += CType(GetPole("P_13"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_15"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_17"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_19"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_21"), CPoleFormularzaDec).Value
        ' P_21, P_22 and P_31 have no tax field on the form. They appear only in this base-column
        ' sum and never in P_41.
        lDecRazem += CType(GetPole("P_22"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_23"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_25"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_27"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_29"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_31"), CPoleFormularzaDec).Value
        ' P_32 and P_34 are base amounts whose tax sits in P_33 and P_35, which the P_41 sum below
        ' adds.
        lDecRazem += CType(GetPole("P_32"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_34"), CPoleFormularzaDec).Value

        ' Nothing later in Przelicz reads P_40 back. It is a displayed total only, unlike P_41,
        ' which section E depends on.
        SetPoleValue("P_40", lDecRazem)

        ' P_41 is the output tax: the tax column of items 16 to 37 minus P_38 and P_39. For
        ' example, P_16=50, P_20=230, P_38=10, P_39=0 and all other items at 0 give P_41=270.
        lDecRazem = 0
        ' The tax column starts at P_16 because rows 10 to 14 (exempt, outside the country and 0%)
        ' have no tax field.
        lDecRazem += CType(GetPole("P_16"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_18"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_20"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_24"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_26"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_28"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_30"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_33"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_35"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_36"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_37"), CPoleFormularzaDec).Value
        ' The label of P_38 describes tax that is already shown in item 24. Subtracting it here
        ' takes that part back out of the total built from P_24.
        lDecRazem -= CType(GetPole("P_38"), CPoleFormularzaDec).Value
        ' Oblicz always writes 0 to P_39 just before it calls Przelicz, so after Oblicz this line
        ' subtracts nothing. A value typed in later counts on the next recalculation.
        lDecRazem -= CType(GetPole("P_39"), CPoleFormularzaDec).Value

        ' P_41 can drop below zero when P_38 and P_39 outweigh the added tax. For example,
        ' P_41=-20 with P_51=0 gives P_54=0 and P_56=20 plus P_55.
        SetPoleValue("P_41", lDecRazem)

        '*********************** oblicz d.Rozliczenie podatku naliczonego ******************
        lDecRazem = 0
        ' P_51 is the input tax to deduct, including the carry-over in P_42. A negative correction
        ' in P_47 to P_50 lowers the total.
        lDecRazem += CType(GetPole("P_42"), CPoleFormularzaDec).Value
        ' Only the tax columns P_44 and P_46 enter this total; their net amounts P_43 and P_45 are
        ' shown but never summed. Every Oblicz run leaves P_42, added just above, at 0, so a
        ' carry-over counts only if it is typed in before a later Przelicz.
        lDecRazem += CType(GetPole("P_44"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_46"), CPoleFormularzaDec).Value
        ' The four corrections are added with their sign, so a negative correction lowers P_51.
        ' For example, P_44=300 and P_47=-50 with everything else at 0 give P_51=250.
        lDecRazem += CType(GetPole("P_47"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_48"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_49"), CPoleFormularzaDec).Value
        lDecRazem += CType(GetPole("P_50"), CPoleFormularzaDec).Value

        ' P_51 must be stored before section E, which reads it back through GetPole and not from
        ' lDecRazem.
        SetPoleValue("P_51", lDecRazem)

        '*********************** oblicz e Obliczenie wysokości zobowiązania podatkowego ******************
        If ((CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value) > 0) Then SetPoleValue("P_54", CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_52"), CPoleFormularzaDec).Value - CType(GetPole("P_53"), CPoleFormularzaDec).Value) Else SetPoleValue("P_54", 0)
        ' P_56 (surplus of input over output tax) uses >= where P_54 uses >, so when P_41 equals
        ' P_51 both branches agree: P_54 is 0 and P_56 equals P_55. For example, P_51=800,
        ' P_41=500 and P_55=50 give P_56=350. P_41=500 with P_51=500 and P_55=50 gives P_56=50.
        If ((CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value) >= 0) Then SetPoleValue("P_56", CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value + CType(GetPole("P_55"), CPoleFormularzaDec).Value) Else SetPoleValue("P_56", 0)

        ' The refund fields are filled only when there is a surplus. P_57 is the sum of P_58, P_59,
        ' P_60 and P_61, and P_62 is what is left of P_56. For example, P_56=350, P_58=0, P_59=100,
        ' P_60=0 and P_61=0 give P_57=100 and P_62=250. P_57 must be written before P_62, because
        ' P_62 reads it back through GetPole.
        If (CType(GetPole("P_56"), CPoleFormularzaDec).Value > 0) Then
            ' Neither Oblicz nor Przelicz fills P_58 to P_61, so P_57 is built only from amounts
            ' the user typed. For example, 100 in P_58 and 50 in P_60 give P_57=150.
            SetPoleValue("P_57", CType(GetPole("P_58"), CPoleFormularzaDec).Value + CType(GetPole("P_59"), CPoleFormularzaDec).Value + CType(GetPole("P_60"), CPoleFormularzaDec).Value + CType(GetPole("P_61"), CPoleFormularzaDec).Value)
            ' Whenever P_56 is positive, any value typed into P_62 is replaced here.
            SetPoleValue("P_62", CType(GetPole("P_56"), CPoleFormularzaDec).Value - CType(GetPole("P_57"), CPoleFormularzaDec).Value)
        Else
            ' With no surplus both fields are zeroed, so values from an earlier recalculation do
            ' not remain on the form.
            SetPoleValue("P_57", 0)
            SetPoleValue("P_62", 0)
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Fills the form from company settings, the current user and the sales, purchase and other VAT
    ''' registers. It then calls Przelicz so the totals match the values just written. Fields the
    ''' user typed in earlier are overwritten by every run.
    ''' </summary>
    Friend Overrides Function Oblicz() As CRet
        ' As in Przelicz, lRet is returned untouched. The CRet returned by the closing Przelicz
        ' call is not inspected.
        Dim lRet As New CRet
        ' lDecRazemNetto and lDecRazemVat are passed to every register query and read right after
        ' it. Each field therefore takes the totals left by the query immediately before it, and
        ' moving a query changes which field receives which totals.
        Dim lDecRazemNetto As Decimal
        Dim lDecRazemVat As Decimal
        ' The purchase pair holds running sums for rows that merge two register categories. It is
        ' reset to 0 before each merged row, so one row's totals never carry into the next.
        Dim lDecZakupRazemNetto As Decimal
        Dim lDecZakupRazemVat As Decimal

        ' All four variables start at 0, so the first query receives defined values and the first
        ' purchase row starts its sums from zero.
        lDecRazemNetto = 0 : lDecRazemVat = 0 : lDecZakupRazemNetto = 0 : lDecZakupRazemVat = 0

        'dane ogólne
        SetPoleValue("P_1", MdlMain.ObjApp.Config.FirmaNip)
        ' The month and year are taken from the end of the period. The form is monthly
        ' (eTypOkresu.Miesiac), so this is the month being declared.
        SetPoleValue("P_4", CInt(OkresDo.Miesiac))
        ' Month and year both go through CInt, so P_4 and P_5 receive whole numbers that match the
        ' "00" and "0000" formats their fields get in PreparePola.
        SetPoleValue("P_5", CInt(OkresDo.Rok))
        ' The tax office name is upper-cased as it is written to the form; the setting it comes
        ' from is not changed.
        SetPoleValue("P_6", UCase(MdlMain.ObjApp.Config.FirmaUrzadSkarbowy))
        ' P_9 holds the name and REGON in upper case, joined by ", ". An empty REGON still leaves
        ' the trailing separator.
        SetPoleValue("P_9", UCase(MdlMain.ObjApp.Config.FirmaNazwa) & ", " & UCase(MdlMain.ObjApp.Config.FirmaRegon))

        'dane sprzedażowe
        '10. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        ' Format "0" rounds the amount to whole złoty and passes it as text; for example, 1234.6
        ' becomes "1235". Amounts on this form are whole złoty.
        SetPoleValue("P_10", Format(lDecRazemNetto, "0"))

        '11
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, Nothing)
        ' Each part of P_11 is rounded to whole złoty by Format "0", then turned back into a
        ' decimal before they are added. This way P_11 is the sum of two rounded parts, not the
        ' rounding of their sum. For example, 100.4 and 200.4 give 100 + 200 = 300, not 301.
        Dim lDec11Czesc1 As Decimal = mdlPvFunctions.PVToDecimal(Format(lDecRazemNetto, "0"), 2)
        '11a
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, Nothing)
        ' The 11a query has just overwritten lDecRazemNetto. That is why the first part had to be
        ' copied into lDec11Czesc1 before the query ran.
        Dim lDec11Czesc2 As Decimal = mdlPvFunctions.PVToDecimal(Format(lDecRazemNetto, "0"), 2)
        ' Unlike most rows, P_11 receives a Decimal rather than formatted text, because it is the
        ' sum of two parts that are already rounded. For example, parts of 300 and 100 give
        ' P_11=400 and P_12=100.
        SetPoleValue("P_11", lDec11Czesc1 + lDec11Czesc2)
        ' P_12 holds only the second part, so P_11 minus P_12 always equals the first rounded
        ' part.
        SetPoleValue("P_12", lDec11Czesc2)

        '13, 15, 17, 19
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        ' Row 13 passes the rate pair 0, 0 and writes only the base field. This matches the 0% row
        ' of section C, which has no tax field.
        SetPoleValue("P_13", Format(lDecRazemNetto, "0"))
        ' Each taxed row passes a pair of rate values, matching the form rows "5%", "7% or 8%" and
        ' "22% or 23%". Rows that are not split by rate pass -1, -1.
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 3, 5, Nothing)
        ' Net and tax for one rate come from the same query, so P_15 and P_16 always describe the
        ' same set of documents.
        SetPoleValue("P_15", Format(lDecRazemNetto, "0"))
        SetPoleValue("P_16", Format(lDecRazemVat, "0"))
        ' Each rate row is formatted right after its own query. If a SetPoleValue were moved below
        ' the next query, it would write that query's totals instead.
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, Nothing)
        SetPoleValue("P_17", Format(lDecRazemNetto, "0"))
        SetPoleValue("P_18", Format(lDecRazemVat, "0"))
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, Nothing)
        SetPoleValue("P_19", Format(lDecRazemNetto, "0"))
        SetPoleValue("P_20", Format(lDecRazemVat, "0"))

        '21
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, Nothing)
        ' Intra-community supply has only a net field. The tax total from this query is left
        ' unused.
        SetPoleValue("P_21", Format(lDecRazemNetto, "0"))

        '22
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, Nothing)
        ' Export likewise fills only its net field, P_22. The tax this query returns is not
        ' written anywhere.
        SetPoleValue("P_22", Format(lDecRazemNetto, "0"))

        '23
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, Nothing)
        ' Intra-community acquisition fills both columns. The item 38 amount, queried further
        ' down, is later taken back out of the tax total in Przelicz, because the label of item 38
        ' refers to item 24.
        SetPoleValue("P_23", Format(lDecRazemNetto, "0"))
        SetPoleValue("P_24", Format(lDecRazemVat, "0"))

        '25
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, Nothing)
        ' Rows 25 to 35 follow one pattern: one query per category with the rate pair -1, -1. The
        ' net total goes into the first item and, where the row has a tax field, the tax goes into
        ' the next item.
        SetPoleValue("P_25", Format(lDecRazemNetto, "0"))
        SetPoleValue("P_26", Format(lDecRazemVat, "0"))

        '27
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, Nothing)
        SetPoleValue("P_27", Format(lDecRazemNetto, "0"))
        SetPoleValue("P_28", Format(lDecRazemVat, "0"))

        '29
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, Nothing)
        SetPoleValue("P_29", Format(lDecRazemNetto, "0"))
        SetPoleValue("P_30", Format(lDecRazemVat, "0"))

        '31
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, -1, -1, Nothing)
        ' Row 31 has no tax field, so only the net amount of its query is written.
        SetPoleValue("P_31", Format(lDecRazemNetto, "0"))

        '32
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, Nothing)
        SetPoleValue("P_32", Format(lDecRazemNetto, "0"))
        SetPoleValue("P_33", Format(lDecRazemVat, "0"))

        '34
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, -1, -1, Nothing)
        SetPoleValue("P_34", Format(lDecRazemNetto, "0"))
        SetPoleValue("P_35", Format(lDecRazemVat, "0"))

        '36
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)
        ' Rows 36 and 37 have only a tax field, so only lDecRazemVat from these queries is used;
        ' the net result is discarded.
        SetPoleValue("P_36", Format(lDecRazemVat, "0"))

        '37
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)
        SetPoleValue("P_37", Format(lDecRazemVat, "0"))

        '38
        GetWrSprzDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)
        ' P_38 comes from a register category of its own, not from the query behind P_23 and P_24.
        ' The two are linked only by the subtraction in Przelicz.
        SetPoleValue("P_38", Format(lDecRazemVat, "0"))
        ' Format(0, "0") yields the text "0", so P_39 is cleared on every run and any earlier
        ' entry is lost.
        SetPoleValue("P_39", Format(0, "0"))

        ' dane zakupowe
        '42
        SetPoleValue("P_42", Format(0, "0"))

        '43, 44
        lDecZakupRazemNetto = 0 : lDecZakupRazemVat = 0
        ' P_43 and P_44 combine two fixed-asset purchase categories into one row of the form.
        GetWrZakDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
        ' The helper overwrites lDecRazemNetto and lDecRazemVat on every call, so each result is
        ' added to the running sums at once, before the next query runs.
        lDecZakupRazemNetto = lDecZakupRazemNetto + lDecRazemNetto
        lDecZakupRazemVat = lDecZakupRazemVat + lDecRazemVat
        GetWrZakDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
        lDecZakupRazemNetto = lDecZakupRazemNetto + lDecRazemNetto
        lDecZakupRazemVat = lDecZakupRazemVat + lDecRazemVat
        ' Here the two categories are added first and rounded once, unlike P_11, where each part
        ' is rounded before adding. For example, 100.4 and 200.4 give "301" in P_43, where the
        ' P_11 method would give 300.
        SetPoleValue("P_43", Format(lDecZakupRazemNetto, "0"))
        ' Przelicz adds P_44 into P_51. P_43 is not used anywhere in Przelicz.
        SetPoleValue("P_44", Format(lDecZakupRazemVat, "0"))

        '45, 46
        lDecZakupRazemNetto = 0 : lDecZakupRazemVat = 0
        ' P_45 and P_46 combine the two categories of other purchases in the same way.
        GetWrZakDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
        ' The running sums were reset just above, so the amounts behind P_43 and P_44 do not carry
        ' into P_45 and P_46.
        lDecZakupRazemNetto = lDecZakupRazemNetto + lDecRazemNetto
        lDecZakupRazemVat = lDecZakupRazemVat + lDecRazemVat
        GetWrZakDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
        lDecZakupRazemNetto = lDecZakupRazemNetto + lDecRazemNetto
        lDecZakupRazemVat = lDecZakupRazemVat + lDecRazemVat
        SetPoleValue("P_45", Format(lDecZakupRazemNetto, "0"))
        ' P_46 is the second purchase tax amount that Przelicz adds into P_51.
        SetPoleValue("P_46", Format(lDecZakupRazemVat, "0"))

        '47, 48, 49 50
        GetWrInneDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
        ' The correction rows come from GetWrInneDokumentyVat, a third register, and fill only
        ' their tax field. A negative total keeps its minus sign through Format: -50.4 becomes
        ' "-50".
        SetPoleValue("P_47", Format(lDecRazemVat, "0"))
        GetWrInneDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
        SetPoleValue("P_48", Format(lDecRazemVat, "0"))
        GetWrInneDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
        SetPoleValue("P_49", Format(lDecRazemVat, "0"))
        GetWrInneDokumentyVat(lDecRazemNetto, lDecRazemVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
        SetPoleValue("P_50", Format(lDecRazemVat, "0"))

        ' Contact data comes from the logged-in user and the company settings, so it changes with
        ' whoever runs Oblicz.
        SetPoleValue("P_72", UCase(MdlMain.ObjApp.CurrentUser.Imie))
        ' First name and surname are upper-cased like the company fields. The e-mail address and
        ' phone number below are written as stored.
        SetPoleValue("P_73", UCase(MdlMain.ObjApp.CurrentUser.Nazwisko))
        SetPoleValue("P_74", MdlMain.ObjApp.Config.FirmaEMail)
        SetPoleValue("P_75", MdlMain.ObjApp.Config.FirmaTelefonPod)
        ' The filling date is the user's system date, not the clock. It replaces the Now default
        ' that PreparePola gives P_76.
        SetPoleValue("P_76", Format(MdlMain.ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd"))

        ' Przelicz runs last, so the totals are computed from the register values set above and
        ' from whatever the other editable fields hold at that moment.
        Przelicz()

        Return lRet
    End Function

    ''' <summary>
    ''' Builds the tabs AB, C, D and FH with their sections and fields. The "P_n" ids are the keys
    ''' that GetPole and SetPoleValue use in Oblicz and Przelicz, so renaming one breaks those
    ''' lookups. "L_" ids are labels only.
    ''' </summary>
    Friend Overrides Function PreparePola() As CRet
        ' Returned untouched, as in Oblicz and Przelicz.
        Dim lRet As New CRet
        ' The three locals are reused for every tab, section and field. Each object is added to
        ' its parent before the variable is pointed at the next new object.
        Dim lZakladka As CZakladkaFormularza = Nothing
        Dim lSekcja As CSekcjaFormularza = Nothing
        Dim lPole As CBasePoleFormularza = Nothing

        ' Layout in pixels: the base column starts at 600 and the tax column at 850. An item label
        ' is the column start minus 80 wide, and its number sits 25 left of the field. For
        ' example, the label is 600-80=520 wide and the number is at 575.
        Dim lIntCellMarginLeft As Int16 = 40
        Dim lIntCellWidthA1 As Int16 = 600
        Dim lIntCellWidthB1 As Int16 = 850

        Dim lIntCellWidthNumber As Int16 = 80
        Dim lIntCellWidthNumberMarginLeft As Int16 = 25

        'Strona Ab
        lZakladka = New CZakladkaFormularza(Me)
        lZakladka.Symbol = "AB"
        lZakladka.Nazwa = "A - B"

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "VAT7"
        lSekcja.Nazwa = "VAT-7"

        '****************************************** IDENTYFIKATOR PODATKOWY NIP PODATNIKA *****************************************
        lPole = New CPoleFormularzaLabel("L_1", "1. Identyfikator podatkowy NIP podatnika")
        lSekcja.Pola.Add(lPole)
        ' Oblicz fills P_1 from the company NIP setting on every run.
        lPole = New CPoleFormularzaText("P_1", "")
        ' NIP is limited to 10 characters, the length of the number without separators.
        lPole.SpaceLeft = lIntCellMarginLeft : lPole.Width = 120 : lPole.MaxLenght = 10
        lSekcja.Pola.Add(lPole)

        '****************************************** MIESIĄC I ROK *****************************************
        lPole = New CPoleFormularzaLabel("L_4", "4. Miesiąc")
        lSekcja.Pola.Add(lPole)
        ' Month and year use fixed-width formats "00" and "0000", so month 3 shows as "03".
        lPole = New CPoleFormularzaIntText("P_4", 0, "00")
        ' A width of 20 with MaxLenght 2 fits a two-digit month; the year field below uses 40 and
        ' 4 for four digits.
        lPole.SpaceLeft = lIntCellMarginLeft : lPole.Width = 20 : lPole.MaxLenght = 2
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_5", "5. Rok")
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaIntText("P_5", 0, "0000")
        lPole.SpaceLeft = lIntCellMarginLeft : lPole.Width = 40 : lPole.MaxLenght = 4
        lSekcja.Pola.Add(lPole)

        ' Setting lSekcja to Nothing after each Add means that a missed New would throw instead of
        ' adding fields to a section that is already attached.
        lZakladka.Sekcje.Add(lSekcja) : lSekcja = Nothing

        '****************************************** A. MIEJSCE I CEL SKLADANIA DEKLARACJI *****************************************
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "A"
        lSekcja.Nazwa = "A. MIEJSCE I CEL SKLADANIA DEKLARACJI"

        lPole = New CPoleFormularzaLabel("L_6", "6. Urząd skarbowy")
        lSekcja.Pola.Add(lPole)
        ' Oblicz writes the upper-cased tax office name here. The 255-character limit applies to
        ' what the user types.
        lPole = New CPoleFormularzaText("P_6", "")
        lPole.SpaceLeft = lIntCellMarginLeft : lPole.MaxLenght = 255 : lPole.Width = 700
        lSekcja.Pola.Add(lPole)

        '****************************************** A. CEL SKLADANIA DEKLARACJI *****************************************
        lPole = New CPoleFormularzaLabel("L_7", "7. Cel złożenia formularza")
        lSekcja.Pola.Add(lPole)

        ' Both options carry the group key P_7; 7.1 (filing) starts selected and 7.2 (correction)
        ' does not.
        lPole = New CPoleFormularzaYesNo("P_7_1", CApp.YesNo.Yes, "7.1. złozenie deklaracji", "P_7")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)
        ' Sharing the group key P_7 ties 7.1 and 7.2 together. Neither Oblicz nor Przelicz reads
        ' these options, so the filing purpose is left to the user.
        lPole = New CPoleFormularzaYesNo("P_7_2", CApp.YesNo.No, "7.2. korekta deklaracji", "P_7")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)
        lSekcja = Nothing

        '****************************************** B. DANE IDENTYFIKACYJNE PODATNIKA *****************************************
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "B"
        lSekcja.Nazwa = "B. DANE IDENTYFIKACYJNE PODATNIKA"
        lPole = New CPoleFormularzaLabel("L_8", "8. Rodzaj podatnika")
        lSekcja.Pola.Add(lPole)
        ' The taxpayer kind uses the same group pattern under P_8, with 8.1 selected by default.
        lPole = New CPoleFormularzaYesNo("P_8_1", CApp.YesNo.Yes, "8.1. podatnik niebędący osobą fizyczną", "P_8")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)
        ' Neither Oblicz nor Przelicz reads or writes P_8_1 or P_8_2, so the taxpayer kind stays
        ' as the user or the defaults leave it.
        lPole = New CPoleFormularzaYesNo("P_8_2", CApp.YesNo.No, "8.2. osoba fizyczna", "P_8")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_9", "9. Nazwa pełna, REGON* / Nazwisko, pierwsze imię, data urodzenia**")
        lSekcja.Pola.Add(lPole)
        ' Oblicz writes the upper-cased name and REGON here, joined by a comma.
        lPole = New CPoleFormularzaText("P_9", "")
        lPole.SpaceLeft = lIntCellMarginLeft : lPole.MaxLenght = 255 : lPole.Width = 700
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)

        ' Tabs are appended to Zakladki in the order AB, C, D and FH.
        Zakladki.Add(lZakladka)


        'Strony Cd
        lZakladka = New CZakladkaFormularza(Me)
        lZakladka.Symbol = "C" : lZakladka.Nazwa = "    C"

        '*********************************** c. Rozliczenie podatku należnego ****************************************
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "C"
        lSekcja.Nazwa = "C. ROZLICZENIE PODATKU NALEŻNEGO"

        '*** etykiety kolumn
        lPole = New CPoleFormularzaLabel("L_C_K1", "Podst. opod. w zł")
        ' Column headers use the same start offsets as the fields below them, 600 and 850, so each
        ' title sits above its column.
        lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_C_K2", "Podatek nal. w zł")
        ' NewRow = False keeps the tax header on the row the base header began, instead of
        ' starting a new line.
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)
        '*** etykiety kolumn

        '1
        lPole = New CPoleFormularzaLabel("L_C_1", "1. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku")
        ' AutoSize is turned off so the label keeps its fixed 520 by 30 box and ends before the
        ' number label at 575.
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_10", "10.")
        ' Number labels sit 25 px left of their field: 600-25=575 in the base column and
        ' 850-25=825 in the tax column.
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' The display mask has no decimal places, in line with the whole-złoty amounts Oblicz
        ' writes.
        lPole = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        '2
        lPole = New CPoleFormularzaLabel("L_C_2", "2. Dostawa towarów oraz świadczenie usług poza terytorium kraju")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_11", "11.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        '2a
        lPole = New CPoleFormularzaLabel("L_C_2A", "2a. w tym świadczenie usług, októrych mowa w art 100, ust. 1 pkt 4 ustawy")
        ' "Of which" sub-items such as 2a and 3a get the extra left margin, so they are set off
        ' under their parent row.
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.SpaceLeft = lIntCellMarginLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_12", "12.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_12", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        '3
        lPole = New CPoleFormularzaLabel("L_C_3", "3. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_13", "13.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        '3a
        lPole = New CPoleFormularzaLabel("L_C_3A", "3a. w tym dostawa towarów, októrej mowa w art 129 ustawy")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.SpaceLeft = lIntCellMarginLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_14", "14.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
        ' Neither Oblicz nor Przelicz fills or sums P_14, so it holds only what the user types.
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        '4
        lPole = New CPoleFormularzaLabel("L_C_4", "4. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_15", "15.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_16", "16.")
        ' A second number label on the same row, at 850-25=825, opens the tax column for this rate
        ' row.
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '5
        lPole = New CPoleFormularzaLabel("L_C_5", "5. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_17", "17.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_18", "18.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '6
        lPole = New CPoleFormularzaLabel("L_C_6", "6. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_19", "19.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_20", "20.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '7
        lPole = New CPoleFormularzaLabel("L_C_7", "7. Wewnątrzwspólnotowa dostawa towarów")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_21", "21.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' Row 7 ends after its base field. With no tax field, P_21 counts only toward P_40.
        lPole = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        '8
        lPole = New CPoleFormularzaLabel("L_C_8", "8. Eksport towarów")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_22", "22.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        '9
        lPole = New CPoleFormularzaLabel("L_C_9", "9. Wewnątrzwspólnotowe nabycie towarów")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_23", "23.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_24", "24.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' P_24 holds the tax that the item 38 label refers to and that Przelicz reduces through
        ' P_38.
        lPole = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '10
        lPole = New CPoleFormularzaLabel("L_C_10", "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_25", "25.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_26", "26.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '11
        lPole = New CPoleFormularzaLabel("L_C_11", "11. Import usług z wyłączeniem usług nabywanych przez podatników..., do których stosuje się art. 28b")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_27", "27.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_28", "28.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '12
        lPole = New CPoleFormularzaLabel("L_C_12", "12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.SpaceLeft = lIntCellMarginLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_29", "29.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_30", "30.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '13
        lPole = New CPoleFormularzaLabel("L_C_13", "13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_31", "31.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        '14
        lPole = New CPoleFormularzaLabel("L_C_14", "14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.SpaceLeft = lIntCellMarginLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_32", "32.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_33", "33.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '15
        lPole = New CPoleFormularzaLabel("L_C_15", "15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.SpaceLeft = lIntCellMarginLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_34", "34.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_35", "35.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '16
        lPole = New CPoleFormularzaLabel("L_C_16", "16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
        ' Rows 36 to 39 have only a tax column, so their labels use the tax column start for their
        ' width.
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_36", "36.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_36", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '17
        lPole = New CPoleFormularzaLabel("L_C_17", "17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_37", "37.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '18
        lPole = New CPoleFormularzaLabel("L_C_18", "18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_38", "38.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' Oblicz writes P_38 from its own register category, and Przelicz subtracts it from P_41.
        lPole = New CPoleFormularzaDec("P_38", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '19
        lPole = New CPoleFormularzaLabel("L_C_19", "19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_39", "39.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' Every Oblicz run sets P_39 to 0 before the totals are computed.
        lPole = New CPoleFormularzaDec("P_39", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '20
        lPole = New CPoleFormularzaLabel("L_C_RAZEM", "Razem: (Poz.40=suma kwot z poz. 10,11,13,15,17,19,21,22,23,25,27,29,31,32 i 34; Poz. 41= suma kwot z poz. 16,18,20,24,26,28,30,33,35,36 i 37 pomniejszona o kwotę z poz. 38 i 39)")
        ' The label text lists the same items that Przelicz adds into P_40 and P_41, so change
        ' both together.
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_40", "40.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
        ' Computed fields are disabled because Przelicz overwrites them; the same applies to P_41,
        ' P_51, P_54, P_56 and P_57.
        lPole.Enabled = False : lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_41", "41.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
        lPole.Enabled = False : lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)
        Zakladki.Add(lZakladka)


        '************************************* d. Rozliczenie podatku naliczonego *********************************************
        lZakladka = New CZakladkaFormularza(Me)
        lZakladka.Symbol = "D" : lZakladka.Nazwa = "    D"
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "D"
        lSekcja.Nazwa = "D. ROZLICZENIE PODATKU NALICZONEGO"
        ' Section D is added without fields and serves as the title above D.1 to D.3.
        lZakladka.Sekcje.Add(lSekcja)

        '*********************** d.1. PRZENIESIENIA ******************
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "D1"
        lSekcja.Nazwa = "D.1. PRZENIESIENIA"

        'etykiety kolumn
        lPole = New CPoleFormularzaLabel("L_D1_K2", "Podatek do odl. w zł")
        ' D.1 has only a tax column, so only the tax header is placed, at 850.
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '42
        lPole = New CPoleFormularzaLabel("L_D1_1", "Kwota nadwyżki z poprzedniej deklaracji. Kwota z poz. 'Kwota do przeniesienia na następny okres rozliczeniowy' z poprzedniej deklaracji lub wynikająca z decyzji.")
        ' Labels on tax-only rows take the tax column start for their width: 850-80=770.
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_42", "42.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' Every Oblicz run sets P_42 to 0, and Przelicz adds it into P_51.
        lPole = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)
        lSekcja = Nothing

        '*********************** d.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT ******************
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "D2"
        lSekcja.Nazwa = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"

        'etykiety
        lPole = New CPoleFormularzaLabel("L_D2_K1", "Wart. netto w zł")
        ' D.2 brings back the two-column layout, with the net and tax headers at 600 and 850.
        lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_D2_K2", "Podatek nal. w zł")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '43
        lPole = New CPoleFormularzaLabel("L_D2_1", "Nabycie towarów i usług zaliczanych u podatnika do środków trwałych")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_43", "43.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' P_43 and P_45 show net totals only; Przelicz sums the tax fields beside them, P_44 and
        ' P_46.
        lPole = New CPoleFormularzaDec("P_43", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_44", "44.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '45
        lPole = New CPoleFormularzaLabel("L_D2_2", "Nabycie towarów i usług pozostałych")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthA1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_45", "45.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_45", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthA1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_46", "46.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)
        lSekcja = Nothing

        '*********************** d.3. PODATEK NALICZONY - DO ODLICZENIA (w zł) ******************
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "D3"
        lSekcja.Nazwa = "D.3. PODATEK NALICZONY - DO ODLICZENIA (w zł)"

        '47
        lPole = New CPoleFormularzaLabel("L_D3_1", "Korekta podatku naliczonego od nabycia środków trwałych.")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_47", "47.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' Oblicz fills P_47 to P_50 from the other-documents register. They may be negative and
        ' are added into P_51 with their sign.
        lPole = New CPoleFormularzaDec("P_47", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '48
        lPole = New CPoleFormularzaLabel("L_D3_2", "Korekta podatku naliczonego od pozostałych nabyć.")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_48", "48.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_48", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '49
        lPole = New CPoleFormularzaLabel("L_D3_3", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 1 ustawy")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_49", "49.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_49", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '50
        lPole = New CPoleFormularzaLabel("L_D3_4", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 4 ustawy")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_50", "50.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_50", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '51
        lPole = New CPoleFormularzaLabel("L_D3_5", "Razem kwota podatku naliczonego do odliczenia" & vbCrLf & "Należy wpisać sumę kwot z poz. 42,44,46,47,48,49,50")
        ' The label lists the same items Przelicz adds into P_51, so change both together.
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_51", "51.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_51", 0, "### ### ##0")
        lPole.Enabled = False : lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)
        lSekcja = Nothing

        '*********************** e. Obliczenie wysokości zobowiązania podatkowego******************
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "E"
        lSekcja.Nazwa = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"

        '52
        lPole = New CPoleFormularzaLabel("L_E_1", "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym " & vbCrLf & "Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51" & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_52", "52.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' P_52 and P_53 stay editable; Przelicz subtracts them from the difference of P_41 and
        ' P_51.
        lPole = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
        ' Oblicz never writes P_52 or P_53, so typed values survive each Oblicz run and are
        ' subtracted in Przelicz.
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '53
        lPole = New CPoleFormularzaLabel("L_E_2", "Kwota podatku objęta zaniechaniem poboru." & vbCrLf & "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52" & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_53", "53.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '54
        lPole = New CPoleFormularzaLabel("L_E_3", "Kwota podatku podlegającego wpłacie do urzędu skarbowego)" & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0, wówczas poz. 54= poz. 41 - poz. 51 - poz. 52 - poz. 53, w przeciwnym wypadku należy wpisać 0")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_54", "54.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_54", 0, "### ### ##0")
        lPole.Enabled = False : lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '55
        lPole = New CPoleFormularzaLabel("L_E_4", "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_55", "55.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        ' P_55 stays editable and is added to the surplus in P_56.
        lPole = New CPoleFormularzaDec("P_55", 0, "### ### ##0")
        ' Oblicz never writes P_55 either, so a typed amount survives Oblicz and is added into
        ' P_56.
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '56
        lPole = New CPoleFormularzaLabel("L_E_5", "Nadwyżka podatku naliczonego nad należnym." & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0, wówczas poz. 56= poz. 51 - poz. 41 + poz. 55, w przeciwnym wypadku należy wpisać 0")
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_56", "56.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_56", 0, "### ### ##0")
        lPole.Enabled = False : lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        '57
        lPole = New CPoleFormularzaLabel("L_E_6", "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika")
        ' The item 57 label is indented by 40 and keeps the tax-only width of 770.
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.SpaceLeft = lIntCellMarginLeft : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_57", "57.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_57", 0, "### ### ##0")
        lPole.Enabled = False : lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_E_7", "w tym kwota do zwrotu")
        ' The "w tym" caption starts a new row at 40, and the four number labels that follow stay
        ' on the same row.
        lPole.SpaceLeft = 40
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_58", "58. na rachunek VAT")
        ' Each number label is placed 25 left of the offset of its field in the row below (250,
        ' 450, 700, 900).
        lPole.NewRow = False : lPole.SpaceLeft = 250 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_59", "59. W term. 25 dni")
        ' Here 450-25=425. The labels for 60 and 61 are placed the same way, at 675 and 875.
        lPole.NewRow = False : lPole.SpaceLeft = 450 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_60", "60. W term. 60 dni")
        lPole.NewRow = False : lPole.SpaceLeft = 700 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_61", "61. W term. 180 dni")
        lPole.NewRow = False : lPole.SpaceLeft = 900 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)

        ' P_58 starts a new row, so the four refund amounts sit under their labels. P_58 to P_61
        ' are editable and are summed into P_57.
        lPole = New CPoleFormularzaDec("P_58", 0, "### ### ##0")
        ' NewRow = True moves the four refund amounts below their labels. Each later refund field
        ' continues that row at its own offset.
        lPole.NewRow = True : lPole.SpaceLeft = 250
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_59", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = 450
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_60", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = 700
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_61", 0, "### ### ##0")
        lPole.NewRow = False : lPole.SpaceLeft = 900
        lSekcja.Pola.Add(lPole)

        '62
        lPole = New CPoleFormularzaLabel("L_E_8", "Kwota do przeniesienia na następny okres rozliczeniowy" & vbCrLf & "Od kwoty z poz. 56 należy odjąć kwotę z poz. 57")
        ' This label is placed 45 px from the left and uses the tax-only width of 770.
        lPole.AutoSize = False : lPole.Width = lIntCellWidthB1 - lIntCellWidthNumber : lPole.SpaceLeft = 45 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_62", "62.")
        lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1 - lIntCellWidthNumberMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_62", 0, "### ### ##0")
        ' Przelicz writes P_62: P_56 minus P_57 when there is a surplus, and 0 otherwise.
        lPole.Enabled = True : lPole.NewRow = False : lPole.SpaceLeft = lIntCellWidthB1
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)
        Zakladki.Add(lZakladka)


        '***************************************************** Strona F-H ****************************************************
        lZakladka = New CZakladkaFormularza(Me)
        lZakladka.Symbol = "FH" : lZakladka.Nazwa = "   F - H   "

        '***************************************************** f. Informacje dodatkowe *****************************************
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "F"
        lSekcja.Nazwa = "F. INFORMACJE DODATKOWE"

        lPole = New CPoleFormularzaLabel("L_F_1", "Podatnik wykonywał w okresie rozliczeniowym" & vbCrLf & "czynności, o których mowa w (zaznaczyć wł. kwadraty)")
        ' The fixed 150 px label width is what the checkbox offsets below are measured from.
        lPole.AutoSize = False : lPole.Width = 150 : lPole.Height = 30
        lSekcja.Pola.Add(lPole)
        ' An empty group key leaves each of these options on its own rather than in a pair.
        lPole = New CPoleFormularzaYesNo("P_63", CApp.YesNo.No, "art. 119 ustawy", "")
        ' 150 + 50 = 200 puts the first checkbox 50 px past the end of the 150 px label.
        lPole.NewRow = False : lPole.SpaceLeft = 150 + 50
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_64", CApp.YesNo.No, "art. 120 ust. 4 lub 5 ustawy", "")
        lPole.NewRow = False : lPole.SpaceLeft = 330
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_65", CApp.YesNo.No, "art. 122 ustawy", "")
        lPole.NewRow = False : lPole.SpaceLeft = 550
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_66", CApp.YesNo.No, "art. 136 ustawy", "")
        ' The other checkboxes sit at fixed offsets 330, 550 and 700 on the same row. Neither
        ' Oblicz nor Przelicz reads or writes any of P_63 to P_68.
        lPole.NewRow = False : lPole.SpaceLeft = 700
        lSekcja.Pola.Add(lPole)

        '67
        lPole = New CPoleFormularzaYesNo("P_67", CApp.YesNo.No, "67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy", "")
        ' NewRow = True with SpaceLeft 200 puts P_67 directly under P_63, which also starts at
        ' 200.
        lPole.NewRow = True : lPole.SpaceLeft = 200
        lSekcja.Pola.Add(lPole)

        '68
        lPole = New CPoleFormularzaYesNo("P_68", CApp.YesNo.No, "68. Podatnik wnioskuje o zwrot podatku na rachunek VAT (wyk. w poz. 58)", "")
        ' P_68 takes the same 200 offset, so the two declarations line up under the article
        ' checkboxes.
        lPole.NewRow = True : lPole.SpaceLeft = 200
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        '***************************************************** g. Informacja o załącznikach *****************************************
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "G"
        lSekcja.Nazwa = "G. INFORMACJA O ZAŁĄCZNIKACH"

        lPole = New CPoleFormularzaLabel("L_G", "Do niniejszej deklaracji dołączono (zaznaczyć właściwy kwadrat)")
        lSekcja.Pola.Add(lPole)

        '69
        lPole = New CPoleFormularzaLabel("L_69", "69. Wniosek o zwrot podatku (VAT-ZZ)")
        lSekcja.Pola.Add(lPole)
        ' In the attachment questions 69 to 71 "nie" starts selected, so no attachment is declared
        ' by default.
        lPole = New CPoleFormularzaYesNo("P_69_1", CApp.YesNo.No, "1. tak", "P_69")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_69_2", CApp.YesNo.Yes, "2. nie", "P_69")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)

        '70
        lPole = New CPoleFormularzaLabel("L_70", "70. Wniosek o przyspieszenie terminu zwrotu podatku (VAT-ZT)")
        lSekcja.Pola.Add(lPole)
        ' P_70 and P_71 repeat the yes/no pair pattern of P_69. Neither Oblicz nor Przelicz reads
        ' any of these attachment options.
        lPole = New CPoleFormularzaYesNo("P_70_1", CApp.YesNo.No, "1. tak", "P_70")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_70_2", CApp.YesNo.Yes, "2. nie", "P_70")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)

        '71
        lPole = New CPoleFormularzaLabel("L_71", "71. Zawiadomienie o skorygowaniu podstawy opodatkowania oraz kwoty podatku należnego (VAT-ZD)")
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_71_1", CApp.YesNo.No, "1. tak", "P_71")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaYesNo("P_71_2", CApp.YesNo.Yes, "2. nie", "P_71")
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)
        lSekcja = Nothing

        '***************************************************** h. Dane kontaktowe podatnika lub osoby *****************************************
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "H"
        lSekcja.Nazwa = "H. DANE KONTAKTOWE PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"

        '72
        lPole = New CPoleFormularzaLabel("L_72", "72. Imię")
        lSekcja.Pola.Add(lPole)
        ' Length limits on the contact fields apply to what the user types. Oblicz writes these
        ' values from settings through SetPoleValue.
        lPole = New CPoleFormularzaText("P_72", "") : lPole.SpaceLeft = lIntCellMarginLeft : lPole.MaxLenght = 50 : lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        '73
        lPole = New CPoleFormularzaLabel("L_73", "73. Nazwisko")
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaText("P_73", "") : lPole.SpaceLeft = lIntCellMarginLeft : lPole.MaxLenght = 50 : lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        '74
        lPole = New CPoleFormularzaLabel("L_74", "74. Adres e-mail")
        lSekcja.Pola.Add(lPole)
        ' The e-mail field is wider than the name and phone fields: 300 px and 100 characters
        ' against 120 px.
        lPole = New CPoleFormularzaText("P_74", "") : lPole.SpaceLeft = lIntCellMarginLeft : lPole.MaxLenght = 100 : lPole.Width = 300
        lSekcja.Pola.Add(lPole)

        '75
        lPole = New CPoleFormularzaLabel("L_75", "75. Telefon kontaktowy")
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaText("P_75", "") : lPole.SpaceLeft = lIntCellMarginLeft : lPole.MaxLenght = 50 : lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        '76
        lPole = New CPoleFormularzaLabel("L_76", "76. Data wypełnienia")
        lSekcja.Pola.Add(lPole)
        ' The filling date defaults to the moment the fields are built. Oblicz replaces it with
        ' the user's system date.
        lPole = New CPoleFormularzaDate("P_76", Now)
        lPole.SpaceLeft = lIntCellMarginLeft
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)
        ' Adding FH completes the tab list; no field is created after this point.
        Zakladki.Add(lZakladka)

        Return lRet
    End Function


End Class
