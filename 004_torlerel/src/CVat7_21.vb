Imports System.Xml

''' <summary>
''' Monthly VAT-7 declaration, variant 21. PreparePola lays out the tabs, Oblicz loads amounts
''' from the VAT registers, Przelicz derives totals and limits, and GetAsPVXmlElement and
''' GetAsXmlDocument write the XML. Field symbols such as "P_10" are the keys shared by all of
''' these and by FillCollOpisyPol, so a symbol changed in one place must be changed in all of
''' them.
''' </summary>
Public Class CVat7_21
    Inherits CBaseFormularz

    ''' <summary>
    ''' Sets the form identity used by the base class: symbol, declaration type and subtype, and
    ''' a monthly period. The other constructors run this one first.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        ' mvarSymbol holds the same text that PreparePola shows as kodSystemowy and that both XML
        ' builders write in the kodSystemowy attribute. A change to this symbol has to be made in
        ' all four places, or the displayed form and the generated declaration will name different
        ' systems.
        mvarSymbol = "VAT-7 (21)"
        mvarTyp = CBaseFormularz.eTyp.Vat7
        ' Both the type and the subtype are set here. The subtype name carries the same 21 that
        ' PreparePola shows in WariantFormularzaDekl and that both XML builders write as the
        ' variant.
        mvarSubTyp = eSubTyp.Vat_7_21
        ' Oblicz fills MIESIAC and ROK from OkresDo alone, so the month and year stored on the
        ' form are those of the period's end.
        mvarTypOkresu = eTypOkresu.Miesiac
        ' The report name stays empty, which matches ReportObject returning Nothing for this form.
        mvarReportName = ""

        Nazwa = "VAT-7(21) Deklaracja dla podatku od towarów i usług"
    End Sub

    ''' <summary>
    ''' Calls the parameterless constructor before storing Db, so the identity fields are always
    ''' set.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb)
        Me.New()
        ' Only Db is stored here. This overload loads no declaration and builds no tabs; it only
        ' adds the database object to the identity set by Me.New().
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' An id above zero loads the stored declaration through Fill. Zero or a negative id leaves
    ''' a new, empty form.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            ' Unlike the CDb overload, this one does not assign Db before Fill runs. Fill is
            ' reached only for a positive id, so an id of 0 or −1 gives the same empty form as the
            ' parameterless constructor.
            Fill(lInt32Id)
        End If
    End Sub


    ''' <summary>
    ''' This form supplies no report object; callers receive Nothing.
    ''' </summary>
    Friend Overrides Function ReportObject() As CBaseReport
        Return Nothing
    End Function

    ''' <summary>
    ''' Limits report fields to symbols starting with "P_". Labels ("L_...") and header fields
    ''' such as NIP, ROK and Pouczenia fail this test; P_ORDZU passes it.
    ''' </summary>
    Public Overrides Function GetDefaultReportWhereItemsPola() As Specialized.StringCollection
        Dim lColl As New Collections.Specialized.StringCollection

        ' The condition is SQL text over tbPolaFormularzy.Symbol. A field whose symbol is renamed
        ' away from the P_ prefix therefore also drops out of the default report, even though
        ' Przelicz and the XML builders still use it.
        lColl.Add("LEFT(tbPolaFormularzy.Symbol,2) = 'P_'")

        Return lColl
    End Function

    ''' <summary>
    ''' Recomputes the totals P_37, P_38, P_48, P_51, P_53 and P_62. It also keeps the entered
    ''' amounts P_49, P_50, P_52, P_54 and P_60 within the limits those totals allow. Each step
    ''' reads fields written by earlier steps, so the blocks cannot be reordered. Nothing is
    ''' added to the returned CRet.
    ''' </summary>
    Friend Overrides Function Przelicz() As CRet

        Dim lRet As New CRet
        ' lDecPom is the one accumulator reused for P_37, P_38, P_48, P_51, P_53 and P_62. Each
        ' block resets it to 0 before adding, so no total carries over into the next one.
        Dim lDecPom As Decimal


        '37. Łączna wysokość podstawy opodatkowania
        lDecPom = 0
        ' P_12 and P_14 are not added. Oblicz puts the art. 100 amount into both P_11 and
        ' P_12, and the art. 129 amount into both P_13 and P_14, so adding them would count
        ' those amounts twice. Example: P_10 = 1000, P_11 = 500, P_13 = 200 and all others 0
        ' give P_37 = 1700.
        lDecPom = lDecPom + CType(GetPole("P_10"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_11"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_13"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_15"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_17"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_19"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_21"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_22"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_23"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_25"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_27"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_29"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_31"), CPoleFormularzaDec).Value
        ' Nothing later in Przelicz reads P_37. It can be computed anywhere in the method without
        ' changing the other totals, unlike P_38 and P_48, which the settlement steps depend on.
        SetPoleValue("P_37", lDecPom)

        '38. Łączna wysokość podatku należnego
        lDecPom = 0
        ' P_38 adds the output tax amounts and subtracts P_35 and P_36, so it can fall below
        ' zero. No clamp is applied to it. Example: P_20 = 2300, P_24 = 460 and P_35 = 460
        ' give P_38 = 2300. Every step from P_49 onward reads this value, so it must be
        ' computed first.
        lDecPom = lDecPom + CType(GetPole("P_16"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_18"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_20"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_24"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_26"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_28"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_30"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_32"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_33"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_34"), CPoleFormularzaDec).Value
        lDecPom = lDecPom - CType(GetPole("P_35"), CPoleFormularzaDec).Value
        lDecPom = lDecPom - CType(GetPole("P_36"), CPoleFormularzaDec).Value
        SetPoleValue("P_38", lDecPom)

        '48
        lDecPom = 0
        ' P_48 includes P_39, the excess carried from the previous declaration. Oblicz never
        ' fills P_39, so it keeps its entered value across recalculations.
        lDecPom = lDecPom + CType(GetPole("P_39"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_41"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_43"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_44"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_45"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_46"), CPoleFormularzaDec).Value
        lDecPom = lDecPom + CType(GetPole("P_47"), CPoleFormularzaDec).Value
        ' P_48 adds only the tax amounts of the purchase pairs, P_41 and P_43, and leaves out
        ' their net values P_40 and P_42. Example: P_39 = 100, P_40 = 10000, P_41 = 2300, P_43 =
        ' 600 and all other addends 0 give P_48 = 3000.
        SetPoleValue("P_48", lDecPom)

        '49
        Dim lDecV49 As Decimal = CType(GetPole("P_49"), CPoleFormularzaDec).Value
        ' The order of the following blocks is fixed. P_49 depends on P_38 and P_48, P_50 on
        ' the capped P_49, P_51 on both, and P_54 and P_62 on P_53.
        Dim lDecV38 As Decimal = CType(GetPole("P_38"), CPoleFormularzaDec).Value
        Dim lDecV48 As Decimal = CType(GetPole("P_48"), CPoleFormularzaDec).Value

        ' P_49 may not exceed the output tax left after input tax is deducted. Example: P_38 =
        ' 5000, P_48 = 3000 and an entered P_49 of 2500 give P_49 = 2000. When P_38 does not
        ' exceed P_48, nothing remains to reduce and P_49 becomes 0. Only the upper bound is
        ' applied here.
        If lDecV38 - lDecV48 > 0 Then
            ' The field is rewritten only when the entry is strictly above the remainder. Example
            ' with a remainder of 2000: an entered 1500 is kept, 2000 is kept, and 2001 becomes
            ' 2000.
            If lDecV49 > lDecV38 - lDecV48 Then
                lDecV49 = lDecV38 - lDecV48
                SetPoleValue("P_49", lDecV49)
            End If
        Else
            SetPoleValue("P_49", 0)
        End If


        '50 - odejmowanie nie powinno być możliwe
        Dim lDecV50 As Decimal = CType(GetPole("P_50"), CPoleFormularzaDec).Value
        lDecV38 = CType(GetPole("P_38"), CPoleFormularzaDec).Value
        lDecV48 = CType(GetPole("P_48"), CPoleFormularzaDec).Value
        ' Reading P_49 again is required. When P_38 minus P_48 was not positive, the zero was
        ' written only to the field, and lDecV49 still holds the amount that was entered. P_38
        ' and P_48 have not changed since they were read above.
        lDecV49 = CType(GetPole("P_49"), CPoleFormularzaDec).Value
        ' P_50 is bounded by what remains after P_48 and the already capped P_49. Example:
        ' 5000 − 3000 − 500 leaves 1500, so an entered 1800 becomes 1500 and an entered 1200
        ' stays. With no remainder, P_50 becomes 0.
        If lDecV38 - lDecV48 - lDecV49 > 0 Then
            ' The bound P_38 − (P_48 + P_49) is the same number as the test above, grouped
            ' differently. An entry equal to it is therefore left as typed, and only a larger one
            ' is replaced.
            If lDecV50 > lDecV38 - (lDecV48 + lDecV49) Then
                SetPoleValue("P_50", lDecV38 - (lDecV48 + lDecV49))
            End If
        Else
            ' Example: P_38 = 5000, P_48 = 3000 and a capped P_49 of 2000 leave nothing, so any
            ' entered P_50 is replaced by 0 here.
            SetPoleValue("P_50", 0)
        End If


        '51 
        lDecPom = 0
        ' P_51 is computed only when output tax exceeds input tax, so equal totals give 0
        ' here. P_49 and P_50 were capped just above, so non-negative entries keep P_51 at or
        ' above zero. Example: 5000 − 3000 − 500 − 200 = 1300.
        lDecPom = lDecPom + CType(GetPole("P_38"), CPoleFormularzaDec).Value
        lDecPom = lDecPom - CType(GetPole("P_48"), CPoleFormularzaDec).Value
        ' When P_48 equals or exceeds P_38, P_51 is set to 0, and the excess is reported through
        ' P_53 in the next block instead. Example: P_38 = 2000 and P_48 = 2500 give P_51 = 0.
        If lDecPom > 0 Then
            lDecPom = 0
            lDecPom = lDecPom + CType(GetPole("P_38"), CPoleFormularzaDec).Value
            lDecPom = lDecPom - CType(GetPole("P_48"), CPoleFormularzaDec).Value
            lDecPom = lDecPom - CType(GetPole("P_49"), CPoleFormularzaDec).Value
            lDecPom = lDecPom - CType(GetPole("P_50"), CPoleFormularzaDec).Value
            SetPoleValue("P_51", lDecPom)
        Else
            SetPoleValue("P_51", 0)
        End If

        '52 - jeśli ujemne to konwertujemy na 0
        If CType(GetPole("P_52"), CPoleFormularzaDec).Value < 0 Then
            ' Only the lower bound is enforced for P_52. This must run before P_53 is
            ' computed, because P_53 adds P_52 and a negative amount would reduce it.
            SetPoleValue("P_52", 0)
        End If

        '53
        lDecPom = 0
        ' This test is >=, the mirror of the > test used for P_51. When P_38 equals P_48, P_51
        ' is 0 and P_53 equals P_52. Example: P_48 = 6000, P_38 = 5000 and P_52 = 300 give
        ' P_53 = 1300. Because P_52 is already clamped, P_53 is never negative.
        lDecPom = lDecPom + CType(GetPole("P_48"), CPoleFormularzaDec).Value
        lDecPom = lDecPom - CType(GetPole("P_38"), CPoleFormularzaDec).Value
        If lDecPom >= 0 Then
            lDecPom = 0
            lDecPom = lDecPom + CType(GetPole("P_48"), CPoleFormularzaDec).Value
            lDecPom = lDecPom - CType(GetPole("P_38"), CPoleFormularzaDec).Value
            lDecPom = lDecPom + CType(GetPole("P_52"), CPoleFormularzaDec).Value
            SetPoleValue("P_53", lDecPom)
        Else
            ' Example: P_38 = 5000 and P_48 = 3000 give P_53 = 0 even when P_52 is 300, so P_52
            ' only adds to an existing excess. Together with the P_51 test above, at most one of
            ' P_51 and P_53 ends non-zero after Przelicz.
            SetPoleValue("P_53", 0)
        End If


        '54
        If CType(GetPole("P_54"), CPoleFormularzaDec).Value > CType(GetPole("P_53"), CPoleFormularzaDec).Value Then SetPoleValue("P_54", CType(GetPole("P_53"), CPoleFormularzaDec).Value)
        ' With the cap on the previous line, P_54 ends between 0 and P_53. The cap must run
        ' first so a refund cannot exceed the excess it is paid from. Example: P_53 = 1300 and
        ' an entered 2000 give P_54 = 1300.
        If CType(GetPole("P_54"), CPoleFormularzaDec).Value < 0 Then SetPoleValue("P_54", 0)

        '55 .. 58
        GetPole("P_55").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        ' Like P_55 on the previous line, P_56 to P_58 can be edited only while P_54 is above
        ' zero. Their stored values are left unchanged here. Both XML builders ignore them
        ' unless P_54 carries a refund.
        GetPole("P_56").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_57").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_58").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        'wartość zwrotu nie może być wieksz od P_54
        If CType(GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
            ' The P_60 cap uses P_54 after P_54 has been clamped, so this block must stay
            ' after the P_54 lines. Example: P_54 = 1000 and an entered P_60 of 1500 give
            ' 1000. When P_59 is not Yes, P_60 is forced to 0 whatever was typed.
            If CType(GetPole("P_60"), CPoleFormularzaDec).Value > CType(GetPole("P_54"), CPoleFormularzaDec).Value Then SetPoleValue("P_60", CType(GetPole("P_54"), CPoleFormularzaDec).Value)
            ' The lower bound runs after the upper one. Since P_54 is at least 0 at this point,
            ' P_60 ends between 0 and P_54. Example: an entered −200 with P_59 ticked becomes 0.
            If CType(GetPole("P_60"), CPoleFormularzaDec).Value < 0 Then SetPoleValue("P_60", 0)
        Else
            SetPoleValue("P_60", 0)
        End If

        '62
        lDecPom = 0
        ' P_62 is the part of the excess not asked for as a refund. P_54 was capped at P_53
        ' above, so the result is not negative. Example: 1300 − 1000 = 300. P_60 is not
        ' subtracted here.
        lDecPom = lDecPom + CType(GetPole("P_53"), CPoleFormularzaDec).Value
        lDecPom = lDecPom - CType(GetPole("P_54"), CPoleFormularzaDec).Value
        SetPoleValue("P_62", lDecPom)

        ' After this step, P_68 and P_69 hold only zero or negative amounts. A positive value,
        ' including one loaded by Oblicz, is replaced by 0.
        If CType(GetPole("P_68"), CPoleFormularzaDec).Value > 0 Then SetPoleValue("P_68", 0)
        If CType(GetPole("P_69"), CPoleFormularzaDec).Value > 0 Then SetPoleValue("P_69", 0)

        ' No item is ever added to lRet in Przelicz. A caller learns of a clamp only from the
        ' changed field values, not from the returned CRet.
        Return lRet
    End Function

    ''' <summary>
    ''' Loads the period's amounts from the sales, purchase and other VAT registers and from the
    ''' company configuration, then calls Przelicz. Every field set here is overwritten on each
    ''' call, including P_55 to P_58, P_63 to P_67 and the Pouczenia acceptance. P_39, P_49,
    ''' P_50, P_52, P_54, P_59, P_60 and P_61 are not set and keep what the user entered.
    ''' </summary>
    Friend Overrides Function Oblicz() As CRet
        ' Like Przelicz, Oblicz returns a CRet that nothing is added to. A failing register query
        ' is not reported through it.
        Dim lRet As New CRet

        ' lDec1 and lDec9 receive the outputs of queries whose results go straight to a field.
        ' lDec9 takes the output that those fields do not use, and lDec1 is overwritten by the
        ' next such query.
        Dim lDec1 As Decimal = 0
        Dim lDec9 As Decimal = 0
        ' lDecN and lDecV take the net and tax outputs of the rate-based queries for P_15 to P_20.
        ' In those blocks, two register types are added together into one pair of accumulators.
        Dim lDecN As Decimal = 0
        Dim lDecV As Decimal = 0
        Dim lObjColl As Specialized.StringCollection

        'Fill NIP, miesiac, rok, us
        SetPoleValue("NIP", ObjApp.Config.FirmaNip)
        ' MIESIAC and ROK both come from OkresDo. US and KODUS both receive the same
        ' configured tax office value, in upper case.
        SetPoleValue("MIESIAC", OkresDo.Miesiac)
        SetPoleValue("ROK", OkresDo.Rok)
        SetPoleValue("US", UCase(ObjApp.Config.FirmaUrzadSkarbowy))
        SetPoleValue("KODUS", UCase(ObjApp.Config.FirmaUrzadSkarbowy))


        lObjColl = New Collections.Specialized.StringCollection
        lObjColl = New Collections.Specialized.StringCollection
        ' Only the sales queries for P_10 to P_32 receive this filter, which leaves out
        ' register documents whose JPK_TypDokumentu is 'FP'. The queries for P_33 to P_36, the
        ' purchase and other-register queries, and the P_68/P_69 query run without it.
        lObjColl.Add("tbDokumentyVat.JPK_TypDokumentu <> 'FP'")

        '10 
        GetWrSprzDokumentyVat(lDec1, lDec9, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, lObjColl)
        ' Format with "0" rounds to a whole unit before the value is stored, because the
        ' declaration carries whole amounts. Halves round away from zero, so 1234.50 becomes
        ' 1235 and −12.50 becomes −13.
        SetPoleValue("P_10", Format(lDec1, "0"))
        '11
        GetWrSprzDokumentyVat(lDec1, lDec9, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, lObjColl)
        ' The first query leaves the outside-country total in lDec1. It is saved in lDec11
        ' because the next call overwrites lDec1 with the art. 100 amount.
        Dim lDec11 As Decimal = lDec1
        ' This second P_11 query passes −1, −1 where the first passed 0, 0. So besides a different
        ' register type, it uses a different pair of rate numbers.
        GetWrSprzDokumentyVat(lDec1, lDec9, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, lObjColl)
        ' P_11 is the sum of both queries. P_12, set below, receives the second amount alone,
        ' which is why P_37 does not add P_12. lDec1 must not be reused before P_12 is set.
        ' Example: 800 outside the country and 300 under art. 100 give P_11 = 1100 and P_12 =
        ' 300.
        SetPoleValue("P_11", Format(lDec1 + lDec11, "0"))
        '12
        SetPoleValue("P_12", Format(lDec1, "0"))
        '13
        GetWrSprzDokumentyVat(lDec1, lDec9, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, lObjColl)
        ' lDec12 holds the domestic 0% base and lDec13 the art. 129 amount. P_13 is their sum
        ' and P_14 repeats the art. 129 part, so P_14 is included in P_13. Example: 400
        ' domestic and 100 under art. 129 give P_13 = 500 and P_14 = 100.
        Dim lDec12 As Decimal = lDec1
        ' This art. 129 query keeps the Opodatkowane type, the 0, 0 pair and the filter of the
        ' query before it. Only the register type changes, and lDec12 already holds the first
        ' result.
        GetWrSprzDokumentyVat(lDec1, lDec9, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowArt129, 0, 0, lObjColl)
        Dim lDec13 As Decimal = lDec1
        SetPoleValue("P_13", Format(lDec12 + lDec13, "0"))
        '14
        SetPoleValue("P_14", Format(lDec13, "0"))

        '15
        Dim lDecP15 As Decimal = 0
        Dim lDecP16 As Decimal = 0
        ' GetWrSprzDokumentyVat fills its first two arguments with the net total and the VAT
        ' total, which go to P_15 and P_16 here. The two numbers give the rate pair; 5 and 5
        ' match the single 5% rate in the P_15 label.
        GetWrSprzDokumentyVat(lDecN, lDecV, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 5, 5, lObjColl)
        lDecP15 = lDecP15 + lDecN
        lDecP16 = lDecP16 + lDecV
        ' As the P_15 label requires, the SprzedazTowUslKorArt89aUst1_Ust4 register type at
        ' the same rates is added to the plain sales. Each call overwrites lDecN and lDecV, so
        ' they are added to the accumulators immediately.
        GetWrSprzDokumentyVat(lDecN, lDecV, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 5, 5, lObjColl)
        lDecP15 = lDecP15 + lDecN
        lDecP16 = lDecP16 + lDecV
        ' Rounding happens once, on the sum of both queries. Example: 100.40 from sales and 100.40
        ' from corrections give 200.80, stored as 201. Rounding each part first would have given
        ' 100 + 100 = 200.
        SetPoleValue("P_15", Format(lDecP15, "0"))
        ' P_16 is an addend of P_38 in Przelicz, while P_15 goes into P_37. GetAsPVXmlElement
        ' writes the two together when either is non-zero.
        SetPoleValue("P_16", Format(lDecP16, "0"))

        '17
        Dim lDecP17 As Decimal = 0
        Dim lDecP18 As Decimal = 0
        ' Both 7 and 8 are passed because the P_17 label covers the 7% or 8% rate.
        GetWrSprzDokumentyVat(lDecN, lDecV, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, lObjColl)
        lDecP17 = lDecP17 + lDecN
        lDecP18 = lDecP18 + lDecV
        ' Corrections are queried with the same 7, 8 pair and the same filter as the plain sales
        ' before them, so both register types count toward P_17 and P_18.
        GetWrSprzDokumentyVat(lDecN, lDecV, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 7, 8, lObjColl)
        lDecP17 = lDecP17 + lDecN
        lDecP18 = lDecP18 + lDecV

        ' P_17 feeds P_37 and P_18 feeds P_38. As with P_15 and P_16, the accumulators are rounded
        ' only here, after both queries have been added.
        SetPoleValue("P_17", Format(lDecP17, "0"))
        SetPoleValue("P_18", Format(lDecP18, "0"))

        '19
        Dim lDecP19 As Decimal = 0
        Dim lDecP20 As Decimal = 0
        ' The 22, 23 pair matches the two rates named in the P_19 and P_20 labels. The
        ' accumulators start at 0, so their totals come only from the two queries in this block.
        GetWrSprzDokumentyVat(lDecN, lDecV, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, lObjColl)    'podpowiada mi to, że powinienem polecieć 22/23 a nie 21
        lDecP19 = lDecP19 + lDecN
        lDecP20 = lDecP20 + lDecV
        ' Corrections use the same 22/23 rate pair as the sales above, so P_19 and P_20 cover
        ' both.
        GetWrSprzDokumentyVat(lDecN, lDecV, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 22, 23, lObjColl)    'podpowiada mi to, że powinienem polecieć 22/23 a nie 21
        lDecP19 = lDecP19 + lDecN
        lDecP20 = lDecP20 + lDecV
        ' P_19 joins P_37 and P_20 joins P_38. These are the last rate-based fields; the queries
        ' that follow use −1, −1 or 0, 0 in place of a rate pair.
        SetPoleValue("P_19", Format(lDecP19, "0"))
        SetPoleValue("P_20", Format(lDecP20, "0"))
        '21
        Dim lDecP21 As Decimal = 0
        ' Only the net total is used for P_21; the VAT output goes into lDec9 and is not read.
        GetWrSprzDokumentyVat(lDecP21, lDec9, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, lObjColl)
        ' P_21 feeds P_37 in Przelicz. It has no tax partner, so GetAsPVXmlElement writes it on
        ' its own when non-zero.
        SetPoleValue("P_21", Format(lDecP21, "0"))
        '22
        Dim lDecP22 As Decimal = 0
        ' P_22 likewise takes only the net total.
        GetWrSprzDokumentyVat(lDecP22, lDec9, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, lObjColl)
        ' P_22 also feeds P_37. Like P_21, it is stored from the first output only and is tested
        ' alone by GetAsPVXmlElement.
        SetPoleValue("P_22", Format(lDecP22, "0"))
        '23
        Dim lDecP23 As Decimal = 0
        Dim lDecP24 As Decimal = 0
        ' Both outputs are used: the net total goes to P_23 and the tax to P_24. P_24 is part
        ' of P_38, while P_35 and P_36, loaded below, are subtracted from it.
        GetWrSprzDokumentyVat(lDecP23, lDecP24, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, lObjColl)
        SetPoleValue("P_23", Format(lDecP23, "0"))
        SetPoleValue("P_24", Format(lDecP24, "0"))
        '25 + 26
        Dim lDecP25 As Decimal = 0
        Dim lDecP26 As Decimal = 0
        ' Each of the pairs P_25/P_26, P_27/P_28, P_29/P_30 and P_31/P_32 comes from one query
        ' over its own register type. The net total goes to the odd field and the tax to the
        ' even one.
        GetWrSprzDokumentyVat(lDecP25, lDecP26, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, lObjColl)
        ' P_25 joins P_37 and P_26 joins P_38, the same split used for the remaining net/tax pairs
        ' loaded below.
        SetPoleValue("P_25", Format(lDecP25, "0"))
        SetPoleValue("P_26", Format(lDecP26, "0"))
        '27 + 28
        Dim lDecP27 As Decimal = 0
        Dim lDecP28 As Decimal = 0
        GetWrSprzDokumentyVat(lDecP27, lDecP28, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, lObjColl)
        ' The P_27/P_28 pair is split in the same way, with the net total counted in P_37 and the
        ' tax in P_38.
        SetPoleValue("P_27", Format(lDecP27, "0"))
        SetPoleValue("P_28", Format(lDecP28, "0"))
        '29 + 30            
        Dim lDecP29 As Decimal = 0
        Dim lDecP30 As Decimal = 0
        GetWrSprzDokumentyVat(lDecP29, lDecP30, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, lObjColl)
        ' P_29 and P_30 come from a separate register type from P_27 and P_28. Both pairs are
        ' still summed into the same totals.
        SetPoleValue("P_29", Format(lDecP29, "0"))
        SetPoleValue("P_30", Format(lDecP30, "0"))
        '31 + 32
        Dim lDecP31 As Decimal = 0
        Dim lDecP32 As Decimal = 0
        GetWrSprzDokumentyVat(lDecP31, lDecP32, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, lObjColl)
        ' P_31 and P_32 are the last pair that feeds both P_37 and P_38. From P_33 to P_36, the
        ' loaded amounts enter P_38 only, either as addends or as subtractions.
        SetPoleValue("P_31", Format(lDecP31, "0"))
        SetPoleValue("P_32", Format(lDecP32, "0"))
        '33
        Dim lDecP33 As Decimal = 0
        ' P_33 needs only the tax amount, which arrives in the second argument; the net total
        ' lands in lDec1. No filter collection is passed.
        GetWrSprzDokumentyVat(lDec1, lDecP33, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1)
        ' P_33 is added to P_38. GetAsPVXmlElement writes it alone, and only when non-zero.
        SetPoleValue("P_33", Format(lDecP33, "0"))
        '34
        Dim lDecP34 As Decimal = 0
        Dim lDecPom As Decimal = 0
        ' P_34 takes the first output of its query; the second goes into lDecPom.
        GetWrSprzDokumentyVat(lDecP34, lDecPom, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1)
        ' Unlike P_33, P_34 stores the first output of its query, not the second. It is then added
        ' to P_38 in Przelicz.
        SetPoleValue("P_34", Format(lDecP34, "0"))
        '35
        Dim lDecP35 As Decimal = 0
        lDecPom = 0
        ' P_35 and P_36 take the tax output of their queries, and Przelicz subtracts both from
        ' P_38.
        GetWrSprzDokumentyVat(lDecPom, lDecP35, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1)
        SetPoleValue("P_35", Format(lDecP35, "0"))
        '36
        Dim lDecP36 As Decimal = 0
        lDecPom = 0
        GetWrSprzDokumentyVat(lDecPom, lDecP36, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabTowArt103Ust5aa, -1, -1)
        ' P_36 is subtracted from P_38 together with P_35. A larger amount here lowers the output
        ' tax total and can push it below zero.
        SetPoleValue("P_36", Format(lDecP36, "0"))
        '40 + 41
        Dim lDecP39n As Decimal = 0
        ' lDecP39n and lDecP39sw collect the totals stored in P_40 and P_41. The two temporaries
        ' declared next receive each query's outputs before they are added in.
        Dim lDecP39sw As Decimal = 0
        Dim lDecTmpn As Decimal = 0
        Dim lDecTmpsw As Decimal = 0
        lDecTmpn = 0
        lDecTmpsw = 0
        ' P_40 and P_41 add two purchase register types, ZakupSrTrwZwZeSprzOp and
        ' ZakupSrTrwZwZeSprzZwIOp. Each call overwrites the temporaries, so they are added to
        ' the totals straight after each call.
        GetWrZakDokumentyVat(lDecTmpn, lDecTmpsw, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
        lDecP39n += lDecTmpn
        lDecP39sw += lDecTmpsw
        GetWrZakDokumentyVat(lDecTmpn, lDecTmpsw, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
        lDecP39n += lDecTmpn
        lDecP39sw += lDecTmpsw
        ' Only P_41 is an addend of P_48; P_40 is reported but not summed. Example: net values of
        ' 10000 and 5000 with taxes of 2300 and 1150 give P_40 = 15000 and P_41 = 3450.
        SetPoleValue("P_40", Format(lDecP39n, "0"))
        SetPoleValue("P_41", Format(lDecP39sw, "0"))

        '42 + 43
        Dim lDecP41n As Decimal = 0
        Dim lDecP41sw As Decimal = 0
        lDecTmpn = 0
        lDecTmpsw = 0
        ' P_42 and P_43 are built the same way, from ZakupZwZeSprzOp and ZakupZwZeSprzZwIOp.
        GetWrZakDokumentyVat(lDecTmpn, lDecTmpsw, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
        lDecP41n += lDecTmpn
        lDecP41sw += lDecTmpsw
        GetWrZakDokumentyVat(lDecTmpn, lDecTmpsw, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
        lDecP41n += lDecTmpn
        lDecP41sw += lDecTmpsw
        ' As with P_40 and P_41, only the tax total P_43 enters P_48. P_42 is loaded for the
        ' declaration and the XML.
        SetPoleValue("P_42", Format(lDecP41n, "0"))
        SetPoleValue("P_43", Format(lDecP41sw, "0"))

        '44
        Dim lDecKorSrTrwn As Decimal = 0
        Dim lDecKorSrTrwsw As Decimal = 0
        ' For P_44 to P_47, the field takes the second output of GetWrInneDokumentyVat. Each
        ' of these is one addend of P_48 in Przelicz.
        GetWrInneDokumentyVat(lDecKorSrTrwsw, lDecKorSrTrwn, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
        SetPoleValue("P_44", Format(lDecKorSrTrwn, "0"))
        '45
        Dim lDecPOzn As Decimal = 0
        Dim lDecPOzsw As Decimal = 0
        GetWrInneDokumentyVat(lDecPOzsw, lDecPOzn, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
        ' P_45 is the second correction added into P_48. It is tested alone when GetAsPVXmlElement
        ' writes it.
        SetPoleValue("P_45", Format(lDecPOzn, "0"))
        '46
        Dim lDecART89bUst1n As Decimal = 0
        Dim lDecART89bUst1sw As Decimal = 0
        GetWrInneDokumentyVat(lDecART89bUst1sw, lDecART89bUst1n, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
        ' P_46 and P_47 complete the seven addends of P_48. Przelicz adds them after P_39 and the
        ' purchase taxes, so their order within the sum does not matter.
        SetPoleValue("P_46", Format(lDecART89bUst1n, "0"))
        '47
        Dim lDecART89bUst4n As Decimal = 0
        Dim lDecART89bUst4sw As Decimal = 0
        GetWrInneDokumentyVat(lDecART89bUst4sw, lDecART89bUst4n, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
        SetPoleValue("P_47", Format(lDecART89bUst4n, "0"))

        'P_48 powinno być przeliczone.

        'P55 - P58
        SetPoleValue("P_55", 0)
        ' Together with P_55 on the previous line, every refund-method choice is cleared on
        ' each load. Przelicz then disables the choices unless P_54 stays above zero.
        SetPoleValue("P_56", 0)
        SetPoleValue("P_57", 0)
        SetPoleValue("P_58", 0)

        'P63 - P67
        SetPoleValue("P_63", 0)
        ' The P_63 to P_67 flags are also cleared, so they must be ticked again after every
        ' load.
        SetPoleValue("P_64", 0)
        SetPoleValue("P_65", 0)
        SetPoleValue("P_66", 0)
        SetPoleValue("P_67", 0)

        '68 i 69
        Dim lDecP68 As Decimal = 0
        Dim lDecP69 As Decimal = 0
        ' P_68 and P_69 come from the SprzedazTowUslKorArt89aUst1_Ust4 register type at any
        ' rate, without the filter. The Przelicz call below then keeps only totals that are
        ' zero or negative.
        GetWrSprzDokumentyVat(lDecP68, lDecP69, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, -1, -1)
        SetPoleValue("P_68", Format(lDecP68, "0"))
        SetPoleValue("P_69", Format(lDecP69, "0"))

        'Pouczenia 
        SetPoleValue("Pouczenia", 0)

        ' Przelicz runs last so the totals and limits reflect the amounts just loaded; its
        ' CRet is not merged into the one returned here. Pouczenia was reset to 0 just before,
        ' so each reload requires the acceptance again, or GetAsPVXmlElement reports an error.
        Przelicz()

        Return lRet
    End Function

    ''' <summary>
    ''' Builds five tabs in this order: header; output tax P_10 to P_38; input tax P_39 to P_48;
    ''' settlement P_49 to P_62; and additional information with P_63 to P_69, P_ORDZU and
    ''' Pouczenia. Each amount row is a fixed-size label followed on the same row by its
    ''' CPoleFormularzaDec value.
    ''' </summary>
    Friend Overrides Function PreparePola() As CRet
        ' The tabs are appended to Zakladki, and nothing here clears that collection first. Each
        ' call adds the five tabs to whatever Zakladki already holds.
        Dim lRet As New CRet
        ' The tab, section and field variables are reused throughout. Each object is completed
        ' before it is added to its parent, and the variable is then pointed at a new object.
        Dim lObjZakladkaFormularza As CZakladkaFormularza = Nothing
        Dim lObjSekcjaFormularza As CSekcjaFormularza = Nothing
        Dim lObjPoleFormularza As CBasePoleFormularza = Nothing
        ' cShortSpaceLeft (40) indents the header values after their labels.
        Dim cShortSpaceLeft As Int16 = 40

        '---------- Nagłówek - dane firmy wypełnianie
        Dim cShortWidth1 As Int16 = 600       'szerokość pola 1'
        ' cShortWidth2 is used in two ways: as the SpaceLeft of every amount, and, less
        ' cShortSpaceLeftPola, as every label width. Changing it moves the values and widens the
        ' labels together.
        Dim cShortWidth2 As Int16 = 850       'szerokość pola 2'
        ' cShortSpaceLeftPola appears only in the label width calculation, as the 80 taken off
        ' cShortWidth2.
        Dim cShortSpaceLeftPola As Int16 = 80     'pozycja startowa x'
        Dim cShrtDefHeight As Int16 = 25

        '---------- Nagłówek - dane firmy wypełnianie
        lObjZakladkaFormularza = New CZakladkaFormularza(Me)
        ' The header tab shows fixed values only. None of them is read back when the XML is
        ' built.
        lObjZakladkaFormularza.Symbol = "NAGLOWEK"
        lObjZakladkaFormularza.Nazwa = "Nagłówek"
        '------ KodFormularzaDekl
        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_KODFD"
        lObjSekcjaFormularza.Nazwa = "Kod formularza deklaracji"
        '*** label title
        lObjPoleFormularza = New CPoleFormularzaLabel("L_KodFormularzaDekl", "Kod formularza deklaracji: ")
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        '*** value
        lObjPoleFormularza = New CPoleFormularzaTextLabel("KodFormularzaDekl", "VAT-7")
        lObjPoleFormularza.SpaceLeft = cShortSpaceLeft
        lObjPoleFormularza.Width = 120
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        '*** label title
        lObjPoleFormularza = New CPoleFormularzaLabel("L_KODSYSTEMOWY", "Kod systemowy")
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        '*** value
        lObjPoleFormularza = New CPoleFormularzaTextLabel("kodSystemowy", "VAT-7 (21)")
        lObjPoleFormularza.SpaceLeft = cShortSpaceLeft
        lObjPoleFormularza.Width = 120
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        ''kodPodatku - tag
        lObjPoleFormularza = New CPoleFormularzaLabel("L_KODPODATKU", "Kod podatku")
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        '*** value
        lObjPoleFormularza = New CPoleFormularzaTextLabel("kodPodatku", "VAT")
        lObjPoleFormularza.SpaceLeft = cShortSpaceLeft
        lObjPoleFormularza.Width = 120
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        ''rodzajZobowiazania - tag
        lObjPoleFormularza = New CPoleFormularzaLabel("L_rodzajZobowiazania", "Rodzaj zobowiazania")
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        '*** value
        lObjPoleFormularza = New CPoleFormularzaTextLabel("rodzajZobowiazania", "Z")
        lObjPoleFormularza.SpaceLeft = cShortSpaceLeft
        lObjPoleFormularza.Width = 120
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        ''Wersja schemy - tag 
        lObjPoleFormularza = New CPoleFormularzaLabel("L_wersjaSchemy", "Wersja schemy")
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        '*** value
        lObjPoleFormularza = New CPoleFormularzaTextLabel("wersjaSchemy", "1-2E")
        lObjPoleFormularza.SpaceLeft = cShortSpaceLeft
        lObjPoleFormularza.Width = 120
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' The S_KODFD section holds five label/value pairs. The variant gets a separate section,
        ' added to the same tab next.
        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_WariantFormularzaDekl"
        lObjSekcjaFormularza.Nazwa = "Wariant formularza deklaracji"
        '*** label title
        lObjPoleFormularza = New CPoleFormularzaLabel("L_WariantFormularzaDekl", "Wariant formularza deklaracji: ")
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        '*** value
        lObjPoleFormularza = New CPoleFormularzaTextLabel("WariantFormularzaDekl", "21")
        lObjPoleFormularza.SpaceLeft = cShortSpaceLeft
        lObjPoleFormularza.Width = 120
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)
        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        ' The header tab is added first, so it comes first among the five tabs this method builds.
        Zakladki.Add(lObjZakladkaFormularza)

        '==================================================================================================
        '**************************************************************************************************

        lObjZakladkaFormularza = New CZakladkaFormularza(Me)
        ' The tab symbol names the first and last amounts it holds. The sections inside follow the
        ' field numbers in ascending order.
        lObjZakladkaFormularza.Symbol = "P_10_P_38"
        lObjZakladkaFormularza.Nazwa = "Podatek należny"

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_10"
        lObjSekcjaFormularza.Nazwa = ""


        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_10", "P_10. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, zwolnionych od podatku")
        lObjPoleFormularza.AutoSize = False
        ' Labels are cShortWidth2 − cShortSpaceLeftPola = 850 − 80 = 770 wide, while values
        ' start at SpaceLeft 850. That leaves 80 between the end of a label and its value.
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        ' With AutoSize off, labels use a fixed height of 30. The longest texts, L_P_59_P_61
        ' and L_Pouczenia_01, use 60 instead.
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_10 is loaded by Oblicz from exempt domestic sales, excluding documents of type 'FP'.
        ' It is an addend of P_37, and GetAsPVXmlElement writes it alone when non-zero.
        lObjPoleFormularza = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_10")
        ' NewRow = False keeps the value on the same row as its label, at SpaceLeft
        ' cShortWidth2.
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_11_P_12"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_11", "P_11. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług poza terytorium kraju")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_11 is loaded as the sum of two queries in Oblicz and counted in P_37. Its partner P_12
        ' is not counted.
        lObjPoleFormularza = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_11")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_12", "P_12. Wysokość podstawy opodatkowania z tytułu świadczenia usług, o których mowa w art. 100 ust. 1 pkt 4 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_12 repeats the art. 100 part of P_11 and is kept out of P_37. GetAsPVXmlElement writes
        ' it together with P_11.
        lObjPoleFormularza = New CPoleFormularzaDec("P_12", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_12")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_13_P_14"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_13", "P_13. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 0%")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_13 includes the art. 129 amount that is shown again in P_14. Only P_13 enters P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_13")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_14", "P_14. Wysokość podstawy opodatkowania z tytułu dostawy towarów, o której mowa w art. 129 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_14 is a part of P_13 shown separately. Przelicz never reads it, so editing it changes
        ' no total, only the XML output.
        lObjPoleFormularza = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_14")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_15_P_16"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_15", "P_15. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_15 holds domestic 5% sales plus the art. 89a corrections at the same rates, and it
        ' enters P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_15")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_16", "P_16. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_16 is the tax partner of P_15 and an addend of P_38. It goes out in the XML together
        ' with P_15.
        lObjPoleFormularza = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_16")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_17_P_18"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_17", "P_17. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_17 sums the 7% and 8% net amounts from two register types and is added to P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_17")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_18", "P_18. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_18 is the matching tax for P_17 and one of the ten addends of P_38.
        lObjPoleFormularza = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_18")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_19_P_20"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_19", "P_19. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_19 collects the 22% and 23% net amounts, including corrections, and is added to P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_19")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_20", "P_20. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_20 is the tax partner of P_19 and an addend of P_38.
        lObjPoleFormularza = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_20")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_21"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_21", "P_21. Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowej dostawy towarów")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_21 is loaded from intra-community supplies as a net total only. It is one of the P_37
        ' addends.
        lObjPoleFormularza = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_21")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_22"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_22", "P_22. Wysokość podstawy opodatkowania z tytułu eksportu towarów")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_22 is loaded from export sales, net only, and is added to P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_22")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_23_P_24"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_23", "P_23. Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowego nabycia towarów")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_23 is the net total of intra-community acquisitions and enters P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_23")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_24", "P_24. Wysokość podatku należnego z tytułu wewnątrzwspólnotowego nabycia towarów")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_24 enters P_38 in full. P_35, whose label refers to P_24, is then subtracted from
        ' P_38.
        lObjPoleFormularza = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_24")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_25_P_28"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_25", "P_25. Wysokość podstawy opodatkowania z tytułu importu towarów rozliczanego zgodnie z art. 33a ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_25 is the net total of imports under art. 33a and is added to P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_25")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_26", "P_26. Wysokość podatku należnego z tytuł importu towarów rozliczanego zgodnie z art. 33a ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_26 is the tax on those imports and is added to P_38.
        lObjPoleFormularza = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_26")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_27_P_28"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_27", "P_27. Wysokość podstawy opodatkowania z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_27 and P_28 come from one query over the import-of-services register type that
        ' excludes art. 28b. P_27 counts in P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_27")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_28", "P_28. Wysokość podatku należnego z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_28 counts in P_38 and is written with P_27 when either is non-zero.
        lObjPoleFormularza = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_28")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_29_P_30"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_29", "P_29. Wysokość podstawy opodatkowania z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_29 is the net total of art. 28b service imports and counts in P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_29")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_30", "P_30. Wysokość podatku należnego z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_30 is its tax and counts in P_38.
        lObjPoleFormularza = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_30")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_31_P_32"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_31", "P_31. Wysokość podstawy opodatkowania z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_31 is the net total of art. 17 supplies and the last addend of P_37.
        lObjPoleFormularza = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_31")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_32", "P_32. Wysokość podatku należnego z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_32 is the last tax addend of P_38 that comes from a net/tax pair.
        lObjPoleFormularza = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_32")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_33"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_33", "P_33. Wysokość podatku należnego od towarów objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_33 has no net partner on the form. Oblicz stores only the tax output of its query, and
        ' P_33 is added to P_38.
        lObjPoleFormularza = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_33")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_34"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_34", "P_34. Wysokość zwrotu odliczonej lub zwróconej kwoty wydanej na zakup kas rejestrujących, o którym mowa w art. 111 ust. 6 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_34 is added to P_38. Oblicz queries it without the 'FP' filter used for the sales
        ' fields above.
        lObjPoleFormularza = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_34")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_35"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_35", "P_35. Wysokość podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazana w wysokości podatku należnego z tytułu określonego w P_24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_35 is subtracted from P_38, so it lowers the output tax total shown below.
        lObjPoleFormularza = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_35")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_36"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_36", "P_36. Wysokość podatku od wewnątrzwspólnotowego nabycia towarów, o których mowa w art. 103 ust. 5aa ustawy, podlegająca wpłacie w terminach, o których mowa w art. 103 ust. 5a i 5b ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_36 is subtracted from P_38 together with P_35.
        lObjPoleFormularza = New CPoleFormularzaDec("P_36", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_36")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_37_P_38"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_37", "P_37. Łączna wysokość podstawy opodatkowania. Suma kwot z P_10, P_11, P_13, P_15, P_17, P_19, P_21, P_22, P_23, P_25, P_27, P_29, P_31")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_37 is a sum of thirteen fields, matching the list in its label text and in
        ' FillCollOpisyPol.
        lObjPoleFormularza = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_37")
        ' Computed totals are disabled because Przelicz overwrites them. The same applies to
        ' P_38, P_48, P_51, P_53 and P_62.
        lObjPoleFormularza.Enabled = False
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_38", "P_38. Łączna wysokość podatku należnego. Suma kwot z P_16, P_18, P_20, P_24, P_26, P_28, P_30, P_32, P_33, P_34 pomniejszona o kwotę z P_35 i P_36")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_38 can be negative. In that case P_51 becomes 0 and P_53 grows by its size: P_48 =
        ' 1000, P_38 = −200 and P_52 = 0 give P_53 = 1200.
        lObjPoleFormularza = New CPoleFormularzaDec("P_38", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_38")
        lObjPoleFormularza.Enabled = False
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        Zakladki.Add(lObjZakladkaFormularza)

        '==================================================================================================
        '**************************************************************************************************

        lObjZakladkaFormularza = New CZakladkaFormularza(Me)
        lObjZakladkaFormularza.Symbol = "S_P_39_P_48"
        lObjZakladkaFormularza.Nazwa = "Podatek naliczony"

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_39"
        lObjSekcjaFormularza.Nazwa = ""


        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_39", "P_39. Wysokość nadwyżki podatku naliczonego nad należnym z poprzedniej deklaracji")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_39 stays editable. Oblicz never fills it, so the excess carried from the previous
        ' declaration must be entered.
        lObjPoleFormularza = New CPoleFormularzaDec("P_39", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_39")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_40_P_41"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_40", "P_40. Wartość netto z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_40 is the net value of fixed-asset purchases from two purchase register types. It is
        ' reported but not summed into P_48.
        lObjPoleFormularza = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_40")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_41", "P_41. Wysokość podatku naliczonego z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_41 is the tax on those purchases and an addend of P_48.
        lObjPoleFormularza = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_41")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_42_P_43"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_42", "P_42. Wartość netto z tytułu nabycia pozostałych towarów i usług")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_42 is the net value of other purchases. Like P_40, it stays out of P_48.
        lObjPoleFormularza = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_42")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_43", "P_43. Wysokość podatku naliczonego z tytułu nabycia pozostałych towarów i usług")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_43 is the tax on other purchases and an addend of P_48.
        lObjPoleFormularza = New CPoleFormularzaDec("P_43", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_43")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_44"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_44", "P_44. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_44 comes from the other-register correction for fixed assets and is added to P_48.
        lObjPoleFormularza = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_44")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_45"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_45", "P_45. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia pozostałych towarów i usług")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_45 is the correction for other purchases and is added to P_48.
        lObjPoleFormularza = New CPoleFormularzaDec("P_45", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_45")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_46"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_46", "P_46. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_46 is the art. 89b ust. 1 correction and one of the P_48 addends.
        lObjPoleFormularza = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_46")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_47"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_47", "P_47. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_47 is the art. 89b ust. 4 correction and the last of the P_48 addends.
        lObjPoleFormularza = New CPoleFormularzaDec("P_47", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_47")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_48"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_48", "P_48. Łączna wysokość podatku naliczonego do odliczenia. Suma kwot z P_39, P_41, P_43, P_44, P_45, P_46 i P_47")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_48 is disabled like P_37, but GetAsPVXmlElement writes it only when non-zero, while
        ' P_37 and P_38 are written even at 0.
        lObjPoleFormularza = New CPoleFormularzaDec("P_48", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_48")
        lObjPoleFormularza.Enabled = False
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        Zakladki.Add(lObjZakladkaFormularza)

        '==================================================================================================
        '**************************************************************************************************

        lObjZakladkaFormularza = New CZakladkaFormularza(Me)
        ' This tab mixes totals that Przelicz computes (P_51, P_53 and P_62) with entries that it
        ' clamps (P_49, P_50, P_52, P_54 and P_60).
        lObjZakladkaFormularza.Symbol = "S_P_49_P_62"
        lObjZakladkaFormularza.Nazwa = "Obliczenie zobowiązania / zwrotu"

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_49"
        lObjSekcjaFormularza.Nazwa = ""


        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_49", "P_49. Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym pomniejszająca wysokość podatku należnego")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_49, P_50, P_52, P_54 and P_60 are editable, but Przelicz clamps them to the limits
        ' derived from the totals.
        lObjPoleFormularza = New CPoleFormularzaDec("P_49", 0, "### ### ##0")
        ' Example: with P_38 = 5000 and P_48 = 6000 there is no output tax left to reduce, and
        ' Przelicz resets any P_49 to 0.
        lObjPoleFormularza.Opis = GetOpisPola("P_49")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_50"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_50", "P_50. Wysokość podatku objęta zaniechaniem poboru")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_50 is checked after P_49, so its limit is whatever P_49 leaves of P_38 minus P_48.
        lObjPoleFormularza = New CPoleFormularzaDec("P_50", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_50")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_51"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_51", "P_51. Wysokość podatku podlegająca wpłacie do urzędu skarbowego")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_51 is disabled. GetAsPVXmlElement writes it even when zero, and after Przelicz it is
        ' never below zero.
        lObjPoleFormularza = New CPoleFormularzaDec("P_51", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_51")
        lObjPoleFormularza.Enabled = False
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_52"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_52", "P_52. Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym przysługująca do zwrotu w danym okresie rozliczeniowym lub powiększająca wysokość podatku naliczonego do przeniesienia na następny okres rozliczeniowy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' Przelicz only raises a negative P_52 to 0 and applies no upper bound. The amount goes
        ' straight into P_53 when P_48 is at least P_38.
        lObjPoleFormularza = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_52")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_53"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_53", "P_53. Wysokość nadwyżki podatku naliczonego nad należnym")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_53 is disabled and holds the excess of input over output tax plus P_52.
        ' GetAsPVXmlElement writes it only when non-zero.
        lObjPoleFormularza = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_53")
        lObjPoleFormularza.Enabled = False
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_54_P_58"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_54", "P_54. Wysokość nadwyżki podatku naliczonego nad należnym do zwrotu na rachunek wskazany przez podatnika")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' After Przelicz, P_54 decides whether P_55 to P_58 are enabled, and whether either XML
        ' builder writes the refund block.
        lObjPoleFormularza = New CPoleFormularzaDec("P_54", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_54")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_55 to P_58 share ChkGroup "P_54". Both XML builders write only the first of them
        ' that is Yes, checked in the order P_55, P_56, P_57, P_58.
        lObjPoleFormularza = New CPoleFormularzaWybor1("P_55", CApp.YesNo.No, "P_55. Zwrot na rachunek VAT, o którym mowa w art. 87 ust. 6a ustawy: v - tak (Zwrot na rachunek VAT podatnika w terminie 25 dni)", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_55")
        lObjPoleFormularza.AutoSize = True
        lObjPoleFormularza.ChkGroup = "P_54"
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaWybor1("P_56", CApp.YesNo.No, "P_56. Zwrot w terminie, o którym mowa w art. 87 ust. 6 ustawy: v - tak (Zwrot na rachunek rozliczeniowy podatnika w terminie 25 dni)", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_56")
        lObjPoleFormularza.AutoSize = True
        lObjPoleFormularza.ChkGroup = "P_54"
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaWybor1("P_57", CApp.YesNo.No, "P_57. Zwrot w terminie, o którym mowa w art. 87 ust. 2 ustawy: v - tak (Zwrot na rachunek rozliczeniowy podatnika w terminie 60 dni)", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_57")
        lObjPoleFormularza.AutoSize = True
        lObjPoleFormularza.ChkGroup = "P_54"
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaWybor1("P_58", CApp.YesNo.No, "P_58. Zwrot w terminie, o którym mowa w art. 87 ust. 5a zdanie pierwsze ustawy: v - tak (Zwrot na rachunek rozliczeniowy podatnika w terminie 180 dni)", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_58")
        lObjPoleFormularza.AutoSize = True
        lObjPoleFormularza.ChkGroup = "P_54"
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_59_P_61"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_59_P_61", "Podatnik wnosi o zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych, zgodnie z art. 76 § 1 i art. 76b § 1 ustawy z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz. U. z 2019 r. poz. 900, z późn. zm.), wraz z podaniem wysokości zaliczenia oraz rodzaju zobowiązania podatkowego")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 60
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' Ticking P_59 enables the P_60 and P_61 controls through OnChkBoxCheckedChanged.
        ' While it is not ticked, Przelicz sets P_60 to 0.
        lObjPoleFormularza = New CPoleFormularzaWybor1("P_59", CApp.YesNo.No, "P_59. Zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych: v - tak", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_59")
        lObjPoleFormularza.AutoSize = True
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_60", "P_60. Wysokość zwrotu do zaliczenia na poczet przyszłych zobowiązań podatkowych")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_60 is capped at P_54 only while P_59 is Yes. GetAsPVXmlElement writes it only inside
        ' the P_54 refund block, while GetAsXmlDocument writes it whenever P_59 is Yes.
        lObjPoleFormularza = New CPoleFormularzaDec("P_60", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_60")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_61", "P_61. Rodzaj przyszłego zobowiązania podatkowego")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_61 accepts up to 255 characters, the same limit as P_ORDZU.
        lObjPoleFormularza = New CPoleFormularzaText("P_61", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_61")
        lObjPoleFormularza.MaxLenght = 255
        ' Text fields take a width of 700 and no NewRow setting, unlike the amounts placed beside
        ' their labels.
        lObjPoleFormularza.Width = 700
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_62"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_62", "P_62. Wysokość nadwyżki podatku naliczonego nad należnym do przeniesienia na następny okres rozliczeniowy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' GetAsPVXmlElement writes P_62 only when non-zero, while GetAsXmlDocument writes it even
        ' at 0.
        lObjPoleFormularza = New CPoleFormularzaDec("P_62", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_62")
        lObjPoleFormularza.Enabled = False
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        Zakladki.Add(lObjZakladkaFormularza)

        '==================================================================================================
        '**************************************************************************************************

        lObjZakladkaFormularza = New CZakladkaFormularza(Me)
        ' The last tab holds the flags, the P_68/P_69 corrections, P_ORDZU and the acceptance.
        ' Przelicz sums none of them.
        lObjZakladkaFormularza.Symbol = "P_63_P_ORDZU"
        lObjZakladkaFormularza.Nazwa = "Informacje dodatkowe / pouczenia"

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_63_P_66"
        lObjSekcjaFormularza.Nazwa = ""


        ' The four flags in this section, and P_67 after it, appear in either XML builder only
        ' when ticked. An unticked flag leaves no element at all.
        lObjPoleFormularza = New CPoleFormularzaWybor1("P_63", CApp.YesNo.No, "P_63. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 119 ustawy: v - tak", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_63")
        lObjPoleFormularza.AutoSize = True
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaWybor1("P_64", CApp.YesNo.No, "P_64. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 120 ust. 4 lub 5 ustawy: v - tak", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_64")
        lObjPoleFormularza.AutoSize = True
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaWybor1("P_65", CApp.YesNo.No, "P_65. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 122 ustawy: v - tak", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_65")
        lObjPoleFormularza.AutoSize = True
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaWybor1("P_66", CApp.YesNo.No, "P_66. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 136 ustawy: v - tak", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_66")
        lObjPoleFormularza.AutoSize = True
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_67"
        lObjSekcjaFormularza.Nazwa = ""


        ' P_67 sits in its own section but is handled like P_63 to P_66, both by Oblicz and by the
        ' XML builders.
        lObjPoleFormularza = New CPoleFormularzaWybor1("P_67", CApp.YesNo.No, "P_67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy: v - tak", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_67")
        lObjPoleFormularza.AutoSize = True
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_68_P_69"
        lObjSekcjaFormularza.Nazwa = ""


        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_68", "P_68. Wysokość korekty podstawy opodatkowania, o której mowa w art. 89a ust. 1 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' P_68 and P_69 are editable amounts, yet Przelicz replaces any positive entry with 0.
        ' Example: an entered 500 becomes 0 after the next Przelicz, while −500 stays.
        lObjPoleFormularza = New CPoleFormularzaDec("P_68", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_68")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_69", "P_69. Wysokość korekty podatku należnego, o której mowa w art. 89a ust. 1 ustawy")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' GetAsPVXmlElement writes P_68 and P_69 together when either is non-zero.
        ' GetAsXmlDocument writes both unconditionally.
        lObjPoleFormularza = New CPoleFormularzaDec("P_69", 0, "### ### ##0")
        lObjPoleFormularza.Opis = GetOpisPola("P_69")
        lObjPoleFormularza.NewRow = False
        lObjPoleFormularza.SpaceLeft = cShortWidth2
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_P_ORDZU"
        lObjSekcjaFormularza.Nazwa = ""

        lObjPoleFormularza = New CPoleFormularzaLabel("L_P_ORDZU", "P_ORDZU. Uzasadnienie przyczyn złożenia korekty")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        ' Oblicz never sets P_ORDZU, so its text survives reloading the amounts from the
        ' registers.
        lObjPoleFormularza = New CPoleFormularzaText("P_ORDZU", "")
        lObjPoleFormularza.Opis = GetOpisPola("P_ORDZU")
        lObjPoleFormularza.MaxLenght = 255
        lObjPoleFormularza.Width = 700
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)


        '-----------------------

        lObjSekcjaFormularza = Nothing
        lObjSekcjaFormularza = New CSekcjaFormularza(Me)
        lObjSekcjaFormularza.Symbol = "S_Pouczenia"
        lObjSekcjaFormularza.Nazwa = ""

        ' Oblicz resets this acceptance to 0. GetAsPVXmlElement writes Pouczenia as 1 only
        ' when it is Yes, and reports an error otherwise.
        lObjPoleFormularza = New CPoleFormularzaWybor1("Pouczenia", CApp.YesNo.No, "Potwierdzam zapoznanie się z treścią i akceptację poniższe pouczenia:", "")
        ' Pouczenia has no entry in FillCollOpisyPol, so its Opis is set directly.
        lObjPoleFormularza.Opis = ""
        lObjPoleFormularza.AutoSize = True
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_Pouczenia_01", "W przypadku niewpłacenia w obowiązującym terminie podatku podlegającego wpłacie do urzędu skarbowego lub wpłacenia go w niepełnej wysokości niniejsza deklaracja stanowi podstawę do wystawienia tytułu wykonawczego zgodnie z przepisami o postępowaniu egzekucyjnym w administracji.")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 60
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjPoleFormularza = New CPoleFormularzaLabel("L_Pouczenia_02", "Za podanie nieprawdy lub zatajenie prawdy i przez to narażenie podatku na uszczuplenie grozi odpowiedzialność przewidziana w przepisach Kodeksu karnego skarbowego.")
        lObjPoleFormularza.AutoSize = False
        lObjPoleFormularza.Width = cShortWidth2 - cShortSpaceLeftPola
        lObjPoleFormularza.Height = 30
        lObjSekcjaFormularza.Pola.Add(lObjPoleFormularza)

        lObjZakladkaFormularza.Sekcje.Add(lObjSekcjaFormularza)

        '-----------------------

        Zakladki.Add(lObjZakladkaFormularza)

        ' No item is added to lRet in PreparePola, so the caller always receives an empty CRet.
        Return lRet
    End Function
    ''' <summary>
    ''' This form does not allow export as a plain XML file.
    ''' </summary>
    Public Overrides Function AllowExportAsXmlFile() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only P_59 is handled; its state enables or disables the P_60 and P_61 controls. Their
    ''' values are not cleared here; Przelicz zeroes P_60 when P_59 is not Yes. Both the field
    ''' and its Ctrl are checked, so nothing happens when either is Nothing.
    ''' </summary>
    Public Overrides Sub OnChkBoxCheckedChanged(lStrSymbol As String, lValue As CApp.YesNo)
        ' Symbols other than P_59 fall through the Select with no effect. Ticking P_55 to P_58,
        ' P_63 to P_67 or Pouczenia does nothing here.
        Select Case lStrSymbol
            Case "P_59"
                Dim lObjPole As CBasePoleFormularza = Nothing

                ' GetPole is called again for each target, and the same local variable is reused
                ' first for P_60 and then for P_61.
                lObjPole = GetPole("P_60")
                If Not IsNothing(lObjPole) AndAlso Not IsNothing(lObjPole.Ctrl) Then
                    ' Only the control's Enabled is changed, not the field's Enabled property that
                    ' Przelicz sets for P_55 to P_58. The next Przelicz therefore does not undo
                    ' it.
                    lObjPole.Ctrl.Enabled = (lValue = CApp.YesNo.Yes)
                End If
                lObjPole = GetPole("P_61")
                If Not IsNothing(lObjPole) AndAlso Not IsNothing(lObjPole.Ctrl) Then
                    lObjPole.Ctrl.Enabled = (lValue = CApp.YesNo.Yes)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds the declaration as PVXML elements with the "tns" prefix: Naglowek, then
    ''' PozycjeSzczegolowe, then Pouczenia. Most amounts are written only when non-zero, but
    ''' P_37, P_38 and P_51 always are. Amounts are written as integers from GetPoleValueInt.
    ''' The element is handed back through lObjRetXmlElement even when lRet reports a failure,
    ''' so callers must check lRet before using it.
    ''' </summary>
    Public Overrides Function GetAsPVXmlElement(ByRef lObjRetXmlElement As torlerel.PVXML.CBaseXmlElement) As CRet
        ' In the Try, lRet gains at most one item, for a missing acceptance. The Catch replaces it
        ' with a new failure CRet.
        Dim lRet As New CRet
        ' Every element built here takes its prefix from this one variable.
        Dim lStrNameSpace As String = "tns"
        Dim lObjXmlElem As torlerel.PVXML.CBaseXmlElement = Nothing
        Dim lObjXmlElementDeklaracja As PVXML.CBaseXmlElement
        Dim lObjXmlElementNaglowek As PVXML.CBaseXmlElement
        Dim lObjXmlElementPozycjeSzczegolowe As PVXML.CBaseXmlElement
        Dim lStrXmlDoc As String

        ' The three containers are created before the Try, so Deklaracja exists and is returned
        ' even when building fails partway.
        lObjXmlElementDeklaracja = New PVXML.CBaseXmlElement("Deklaracja", lStrNameSpace)
        lObjXmlElementNaglowek = New PVXML.CBaseXmlElement("Naglowek", lStrNameSpace)
        lObjXmlElementPozycjeSzczegolowe = New PVXML.CBaseXmlElement("PozycjeSzczegolowe", lStrNameSpace)

        Try
            '-------------------------------
            lObjXmlElem = New torlerel.PVXML.CXmlElementString("KodFormularzaDekl", lStrNameSpace)
            lObjXmlElem.Value = "VAT-7"               'reprezentuje pole "Kod formularza deklaracji"
            lObjXmlElem.Attribs.Add(New PVXML.CXmlElementAttrib("kodPodatku", "VAT"))
            lObjXmlElem.Attribs.Add(New PVXML.CXmlElementAttrib("kodSystemowy", "VAT-7 (21)"))
            lObjXmlElem.Attribs.Add(New PVXML.CXmlElementAttrib("rodzajZobowiazania", "Z"))
            lObjXmlElem.Attribs.Add(New PVXML.CXmlElementAttrib("wersjaSchemy", "1-2E"))
            lObjXmlElementNaglowek.AppendChild(lObjXmlElem)       'dodajemy do nagłówka

            lObjXmlElem = New torlerel.PVXML.CXmlElementInt("WariantFormularzaDekl", lStrNameSpace)
            ' The variant is written as an integer and must match the "21" shown in the header
            ' tab and written by GetAsXmlDocument.
            lObjXmlElem.Value = CInt(21)               'reprezentuje pole "Wariant formularza deklaracj"
            lObjXmlElementNaglowek.AppendChild(lObjXmlElem)         'dodajemy do nagłówka

            '-------------------------------

            lObjXmlElementDeklaracja.Elements.Add(lObjXmlElementNaglowek)

            ' Zero amounts are left out. Fields that form a base/tax pair or an "of which"
            ' pair are written together when either is non-zero. Example: P_11 = 0 and P_12 =
            ' 300 writes both, with P_11 as 0; both zero writes neither.
            If GetPoleValueDec("P_10") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_10", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_10")
            ' The P_11/P_12 pair is written as a unit because Oblicz puts the art. 100 amount in
            ' both. Within the block, P_11 is written before P_12.
            If GetPoleValueDec("P_11") <> 0 Or GetPoleValueDec("P_12") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_11", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_11")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_12", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_12")
            End If
            ' P_13 and P_14 go out together, so a declaration showing an art. 129 amount also
            ' carries the total it is part of.
            If GetPoleValueDec("P_13") <> 0 Or GetPoleValueDec("P_14") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_13", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_13")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_14", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_14")
            End If
            ' The 5% base and tax go out together even if only one of them is non-zero. The 7% and
            ' 22% pairs below follow the same rule.
            If GetPoleValueDec("P_15") <> 0 Or GetPoleValueDec("P_16") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_15", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_15")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_16", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_16")
            End If
            If GetPoleValueDec("P_17") <> 0 Or GetPoleValueDec("P_18") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_17", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_17")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_18", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_18")
            End If
            If GetPoleValueDec("P_19") <> 0 Or GetPoleValueDec("P_20") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_19", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_19")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_20", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_20")
            End If
            ' P_21 and P_22 have no tax partner and are tested one at a time.
            If GetPoleValueDec("P_21") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_21", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_21")
            If GetPoleValueDec("P_22") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_22", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_22")
            ' The P_23/P_24 pair is written together. P_35, tested later, is written on its own
            ' even though its label refers to P_24.
            If GetPoleValueDec("P_23") <> 0 Or GetPoleValueDec("P_24") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_23", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_23")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_24", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_24")
            End If
            If GetPoleValueDec("P_25") <> 0 Or GetPoleValueDec("P_26") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_25", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_25")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_26", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_26")
            End If
            If GetPoleValueDec("P_27") <> 0 Or GetPoleValueDec("P_28") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_27", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_27")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_28", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_28")
            End If
            If GetPoleValueDec("P_29") <> 0 Or GetPoleValueDec("P_30") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_29", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_29")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_30", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_30")
            End If
            If GetPoleValueDec("P_31") <> 0 Or GetPoleValueDec("P_32") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_31", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_31")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_32", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_32")
            End If
            ' From P_33 to P_36, each amount is tested alone, since none of them has a base
            ' partner.
            If GetPoleValueDec("P_33") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_33", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_33")
            If GetPoleValueDec("P_34") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_34", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_34")
            If GetPoleValueDec("P_35") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_35", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_35")
            If GetPoleValueDec("P_36") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_36", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_36")
            ' P_37 and P_38 are written even when zero.
            lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_37", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_37")
            lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_38", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_38")
            ' P_39 is typed in by the user and is written only when non-zero.
            If GetPoleValueDec("P_39") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_39", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_39")
            ' P_40 and P_41 form a net/tax pair. The net value is written with it even though only
            ' P_41 enters P_48.
            If GetPoleValueDec("P_40") <> 0 Or GetPoleValueDec("P_41") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_40", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_40")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_41", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_41")
            End If
            If GetPoleValueDec("P_42") <> 0 Or GetPoleValueDec("P_43") <> 0 Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_42", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_42")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_43", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_43")
            End If
            ' The four corrections P_44 to P_47 are tested one by one, each against zero.
            If GetPoleValueDec("P_44") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_44", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_44")
            If GetPoleValueDec("P_45") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_45", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_45")
            If GetPoleValueDec("P_46") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_46", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_46")
            If GetPoleValueDec("P_47") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_47", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_47")
            ' P_48 is tested for zero here, unlike P_37 and P_38 above.
            If GetPoleValueDec("P_48") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_48", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_48")
            ' P_49 and P_50 reach this point already clamped, provided Przelicz has run since they
            ' were last edited.
            If GetPoleValueDec("P_49") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_49", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_49")
            If GetPoleValueDec("P_50") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_50", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_50")
            ' P_51 is written even when zero.
            lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_51", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_51")
            ' P_52 is never negative after Przelicz, so this test writes it only when it is
            ' positive.
            If GetPoleValueDec("P_52") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_52", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_52")
            ' After Przelicz, at most one of P_51 and P_53 is non-zero. The output therefore
            ' carries P_51 in every case and P_53 only when there is an excess.
            If GetPoleValueDec("P_53") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_53", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_53")
            ' The refund block depends on P_54 being non-zero. Only one refund method is
            ' written: the first of P_55 to P_58 that is Yes. P_59 to P_61 are written only
            ' inside this block, so only together with a refund. Choices are written as the
            ' string "1".
            If GetPoleValueInt("P_54") <> 0 Then
                ' P_54 is both tested and written with GetPoleValueInt.
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_54", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_54")
                If CType(GetPole("P_55"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_55", lStrNameSpace)) : lObjXmlElem.Value = "1"
                ElseIf CType(GetPole("P_56"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_56", lStrNameSpace)) : lObjXmlElem.Value = "1"
                ElseIf CType(GetPole("P_57"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_57", lStrNameSpace)) : lObjXmlElem.Value = "1"
                ElseIf CType(GetPole("P_58"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_58", lStrNameSpace)) : lObjXmlElem.Value = "1"
                End If
                If CType(GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_59", lStrNameSpace)) : lObjXmlElem.Value = "1"
                    ' P_60 and P_61 are written whenever P_59 is Yes, even if P_60 is 0 or
                    ' P_61 is empty.
                    lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_60", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_60")
                    lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_61", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValue("P_61")
                End If
            End If
            ' P_62 is tested with GetPoleValueInt, as P_54 is, while the amounts up to P_53 are
            ' tested with GetPoleValueDec.
            If GetPoleValueInt("P_62") <> 0 Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_62", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_62")
            ' P_63 to P_67 are independent of each other. Each ticked flag becomes its own "1"
            ' element, in field order.
            If CType(GetPole("P_63"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_63", lStrNameSpace)) : lObjXmlElem.Value = "1"
            End If
            If CType(GetPole("P_64"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_64", lStrNameSpace)) : lObjXmlElem.Value = "1"
            End If
            If CType(GetPole("P_65"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_65", lStrNameSpace)) : lObjXmlElem.Value = "1"
            End If
            If CType(GetPole("P_66"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_66", lStrNameSpace)) : lObjXmlElem.Value = "1"
            End If
            If CType(GetPole("P_67"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_67", lStrNameSpace)) : lObjXmlElem.Value = "1"
            End If
            ' P_68 and P_69 are written together when either is non-zero. After Przelicz, only
            ' zero or negative values remain in them.
            If GetPoleValueInt("P_68") <> 0 Or GetPoleValueInt("P_69") <> 0 Then
                ' Both corrections are written together, so a zero P_68 can appear beside a
                ' non-zero P_69.
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_68", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_68")
                lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_69", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValueInt("P_69")
            End If
            ' P_ORDZU is written only when it holds text.
            If GetPoleValue("P_ORDZU") <> "" Then lObjXmlElem = lObjXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_ORDZU", lStrNameSpace)) : lObjXmlElem.Value = GetPoleValue("P_ORDZU")

            ' PozycjeSzczegolowe is attached only after all its fields are appended. If an
            ' exception is raised earlier, Deklaracja holds only Naglowek.
            lObjXmlElementDeklaracja.Elements.Add(lObjXmlElementPozycjeSzczegolowe)

            'skoro formularz wymaga akceptacji, to jak ja zaakceptował, to ustawiamy 1
            lObjXmlElem = lObjXmlElementDeklaracja.AppendChild(New PVXML.CXmlElementInt("Pouczenia", lStrNameSpace))
            ' A declaration without the acceptance is still built, with Pouczenia = 0, but
            ' lRet carries a Blad item the caller can act on.
            If (CType(GetPole("Pouczenia"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes) Then
                ' Pouczenia is an integer element holding 1 or 0, unlike the ticked choices above,
                ' which are written as the string "1".
                lObjXmlElem.Value = 1
            Else
                lObjXmlElem.Value = 0
                lRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "W deklaracji brak akceptacji pola 'Pouczenia' ")
            End If

        Catch ex As Exception
            ' On an exception, lRet is replaced by a failure whose message names lObjXmlElem,
            ' the last element created. If the exception came from a condition check, that
            ' name belongs to the element written before the failing one.
            Dim lStrMsg As String = "Wystąpił problem podczas generowania deklaracji XML."
            ' lObjXmlElem is still Nothing only if the failure happened before the first header
            ' element was created. In that case the message names no element.
            If Not IsNothing(lObjXmlElem) Then lStrMsg = lStrMsg & " Element: '" & lObjXmlElem.Name & "'."
            ' ex.Message follows on a new line, after the element name, so both reach the caller
            ' in the one CRet.
            lRet = New CRet(False, lStrMsg & vbNewLine & ex.Message)
        End Try

        lStrXmlDoc = lObjXmlElementDeklaracja.XMLString

        ' The element goes back to the caller whether or not lRet reports success.
        lObjRetXmlElement = lObjXmlElementDeklaracja

        Return lRet
    End Function

    ''' <summary>
    ''' Builds the declaration with System.Xml. Unlike GetAsPVXmlElement, it writes every amount
    ''' from P_10 to P_53, plus P_62, P_68, P_69 and P_ORDZU, even when zero or empty. Only P_54
    ''' to P_61 and P_63 to P_67 depend on values. Each value is the text from GetPoleXmlValue
    ''' with eXmlFormat.XmlNone.
    ''' </summary>
    Protected Overrides Function GetAsXmlDocument() As XmlDocument
        ' This builder has no Try and no CRet. An exception from any getter goes straight to the
        ' caller.
        Dim lDocRet As New XmlDocument
        Dim lElemDeklaracja As XmlElement
        Dim lElemNaglowek As XmlElement
        Dim lElemPozycjeSzczegolowe As XmlElement
        Dim lElem As XmlElement
        ' The same namespace string is passed to every CreateElement call and is also bound to the
        ' tns prefix on the root.
        Dim lStrNamespace As String = "http://crd.gov.pl/wzor/2020/05/08/9393/"
        Dim lStrNamespaceEtd As String = "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2020/03/11/eD/DefinicjeTypy/"
        Dim lStrNamespaceXsi As String = "http://www.w3.org/2001/XMLSchema-instance"

        ' Declares XML 1.0 in UTF-8; the empty standalone argument leaves the standalone
        ' attribute out.
        lDocRet.AppendChild(lDocRet.CreateXmlDeclaration("1.0", "UTF-8", ""))
        lElemDeklaracja = lDocRet.CreateElement("Deklaracja", lStrNamespace)
        ' The etd, tns and xsi prefixes are declared as attributes on the root, so each is
        ' declared once for the whole document.
        lElemDeklaracja.SetAttribute("xmlns:etd", lStrNamespaceEtd)
        lElemDeklaracja.SetAttribute("xmlns:tns", lStrNamespace)
        lElemDeklaracja.SetAttribute("xmlns:xsi", lStrNamespaceXsi)
        ' The XML declaration must be the document's first node, so it is appended before the root
        ' element.
        lDocRet.AppendChild(lElemDeklaracja)

        ' AppendChild returns the node it appended, which is kept here as the Naglowek element.
        lElemNaglowek = lElemDeklaracja.AppendChild(lDocRet.CreateElement("Naglowek", lStrNamespace))

        ' These literals must match those shown in PreparePola and those written by
        ' GetAsPVXmlElement.
        lElem = lElemNaglowek.AppendChild(lDocRet.CreateElement("KodFormularzaDekl", lStrNamespace))
        lElem.InnerText = "VAT-7"       'reprezentuje pole "Kod formularza deklaracji"
        lElem.SetAttribute("kodPodatku", "VAT")
        lElem.SetAttribute("kodSystemowy", "VAT-7 (21)")
        lElem.SetAttribute("rodzajZobowiazania", "Z")
        lElem.SetAttribute("wersjaSchemy", "1-2E")

        lElem = lElemNaglowek.AppendChild(lDocRet.CreateElement("WariantFormularzaDekl", lStrNamespace))
        ' The variant is written as text here, while GetAsPVXmlElement writes the integer 21.
        lElem.InnerText = "21"

        lElemPozycjeSzczegolowe = lElemDeklaracja.AppendChild(lDocRet.CreateElement("PozycjeSzczegolowe", lStrNamespace))

        ' From P_10 through P_53, every element is appended unconditionally and in symbol order,
        ' so the document carries all forty-four of them even when zero.
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_10", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_10", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_11", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_11", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_12", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_12", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_13", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_13", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_14", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_14", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_15", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_15", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_16", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_16", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_17", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_17", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_18", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_18", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_19", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_19", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_20", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_20", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_21", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_21", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_22", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_22", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_23", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_23", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_24", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_24", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_25", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_25", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_26", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_26", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_27", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_27", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_28", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_28", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_29", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_29", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_30", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_30", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_31", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_31", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_32", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_32", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_33", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_33", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_34", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_34", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_35", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_35", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_36", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_36", CBaseFormularz.eXmlFormat.XmlNone)
        ' P_37 and P_38 sit among the unconditional fields, in the same position as in
        ' GetAsPVXmlElement.
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_37", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_37", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_38", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_38", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_39", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_39", CBaseFormularz.eXmlFormat.XmlNone)
        ' P_40 and P_42 net values are included here like every other amount in this range.
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_40", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_40", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_41", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_41", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_42", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_42", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_43", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_43", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_44", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_44", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_45", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_45", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_46", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_46", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_47", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_47", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_48", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_48", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_49", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_49", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_50", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_50", CBaseFormularz.eXmlFormat.XmlNone)
        ' P_51 and P_53 are both written. After Przelicz, at most one of them is non-zero.
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_51", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_51", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_52", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_52", CBaseFormularz.eXmlFormat.XmlNone)
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_53", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_53", CBaseFormularz.eXmlFormat.XmlNone)

        ' The refund block opens only for a positive P_54, while GetAsPVXmlElement tests for
        ' non-zero. After Przelicz P_54 is at least 0, so a negative P_54 can reach either test
        ' only if Przelicz has not run since it was entered.
        If CDec(GetPoleValue("P_54")) > 0 Then
            lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_54", lStrNamespace))
            lElem.InnerText = GetPoleXmlValue("P_54", CBaseFormularz.eXmlFormat.XmlNone)
            ' The first Yes in the order P_55, P_56, P_57, P_58 is written. Its text comes from
            ' GetPoleXmlValue, not from the literal "1" used by GetAsPVXmlElement.
            If CType(GetPole("P_55"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_55", lStrNamespace))
                lElem.InnerText = GetPoleXmlValue("P_55", CBaseFormularz.eXmlFormat.XmlNone)
            ElseIf CType(GetPole("P_56"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_56", lStrNamespace))
                lElem.InnerText = GetPoleXmlValue("P_56", CBaseFormularz.eXmlFormat.XmlNone)
            ElseIf CType(GetPole("P_57"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_57", lStrNamespace))
                lElem.InnerText = GetPoleXmlValue("P_57", CBaseFormularz.eXmlFormat.XmlNone)
            ElseIf CType(GetPole("P_58"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_58", lStrNamespace))
                lElem.InnerText = GetPoleXmlValue("P_58", CBaseFormularz.eXmlFormat.XmlNone)
            End If
        End If

        ' Here the P_59 to P_61 block does not depend on P_54, unlike in GetAsPVXmlElement.
        If CType(GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
            ' With P_59 ticked, P_59, P_60 and P_61 are written as a group. P_60 appears even when
            ' Przelicz has set it to 0.
            lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_59", lStrNamespace))
            lElem.InnerText = GetPoleXmlValue("P_59", CBaseFormularz.eXmlFormat.XmlNone)
            lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_60", lStrNamespace))
            lElem.InnerText = GetPoleXmlValue("P_60", CBaseFormularz.eXmlFormat.XmlNone)
            lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_61", lStrNamespace))
            lElem.InnerText = GetPoleXmlValue("P_61", CBaseFormularz.eXmlFormat.XmlNone)
        End If

        ' P_62 is written even when zero.
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_62", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_62", CBaseFormularz.eXmlFormat.XmlNone)

        ' The flags follow P_62, in the same position as in GetAsPVXmlElement.
        If CType(GetPole("P_63"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
            lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_63", lStrNamespace))
            lElem.InnerText = GetPoleXmlValue("P_63", CBaseFormularz.eXmlFormat.XmlNone)
        End If
        If CType(GetPole("P_64"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
            lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_64", lStrNamespace))
            lElem.InnerText = GetPoleXmlValue("P_64", CBaseFormularz.eXmlFormat.XmlNone)
        End If
        If CType(GetPole("P_65"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
            lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_65", lStrNamespace))
            lElem.InnerText = GetPoleXmlValue("P_65", CBaseFormularz.eXmlFormat.XmlNone)
        End If
        If CType(GetPole("P_66"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
            lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_66", lStrNamespace))
            lElem.InnerText = GetPoleXmlValue("P_66", CBaseFormularz.eXmlFormat.XmlNone)
        End If
        If CType(GetPole("P_67"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
            lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_67", lStrNamespace))
            lElem.InnerText = GetPoleXmlValue("P_67", CBaseFormularz.eXmlFormat.XmlNone)
        End If

        ' P_68 and P_69 are written unconditionally here, zero included.
        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_68", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_68", CBaseFormularz.eXmlFormat.XmlNone)

        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_69", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_69", CBaseFormularz.eXmlFormat.XmlNone)

        lElem = lElemPozycjeSzczegolowe.AppendChild(lDocRet.CreateElement("P_ORDZU", lStrNamespace))
        lElem.InnerText = GetPoleXmlValue("P_ORDZU", CBaseFormularz.eXmlFormat.XmlNone)

        ' Pouczenia is a child of Deklaracja placed after PozycjeSzczegolowe, not inside it.
        lElem = lElemDeklaracja.AppendChild(lDocRet.CreateElement("Pouczenia", lStrNamespace))
        ' The acceptance value is copied as it stands. Unlike GetAsPVXmlElement, this builder
        ' neither requires Yes nor reports its absence.
        lElem.InnerText = GetPoleXmlValue("Pouczenia", CBaseFormularz.eXmlFormat.XmlNone)

        Return lDocRet
    End Function

    ''' <summary>
    ''' Fills the descriptions that GetOpisPola reads in PreparePola, keyed by field symbol.
    ''' Every symbol given an Opis there needs an entry here. The "1 - tak" wording matches the
    ''' "1" the XML builders write for ticked choices.
    ''' </summary>
    Protected Overrides Sub FillCollOpisyPol()
        ' Entries cover every number from P_10 to P_69 and then P_ORDZU, 61 in all. Header and
        ' label symbols have none.
        AddOpisPola("P_10", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, zwolnionych od podatku")
        AddOpisPola("P_11", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług poza terytorium kraju")
        ' The P_12 text describes the art. 100 part that Oblicz also counts inside P_11.
        AddOpisPola("P_12", "Wysokość podstawy opodatkowania z tytułu świadczenia usług, o których mowa w art. 100 ust. 1 pkt 4 ustawy")
        AddOpisPola("P_13", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 0%")
        ' The P_14 text describes the art. 129 part that Oblicz also counts inside P_13.
        AddOpisPola("P_14", "Wysokość podstawy opodatkowania z tytułu dostawy towarów, o której mowa w art. 129 ustawy")
        AddOpisPola("P_15", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        AddOpisPola("P_16", "Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        AddOpisPola("P_17", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        AddOpisPola("P_18", "Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        AddOpisPola("P_19", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        AddOpisPola("P_20", "Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        AddOpisPola("P_21", "Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowej dostawy towarów")
        AddOpisPola("P_22", "Wysokość podstawy opodatkowania z tytułu eksportu towarów")
        AddOpisPola("P_23", "Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowego nabycia towarów")
        AddOpisPola("P_24", "Wysokość podatku należnego z tytułu wewnątrzwspólnotowego nabycia towarów")
        AddOpisPola("P_25", "Wysokość podstawy opodatkowania z tytułu importu towarów rozliczanego zgodnie z art. 33a ustawy")
        AddOpisPola("P_26", "Wysokość podatku należnego z tytuł importu towarów rozliczanego zgodnie z art. 33a ustawy")
        AddOpisPola("P_27", "Wysokość podstawy opodatkowania z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        AddOpisPola("P_28", "Wysokość podatku należnego z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        AddOpisPola("P_29", "Wysokość podstawy opodatkowania z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        AddOpisPola("P_30", "Wysokość podatku należnego z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        AddOpisPola("P_31", "Wysokość podstawy opodatkowania z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
        AddOpisPola("P_32", "Wysokość podatku należnego z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
        AddOpisPola("P_33", "Wysokość podatku należnego od towarów objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
        AddOpisPola("P_34", "Wysokość zwrotu odliczonej lub zwróconej kwoty wydanej na zakup kas rejestrujących, o którym mowa w art. 111 ust. 6 ustawy")
        ' The P_35 text refers to P_24, which matches Przelicz: it adds P_24 to P_38 and subtracts
        ' P_35.
        AddOpisPola("P_35", "Wysokość podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazana w wysokości podatku należnego z tytułu określonego w P_24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        AddOpisPola("P_36", "Wysokość podatku od wewnątrzwspólnotowego nabycia towarów, o których mowa w art. 103 ust. 5aa ustawy, podlegająca wpłacie w terminach, o których mowa w art. 103 ust. 5a i 5b ustawy")
        ' This text lists the thirteen addends that Przelicz sums into P_37. If the sum changes,
        ' this text and the L_P_37 label need the same change.
        AddOpisPola("P_37", "Łączna wysokość podstawy opodatkowania. Suma kwot z P_10, P_11, P_13, P_15, P_17, P_19, P_21, P_22, P_23, P_25, P_27, P_29, P_31")
        ' Likewise for P_38, which lists ten addends and the two subtracted fields P_35 and P_36.
        AddOpisPola("P_38", "Łączna wysokość podatku należnego. Suma kwot z P_16, P_18, P_20, P_24, P_26, P_28, P_30, P_32, P_33, P_34 pomniejszona o kwotę z P_35 i P_36")
        AddOpisPola("P_39", "Wysokość nadwyżki podatku naliczonego nad należnym z poprzedniej deklaracji")
        AddOpisPola("P_40", "Wartość netto z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        AddOpisPola("P_41", "Wysokość podatku naliczonego z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        AddOpisPola("P_42", "Wartość netto z tytułu nabycia pozostałych towarów i usług")
        AddOpisPola("P_43", "Wysokość podatku naliczonego z tytułu nabycia pozostałych towarów i usług")
        AddOpisPola("P_44", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        AddOpisPola("P_45", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia pozostałych towarów i usług")
        AddOpisPola("P_46", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy")
        AddOpisPola("P_47", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy")
        ' The P_48 list matches Przelicz: P_39, P_41, P_43 and P_44 to P_47, seven fields in all.
        AddOpisPola("P_48", "Łączna wysokość podatku naliczonego do odliczenia. Suma kwot z P_39, P_41, P_43, P_44, P_45, P_46 i P_47")
        AddOpisPola("P_49", "Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym pomniejszająca wysokość podatku należnego")
        AddOpisPola("P_50", "Wysokość podatku objęta zaniechaniem poboru")
        AddOpisPola("P_51", "Wysokość podatku podlegająca wpłacie do urzędu skarbowego")
        AddOpisPola("P_52", "Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym przysługująca do zwrotu w danym okresie rozliczeniowym lub powiększająca wysokość podatku naliczonego do przeniesienia na następny okres rozliczeniowy")
        AddOpisPola("P_53", "Wysokość nadwyżki podatku naliczonego nad należnym")
        AddOpisPola("P_54", "Wysokość nadwyżki podatku naliczonego nad należnym do zwrotu na rachunek wskazany przez podatnika")
        ' The descriptions of choices end with "1 - tak", while the labels built in PreparePola
        ' end with "v - tak".
        AddOpisPola("P_55", "Zwrot na rachunek VAT, o którym mowa w art. 87 ust. 6a ustawy: 1 - tak")
        AddOpisPola("P_56", "Zwrot w terminie, o którym mowa w art. 87 ust. 6 ustawy: 1 - tak")
        AddOpisPola("P_57", "Zwrot w terminie, o którym mowa w art. 87 ust. 2 ustawy: 1 - tak")
        AddOpisPola("P_58", "Zwrot w terminie, o którym mowa w art. 87 ust. 5a zdanie pierwsze ustawy: 1 - tak")
        ' P_59 is described as a choice like P_55 to P_58. Its state also drives
        ' OnChkBoxCheckedChanged and the P_60 clamp in Przelicz.
        AddOpisPola("P_59", "Zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych: 1 - tak")
        AddOpisPola("P_60", "Wysokość zwrotu do zaliczenia na poczet przyszłych zobowiązań podatkowych")
        AddOpisPola("P_61", "Rodzaj przyszłego zobowiązania podatkowego")
        AddOpisPola("P_62", "Wysokość nadwyżki podatku naliczonego nad należnym do przeniesienia na następny okres rozliczeniowy")
        AddOpisPola("P_63", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 119 ustawy: 1 - tak")
        AddOpisPola("P_64", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 120 ust. 4 lub 5 ustawy: 1 - tak")
        AddOpisPola("P_65", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 122 ustawy: 1 - tak")
        AddOpisPola("P_66", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 136 ustawy: 1 - tak")
        AddOpisPola("P_67", "Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy: 1 - tak")
        AddOpisPola("P_68", "Wysokość korekty podstawy opodatkowania, o której mowa w art. 89a ust. 1 ustawy")
        AddOpisPola("P_69", "Wysokość korekty podatku należnego, o której mowa w art. 89a ust. 1 ustawy")
        AddOpisPola("P_ORDZU", "Uzasadnienie przyczyn złożenia korekty")
    End Sub
End Class
