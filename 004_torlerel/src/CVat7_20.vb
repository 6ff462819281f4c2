''' <summary>
''' Represents the monthly VAT-7 declaration in variant 20. It lays out the form's fields, fills
''' them from the company configuration and from the period's sales, purchase and other VAT records,
''' computes the totals, and writes the result as a declaration XML document. PreparePola must build
''' the tabs, sections and fields first, because Oblicz, Przelicz and GetAsXmlDocument all address
''' fields by symbols such as P_10 or P_51. Oblicz loads the source amounts and then calls Przelicz,
''' which derives the summary positions from whatever the fields hold, so Przelicz can also be rerun
''' after manual edits. GetAsXmlDocument only reads field values and computes nothing itself.
''' </summary>
Public Class CVat7_20
	Inherits CBaseFormularz

	''' <summary>
	''' Sets the identity every instance shares: the symbol, the type and subtype codes, a monthly
	''' period type and the report name. The other two constructors chain here first, so these
	''' values are in place before a database handle is assigned or a stored form is loaded.
	''' </summary>
	Friend Sub New()
		MyBase.New()


		mvarSymbol = "VAT-7(20)"
		mvarTyp = CBaseFormularz.eTyp.Vat7
		mvarSubTyp = CBaseFormularz.eSubTyp.Vat_7_20
		' The period type is monthly, and Oblicz takes month and year from OkresDo, so the end of
		' the period decides positions 4 and 5.
		mvarTypOkresu = CBaseFormularz.eTypOkresu.Miesiac
		mvarReportName = "Vat_7_20"

		Nazwa = "VAT-7(20) Deklaracja dla podatku od towarów i usług"

	End Sub

	''' <summary>
	''' Builds a blank form bound to the given database object. No stored data is loaded here.
	''' </summary>
	Friend Sub New(ByVal lObjDb As CDb)
		Me.New()
		Db = lObjDb
	End Sub

	''' <summary>
	''' Loads a stored form only for a positive id. Zero or a negative id leaves a blank form that
	''' carries only the identity values set by the parameterless constructor.
	''' </summary>
	Friend Sub New(ByVal lInt32Id As Int32)
		Me.New()
		If lInt32Id > 0 Then Call Fill(lInt32Id)
	End Sub

	''' <summary>
	''' Returns Nothing, so callers get no report object from this class.
	''' </summary>
	Friend Overrides Function ReportObject() As CBaseReport
		Return Nothing
	End Function

	''' <summary>
	''' Derives the summary positions from the current field values without touching the source
	''' records. It computes P_40 and P_41 for output tax and P_51 for deductible tax, then either
	''' the payable amount P_54 or the surplus P_56, and finally the split of the surplus into P_57
	''' and P_62. It runs at the end of Oblicz and can run again after hand edits. Every read casts
	''' a field to CPoleFormularzaDec, so each named field must exist as a decimal field, as
	''' PreparePola builds it. A missing field fails on Value, and a field of another type fails the
	''' cast.
	''' </summary>
	Friend Overrides Function Przelicz() As CRet
		Dim lRet As New CRet


		Dim CurDec As Decimal

		' CurDec is reused as the accumulator for each of the three totals and is reset to zero
		' before each group.
		CurDec = 0

		'razem poz od 10,11,13,15,17,19,21,22,23,25,27,29,31,32,34
		CurDec = 0

		' Position 40 sums the base amounts of the output rows. Position 12 is left out because
		' Oblicz already adds it into 11, and position 14 is left out because its label marks it
		' as part of 13. Example: P_10 = 100, P_19 = 1000 and all others zero give P_40 = 1100.
		CurDec += CType(GetPole("P_10"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_11"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_13"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_15"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_17"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_19"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_21"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_22"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_23"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_25"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_27"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_29"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_31"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_32"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_34"), CPoleFormularzaDec).Value
		' P_40 is created disabled in PreparePola, so its value comes from this sum rather than
		' from typing.
		SetPoleValue("P_40", CurDec)


		'razem (16, 18, 20, 24, 26, 28, 30, 33, 35, 36, 37, 38, 39)
		CurDec = 0

		' Position 41 sums the tax amounts of the output rows, including 36 and 37, which have no
		' base column, and then subtracts 38 and 39. Example: P_20 = 230, P_24 = 20 and P_38 = 10
		' give 230 + 20 - 10 = 240.
		CurDec += CType(GetPole("P_16"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_18"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_20"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_24"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_26"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_28"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_30"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_33"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_35"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_36"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_37"), CPoleFormularzaDec).Value
		' The subtraction follows the rule printed in the L_C_RAZEM label. As a result, P_41 can
		' be lower than the plain sum of the tax rows.
		CurDec -= CType(GetPole("P_38"), CPoleFormularzaDec).Value
		CurDec -= CType(GetPole("P_39"), CPoleFormularzaDec).Value
		SetPoleValue("P_41", CurDec)

		'razem (42,44,46,47,48,49,50)
		CurDec = 0
		' Position 51 is the deductible total. It adds the carry-over P_42, the purchase tax
		' amounts 44 and 46, and the corrections 47 to 50. The base amounts 43 and 45 are not part
		' of it. Example: P_42 = 50, P_46 = 300 and all others zero give 350.
		CurDec += CType(GetPole("P_42"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_44"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_46"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_47"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_48"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_49"), CPoleFormularzaDec).Value
		CurDec += CType(GetPole("P_50"), CPoleFormularzaDec).Value
		' P_41 and P_51 must both be written before the comparisons below, because those
		' comparisons read the values back from the fields and not from CurDec.
		SetPoleValue("P_51", CurDec)

		'Poz. 54.  P41-P51-P52-P53

		If CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value > 0 Then
			' This branch is reached only when output tax exceeds deductible tax. The payable
			' amount is that difference reduced by the cash-register deduction P_52 and the
			' abandoned amount P_53. Example: P_41 = 1000, P_51 = 350, P_52 = 100 and P_53 = 0
			' give P_54 = 550.
			SetPoleValue("P_54", CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_52"), CPoleFormularzaDec).Value - CType(GetPole("P_53"), CPoleFormularzaDec).Value)
		Else
			' When P_41 equals P_51 or is smaller, nothing is payable and P_54 is set to zero.
			' This also clears any value left from an earlier run.
			SetPoleValue("P_54", 0)
		End If

		' The surplus test uses >=, so equality lands here. With P_41 = P_51, P_54 becomes 0 above
		' and P_56 becomes just P_55. Example: P_51 = 350, P_41 = 240 and P_55 = 0 give P_56 =
		' 110.
		If CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value >= 0 Then
			SetPoleValue("P_56", CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value + CType(GetPole("P_55"), CPoleFormularzaDec).Value)
		Else
			' With no surplus, P_56 is zeroed, and that sends the P_57/P_62 step below into its
			' zero branch.
			SetPoleValue("P_56", 0)
		End If
		' This reads P_56 back after it was written above, so the block must stay after the P_56
		' assignment. With a surplus, the refund P_57 is the sum of the four hand-entered
		' refund-term fields 58 to 61, and P_62 is the remainder carried forward. Example: P_56 =
		' 110, P_59 = 60 and the other three zero give P_57 = 60 and P_62 = 50.
		If CType(GetPole("P_56"), CPoleFormularzaDec).Value > 0 Then
			SetPoleValue("P_57", CType(GetPole("P_58"), CPoleFormularzaDec).Value + CType(GetPole("P_59"), CPoleFormularzaDec).Value + CType(GetPole("P_60"), CPoleFormularzaDec).Value + CType(GetPole("P_61"), CPoleFormularzaDec).Value)
			' This uses the P_57 value written on the line before, so the two assignments must
			' keep this order.
			SetPoleValue("P_62", CType(GetPole("P_56"), CPoleFormularzaDec).Value - CType(GetPole("P_57"), CPoleFormularzaDec).Value)

		Else
			' Without a surplus, both the refund and the carry-forward are cleared, whatever the
			' refund-term fields hold.
			SetPoleValue("P_57", 0)
			SetPoleValue("P_62", 0)
		End If

		' Returns a freshly created CRet. No step in this method records anything in it.
		Return lRet

	End Function

	''' <summary>
	''' Fills the form for the period from configuration and from the VAT records, then runs
	''' Przelicz to get the totals. After each GetWr call, the code reads the base and tax totals
	''' for the requested category and rate filter from CurBaseDec and CurVatDec, before the next
	''' call overwrites them. Amounts are stored as whole units through Format with "0". Fields this
	''' method never assigns, such as P_14, P_52, P_53, P_55 and P_58 to P_61, keep whatever they
	''' held.
	''' </summary>
	Friend Overrides Function Oblicz() As CRet
		Dim lRet As New CRet

		Dim CurBaseDec As Decimal
		Dim CurVatDec As Decimal
		Dim CurSumBaseDec As Decimal
		Dim CurSumVatDec As Decimal

		' These are start values only. CurBaseDec and CurVatDec are refilled by every lookup
		' below, while the two sum variables are reset again before each summed group.
		CurBaseDec = 0
		CurVatDec = 0
		CurSumBaseDec = 0
		CurSumVatDec = 0

		' The header positions come from configuration, not from the records: the NIP goes to P_1,
		' and the month and year of the period end go to P_4 and P_5.
		SetPoleValue("P_1", MdlMain.ObjApp.Config.FirmaNip)
		SetPoleValue("P_4", OkresDo.Miesiac)
		SetPoleValue("P_5", OkresDo.Rok)
		' The tax office name and the company line are stored upper-cased. P_9 joins name and
		' REGON with a comma and a space, so name Abc with REGON 123 becomes ABC, 123.
		SetPoleValue("P_6", UCase(MdlMain.ObjApp.Config.FirmaUrzadSkarbowy))
		SetPoleValue("P_9", UCase(MdlMain.ObjApp.Config.FirmaNazwa) & ", " & UCase(MdlMain.ObjApp.Config.FirmaRegon))

		' Exempt domestic sales go to P_10, and only the base total is used. The rate arguments 0,
		' 0 here differ from the -1, -1 passed by the category-only lookups further down.
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
		' Format with the pattern "0" rounds to whole units and returns text; for example, 1234.56
		' becomes 1235. The same pattern is used for every amount in this method.
		SetPoleValue("P_10", Format(CurBaseDec, "0"))

		' P_11 must include P_12, so the two parts are fetched separately. Each part is rounded to
		' whole units and converted by PVToDecimal into a Decimal local before they are added.
		' Example: bases 100.6 and 50.6 become 101 and 51, giving P_11 = 152 and P_12 = 51;
		' rounding the raw sum of 151.2 would have given 151.
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, Nothing)
		Dim lPOz11 As Decimal = PVToDecimal(Format(CurBaseDec, "0"), 2)
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, Nothing)
		Dim lPoz12 As Decimal = PVToDecimal(Format(CurBaseDec, "0"), 2)
		' These two positions are stored as decimals, while the other amounts in this method are
		' stored as formatted text.
		SetPoleValue("P_11", lPOz11 + lPoz12)
		SetPoleValue("P_12", lPoz12)

		' Taxed domestic sales at rate 0 go to P_13 as base only. The next three lookups pass the
		' rate pairs 3 and 5, 7 and 8, and 22 and 23, and each fills a base and tax pair:
		' P_15/P_16, P_17/P_18 and P_19/P_20.
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
		SetPoleValue("P_13", Format(CurBaseDec, "0"))
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 3, 5, Nothing)
		SetPoleValue("P_15", Format(CurBaseDec, "0"))
		SetPoleValue("P_16", Format(CurVatDec, "0"))
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, Nothing)
		SetPoleValue("P_17", Format(CurBaseDec, "0"))
		SetPoleValue("P_18", Format(CurVatDec, "0"))
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, Nothing)
		SetPoleValue("P_19", Format(CurBaseDec, "0"))
		SetPoleValue("P_20", Format(CurVatDec, "0"))

		' From here on, the lookups select by category alone, with -1, -1 as the rate arguments.
		' Intra-community supply (P_21) and export (P_22) use only the base total.
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, Nothing)
		SetPoleValue("P_21", Format(CurBaseDec, "0"))
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, Nothing)
		SetPoleValue("P_22", Format(CurBaseDec, "0"))
		' One lookup fills both P_23 and P_24. P_23 then counts toward P_40, and P_24 toward P_41,
		' in Przelicz.
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, Nothing)
		SetPoleValue("P_23", Format(CurBaseDec, "0"))
		SetPoleValue("P_24", Format(CurVatDec, "0"))
		' Import of goods under art. 33a fills both columns, P_25 and P_26, from one lookup.
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, Nothing)
		SetPoleValue("P_25", Format(CurBaseDec, "0"))
		SetPoleValue("P_26", Format(CurVatDec, "0"))

		'art28b
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, Nothing)
		' The two art. 28b service-import categories fill P_27/P_28 and P_29/P_30, each with a
		' base and a tax amount.
		SetPoleValue("P_27", Format(CurBaseDec, "0"))
		SetPoleValue("P_28", Format(CurVatDec, "0"))
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, Nothing)
		SetPoleValue("P_29", Format(CurBaseDec, "0"))
		SetPoleValue("P_30", Format(CurVatDec, "0"))

		' Supplies where the buyer is the taxpayer under art. 17 ust. 1 pkt 7 or 8 go to P_31 as
		' base only. The two buyer-side categories that follow fill the pairs P_32/P_33 and
		' P_34/P_35.
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, -1, -1, Nothing)
		SetPoleValue("P_31", Format(CurBaseDec, "0"))
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, Nothing)
		SetPoleValue("P_32", Format(CurBaseDec, "0"))
		SetPoleValue("P_33", Format(CurVatDec, "0"))

		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, -1, -1, Nothing)
		SetPoleValue("P_34", Format(CurBaseDec, "0"))
		SetPoleValue("P_35", Format(CurVatDec, "0"))


		' Positions 36 and 37 have no base column in the layout, so only the tax total of each
		' lookup is stored and the base result is dropped.
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)
		SetPoleValue("P_36", Format(CurVatDec, "0"))
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)
		SetPoleValue("P_37", Format(CurVatDec, "0"))

		' This lookup fills only P_38, which Przelicz subtracts from P_41.
		Call GetWrSprzDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)

		SetPoleValue("P_38", Format(CurVatDec, "0"))
		' P_39 is always written as the text 0, so Przelicz subtracts nothing for it unless it is
		' edited after this method runs.
		SetPoleValue("P_39", Format(0, "0"))

		'43,44,46,47,48,49,50

		SetPoleValue("P_42", Format(0, "0")) 'KwotaNaliczonegoPoprzedniegoOkresu

		' P_42, the carry-over from the previous declaration, has just been set to zero. A value
		' typed in before Oblicz runs is replaced and must be entered again, and Przelicz must
		' then run to refresh P_51. The sum variables restart at zero here for the fixed-asset
		' purchases.
		CurSumBaseDec = 0
		CurSumVatDec = 0

		' Fixed-asset purchases come from two categories, whose base and tax totals are added into
		' P_43 and P_44. Example: bases 1000 and 500 with tax 230 and 115 give P_43 = 1500 and
		' P_44 = 345.
		Call GetWrZakDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
		CurSumBaseDec += CurBaseDec
		CurSumVatDec += CurVatDec
		Call GetWrZakDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
		CurSumBaseDec += CurBaseDec
		CurSumVatDec += CurVatDec
		SetPoleValue("P_43", Format(CurSumBaseDec, "0"))
		SetPoleValue("P_44", Format(CurSumVatDec, "0"))

		' This reset is required; without it, the fixed-asset sums would be carried into P_45 and
		' P_46.
		CurSumBaseDec = 0
		CurSumVatDec = 0


		' Other purchases follow the same two-category pattern for P_45 and P_46.
		Call GetWrZakDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
		CurSumBaseDec += CurBaseDec
		CurSumVatDec += CurVatDec
		Call GetWrZakDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
		CurSumBaseDec += CurBaseDec
		CurSumVatDec += CurVatDec
		SetPoleValue("P_45", Format(CurSumBaseDec, "0"))
		SetPoleValue("P_46", Format(CurSumVatDec, "0"))

		' Corrections of input tax come from GetWrInneDokumentyVat rather than from the purchase
		' lookup. Only their tax totals are stored, in P_47 to P_50, and they all count toward
		' P_51.
		Call GetWrInneDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
		SetPoleValue("P_47", Format(CurVatDec, "0"))
		Call GetWrInneDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
		SetPoleValue("P_48", Format(CurVatDec, "0"))
		Call GetWrInneDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
		SetPoleValue("P_49", Format(CurVatDec, "0"))
		Call GetWrInneDokumentyVat(CurBaseDec, CurVatDec, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
		SetPoleValue("P_50", Format(CurVatDec, "0"))


		' P_69 takes the result of BylMpp directly. The XML export writes P_69 only when its value
		' renders as 1.
		SetPoleValue("P_69", BylMpp())

		' The contact e-mail and phone come from configuration. The name fields P_71 and P_72 are
		' not filled here.
		SetPoleValue("P_73", MdlMain.ObjApp.Config.FirmaEMail)
		SetPoleValue("P_74", MdlMain.ObjApp.Config.FirmaTelefonPod)

		' The fill date is set to today as year-month-day text.
		SetPoleValue("P_75", Format(Now(), "yyyy-MM-dd"))


		' The totals come last because Przelicz reads the positions written above. Its return
		' value is not checked, and lRet is returned as created.
		Call Przelicz()

		Return lRet

	End Function

	''' <summary>
	''' Builds the form layout as tabs that hold sections, which in turn hold fields. Each tab is
	''' registered in Zakladki once its sections are attached. The field symbols given here, such as
	''' P_10 or P_7_1, are the keys the other methods use, so renaming one breaks Oblicz, Przelicz
	''' and the XML export. Amount fields are created as CPoleFormularzaDec, which Przelicz relies
	''' on when it casts them.
	''' </summary>
	Friend Overrides Function PreparePola() As CRet
		Dim lRet As New CRet
		Dim lZakladka As CZakladkaFormularza = Nothing
		Dim lSekcja As CSekcjaFormularza = Nothing
		Dim lPole As CBasePoleFormularza = Nothing

		' Layout offsets: 40 indents a field under its label, 600 is the left edge of the base
		' column and 850 is the left edge of the tax column.
		Dim lRowSeparator As Int16 = 40
		Dim lRowSeparatorHalfPage As Int16 = 600
		Dim lRowSeparatorFullPage As Int16 = 850

		' Row labels are 80 narrower than the column they precede, and each number label sits 25
		' to the left of its field. Example: a base-row label is 600 - 80 = 520 wide, and its
		' number label starts at 600 - 25 = 575.
		Dim lFirstColWidth As Int16 = 80
		Dim lNumberColSeparator As Int16 = 25

		' The first tab, symbol AB, holds the header section VAT7 and sections A and B.
		lZakladka = New CZakladkaFormularza(Me)
		lZakladka.Symbol = "AB"
		lZakladka.Nazwa = "A - B"

		lSekcja = Nothing


		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "VAT7"
		lSekcja.Nazwa = "VAT-7"

		' Fields are added in display order, each label followed by its input field.
		lPole = New CPoleFormularzaLabel("L_1", "1. Identyfikator podatkowy NIP podatnika")
		lSekcja.Pola.Add(lPole)

		' The NIP field accepts at most 10 characters.
		lPole = New CPoleFormularzaText("P_1", "")
		lPole.SpaceLeft = lRowSeparator
		lPole.Width = 120
		lPole.MaxLenght = 10
		lSekcja.Pola.Add(lPole)


		lPole = New CPoleFormularzaLabel("L_4", "4. Miesiąc")
		lSekcja.Pola.Add(lPole)

		' Month and year are integer text fields with the masks 00 and 0000 and length limits of 2
		' and 4.
		lPole = New CPoleFormularzaIntText("P_4", 0, "00")
		lPole.SpaceLeft = lRowSeparator
		lPole.Width = 20
		lPole.MaxLenght = 2
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_5", "5. Rok")
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaIntText("P_5", 0, "0000")
		lPole.SpaceLeft = lRowSeparator
		lPole.Width = 40
		lPole.MaxLenght = 4
		lSekcja.Pola.Add(lPole)

		lZakladka.Sekcje.Add(lSekcja)

		lSekcja = Nothing

		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "A"
		lSekcja.Nazwa = "A. MIEJSCE I CEL SKLADANIA DEKLARACJI"


		lPole = New CPoleFormularzaLabel("L_6", "6. Urząd skarbowy")
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaText("P_6", "")
		lPole.SpaceLeft = lRowSeparator
		lPole.MaxLenght = 255
		lPole.Width = 700
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_7", "7. Cel złożenia formularza")
		lSekcja.Pola.Add(lPole)

		' Both purpose options pass the same key, P_7, as their last argument. P_7_1 starts as Yes
		' and P_7_2 as No. The XML export reads only P_7_1 to choose between codes 1 and 2.
		lPole = New CPoleFormularzaYesNo("P_7_1", CApp.YesNo.Yes, "7.1. złozenie deklaracji", "P_7")
		lPole.SpaceLeft = lRowSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaYesNo("P_7_2", CApp.YesNo.No, "7.2. korekta deklaracji", "P_7")
		lPole.SpaceLeft = lRowSeparator
		lSekcja.Pola.Add(lPole)

		lZakladka.Sekcje.Add(lSekcja)

		lSekcja = Nothing

		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "B"
		lSekcja.Nazwa = "B. DANE IDENTYFIKACYJNE PODATNIKA"

		lPole = New CPoleFormularzaLabel("L_8", "8. Rodzaj podatnika")
		lSekcja.Pola.Add(lPole)

		' The taxpayer-kind options P_8_1 and P_8_2 share the key P_8 and start on the
		' non-natural-person option. The XML export reads neither of them.
		lPole = New CPoleFormularzaYesNo("P_8_1", CApp.YesNo.Yes, "8.1. podatnik niebędący osobą fizyczną", "P_8")
		lPole.SpaceLeft = lRowSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaYesNo("P_8_2", CApp.YesNo.No, "8.2. osoba fizyczna", "P_8")
		lPole.SpaceLeft = lRowSeparator
		lSekcja.Pola.Add(lPole)


		lPole = New CPoleFormularzaLabel("L_9", "9. Nazwa pełna, REGON* / Nazwisko, pierwsze imię, data urodzenia**")
		lSekcja.Pola.Add(lPole)

		' P_9 receives the upper-cased name and REGON from Oblicz and is exported as PelnaNazwa.
		lPole = New CPoleFormularzaText("P_9", "")
		lPole.SpaceLeft = lRowSeparator
		lPole.MaxLenght = 255
		lPole.Width = 700
		lSekcja.Pola.Add(lPole)

		lZakladka.Sekcje.Add(lSekcja)
		' A tab is added to Zakladki only after all its sections are attached.
		Zakladki.Add(lZakladka)


		'ZKLADKA C 39
		lZakladka = New CZakladkaFormularza(Me)
		lZakladka.Symbol = "C"
		lZakladka.Nazwa = "    C"


		lSekcja = Nothing

		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "C"
		lSekcja.Nazwa = "C. ROZLICZENIE PODATKU NALEŻNEGO"

		' The column headings sit at the two column edges, so they line up with the base and tax
		' fields below. NewRow False keeps the second heading on the same row.
		lPole = New CPoleFormularzaLabel("L_C_K1", "Podst. opod. w zł")
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_C_K2", "Podatek nal. w zł")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'1
		lPole = New CPoleFormularzaLabel("L_C_1", "1. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku")
		' Row labels turn off AutoSize and get a fixed height of 30 with a width of 520, so long
		' descriptions keep a fixed box rather than sizing to their text.
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_10", "10.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		' Amount fields start at 0 and use the mask ### ### ##0, which has no decimal places.
		lPole = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		'2
		lPole = New CPoleFormularzaLabel("L_C_2", "2. Dostawa towarów oraz świadczenie usług poza terytorium kraju")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_11", "11.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		' The rows marked w tym (2a and 3a) are indented by 40, under the row they belong to.
		lPole = New CPoleFormularzaLabel("L_C_2A", "2a. w tym świadczenie usług, októrych mowa w art 100, ust. 1 pkt 4 ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.SpaceLeft = lRowSeparator
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_12", "12.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_12", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		'3
		lPole = New CPoleFormularzaLabel("L_C_3", "3. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_13", "13.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_C_3A", "3a. w tym dostawa towarów, októrej mowa w art 129 ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.SpaceLeft = lRowSeparator
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_14", "14.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		' P_14 is entered by hand: Oblicz never fills it, and Przelicz does not add it into P_40.
		lPole = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		'4 
		lPole = New CPoleFormularzaLabel("L_C_4", "4. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_15", "15.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)
		' Rows that carry tax have a second number label and field at the 850 column on the same
		' row.
		lPole = New CPoleFormularzaLabel("L_16", "16.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'5
		lPole = New CPoleFormularzaLabel("L_C_5", "5. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_17", "17.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_18", "18.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'6
		lPole = New CPoleFormularzaLabel("L_C_6", "6. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_19", "19.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_20", "20.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'7
		lPole = New CPoleFormularzaLabel("L_C_7", "7. Wewnątrzwspólnotowa dostawa towarów")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_21", "21.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		'8 
		lPole = New CPoleFormularzaLabel("L_C_8", "8. Eksport towarów")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_22", "22.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)


		'9
		lPole = New CPoleFormularzaLabel("L_C_9", "9. Wewnątrzwspólnotowe nabycie towarów")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_23", "23.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_24", "24.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)


		'10
		lPole = New CPoleFormularzaLabel("L_C_10", "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_25", "25.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_26", "26.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'11
		lPole = New CPoleFormularzaLabel("L_C_11", "11. Import usług z wyłączeniem usług nabywanych przez podatników..., do których stosuje się art. 28b")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_27", "27.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_28", "28.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'12
		lPole = New CPoleFormularzaLabel("L_C_12", "12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.SpaceLeft = lRowSeparator
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_29", "29.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_30", "30.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'13
		lPole = New CPoleFormularzaLabel("L_C_13", "13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_31", "31.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		'14
		lPole = New CPoleFormularzaLabel("L_C_14", "14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.SpaceLeft = lRowSeparator
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_32", "32.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_33", "33.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'15
		lPole = New CPoleFormularzaLabel("L_C_15", "15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.SpaceLeft = lRowSeparator
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_34", "34.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_35", "35.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'16
		lPole = New CPoleFormularzaLabel("L_C_16", "16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
		' Rows 16 to 19 have only a tax amount, so their labels span the full 850 - 80 = 770 width
		' and the field sits in the tax column.
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_36", "36.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_36", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'17
		lPole = New CPoleFormularzaLabel("L_C_17", "17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_37", "37.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'18
		lPole = New CPoleFormularzaLabel("L_C_18", "18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_38", "38.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_38", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'19
		lPole = New CPoleFormularzaLabel("L_C_19", "19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_39", "39.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_39", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'Razem
		lPole = New CPoleFormularzaLabel("L_C_RAZEM", "Razem: (Poz.40=suma kwot z poz. 10,11,13,15,17,19,21,22,23,25,27,29,31,32 i 34; Poz. 41= suma kwot z poz. 16,18,20,24,26,28,30,33,35,36 i 37 pomniejszona o kwotę z poz. 38 i 39)")
		' The totals row repeats the Przelicz formulas in its label text, so both must change
		' together.
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_40", "40.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
		' Computed totals are created disabled: P_40, P_41, P_51, P_54, P_56 and P_57, all of
		' which are filled by Przelicz.
		lPole.Enabled = False
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_41", "41.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
		lPole.Enabled = False
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lZakladka.Sekcje.Add(lSekcja)
		' Tab C is complete at this point; the next lines replace lZakladka with a new tab.
		Zakladki.Add(lZakladka)
		'ZKLADKA D 23
		lZakladka = New CZakladkaFormularza(Me)
		' Tab D starts with a section D that holds no fields, followed by D1, D2 and D3. Section E
		' is also added to this tab, because lZakladka is not replaced before E is attached.
		lZakladka.Symbol = "D"
		lZakladka.Nazwa = "    D"


		lSekcja = Nothing

		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "D"
		lSekcja.Nazwa = "D. ROZLICZENIE PODATKU NALICZONEGO"

		lZakladka.Sekcje.Add(lSekcja)

		lSekcja = Nothing

		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "D1"
		lSekcja.Nazwa = "D.1. PRZENIESIENIA"


		' Section D1 has only the tax-column heading, since position 42 has no base amount.
		lPole = New CPoleFormularzaLabel("L_D1_K2", "Podatek do odl. w zł")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		'42

		lPole = New CPoleFormularzaLabel("L_D1_1", "Kwota nadwyżki z poprzedniej deklaracji. Kwota z poz. 'Kwota do przeniesienia na następny okres rozliczeniowy' z poprzedniej deklaracji lub wynikająca z decyzji.")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_42", "42.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		' P_42 is editable, but Oblicz resets it to zero on every run.
		lPole = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)
		lZakladka.Sekcje.Add(lSekcja)
		lSekcja = Nothing

		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "D2"
		lSekcja.Nazwa = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"

		lPole = New CPoleFormularzaLabel("L_D2_K1", "Wart. netto w zł")
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_D2_K2", "Podatek nal. w zł")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		' Section D2 pairs base and tax for fixed-asset purchases (43 and 44) and for other
		' purchases (45 and 46).
		lPole = New CPoleFormularzaLabel("L_D2_1", "Nabycie towarów i usług zaliczanych u podatnika do środków trwałych")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_43", "43.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_43", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_44", "44.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_D2_2", "Nabycie towarów i usług pozostałych")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorHalfPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_45", "45.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_45", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorHalfPage
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_46", "46.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)
		lZakladka.Sekcje.Add(lSekcja)
		lSekcja = Nothing

		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "D3"
		lSekcja.Nazwa = "D.3. PODATEK NALICZONY - DO ODLICZENIA (w zł)"

		' The D3 corrections have tax amounts only and use the full-width layout.
		lPole = New CPoleFormularzaLabel("L_D3_1", "Korekta podatku naliczonego od nabycia środków trwałych.")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_47", "47.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_47", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_D3_2", "Korekta podatku naliczonego od pozostałych nabyć.")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_48", "48.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_48", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_D3_3", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 1 ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_49", "49.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_49", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_D3_4", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 4 ustawy")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_50", "50.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_50", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_D3_5", "Razem kwota podatku naliczonego do odliczenia" & vbNewLine & "Należy wpisać sumę kwot z poz. 42,44,46,47,48,49,50")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_51", "51.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		' P_51 is disabled, and its label lists the same positions that Przelicz adds.
		lPole = New CPoleFormularzaDec("P_51", 0, "### ### ##0")
		lPole.Enabled = False
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lZakladka.Sekcje.Add(lSekcja)
		lSekcja = Nothing

		' Section E holds the settlement. Positions 52, 53, 55 and 58 to 61 are entered by hand;
		' positions 54, 56, 57 and 62 are computed.
		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "E"
		lSekcja.Nazwa = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"

		lPole = New CPoleFormularzaLabel("L_E_1", "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym " & vbNewLine & "Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51" & vbNewLine & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_52", "52.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		' Przelicz subtracts P_52 and P_53 from the difference of 41 and 51, but only when that
		' difference is positive.
		lPole = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_E_2", "Kwota podatku objęta zaniechaniem poboru." & vbNewLine & "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52" & vbNewLine & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_53", "53.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_E_3", "Kwota podatku podlegającego wpłacie do urzędu skarbowego)" & vbNewLine & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0, wówczas poz. 54= poz. 41 - poz. 51 - poz. 52 - poz. 53, w przeciwnym wypadku należy wpisać 0")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_54", "54.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_54", 0, "### ### ##0")
		lPole.Enabled = False
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_E_4", "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_55", "55.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		' P_55 is added to the surplus in P_56 whenever P_51 is at least P_41.
		lPole = New CPoleFormularzaDec("P_55", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)


		lPole = New CPoleFormularzaLabel("L_E_5", "Nadwyżka podatku naliczonego nad należnym." & vbNewLine & "Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0, wówczas poz. 56= poz. 51 - poz. 41 + poz. 55, w przeciwnym wypadku należy wpisać 0")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_56", "56.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_56", 0, "### ### ##0")
		lPole.Enabled = False
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_E_6", "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.SpaceLeft = lRowSeparator
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_57", "57.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_57", 0, "### ### ##0")
		lPole.Enabled = False
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		' The refund terms form a row of four labels at offsets 250, 450, 650 and 850, each
		' shifted 25 to the left. The four fields sit on the next row at the same offsets, and
		' NewRow True on P_58 starts that row.
		lPole = New CPoleFormularzaLabel("L_E_7", "w tym kwota do zwrotu")
		lPole.SpaceLeft = 40
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_58", "58. na rachunek VAT")
		lPole.NewRow = False
		lPole.SpaceLeft = 250 - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_59", "59. W term. 25 dni")
		lPole.NewRow = False
		lPole.SpaceLeft = 450 - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_60", "60. W term. 60 dni")
		lPole.NewRow = False
		lPole.SpaceLeft = 650 - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_61", "61. W term. 180 dni")
		lPole.NewRow = False
		lPole.SpaceLeft = 850 - lNumberColSeparator
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaDec("P_58", 0, "### ### ##0")
		lPole.NewRow = True
		lPole.SpaceLeft = 250
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_59", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = 450
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_60", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = 650
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_61", 0, "### ### ##0")
		lPole.NewRow = False
		lPole.SpaceLeft = 850
		lSekcja.Pola.Add(lPole)


		lPole = New CPoleFormularzaLabel("L_E_8", "Kwota do przeniesienia na następny okres rozliczeniowy" & vbNewLine & "Od kwoty z poz. 56 należy odjąć kwotę z poz. 57")
		lPole.AutoSize = False
		lPole.Width = lRowSeparatorFullPage - lFirstColWidth
		lPole.SpaceLeft = 45
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaLabel("L_62", "62.")
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage - lNumberColSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaDec("P_62", 0, "### ### ##0")
		' Unlike the other computed totals, P_62 stays enabled, but Przelicz overwrites it on
		' every run.
		lPole.Enabled = True
		lPole.NewRow = False
		lPole.SpaceLeft = lRowSeparatorFullPage
		lSekcja.Pola.Add(lPole)

		lZakladka.Sekcje.Add(lSekcja)
		Zakladki.Add(lZakladka)


		'ZKLADKA F - H 10
		lZakladka = New CZakladkaFormularza(Me)
		' The last tab holds sections F, G and H.
		lZakladka.Symbol = "FH"
		lZakladka.Nazwa = "   F - H   "

		lSekcja = Nothing

		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "F"
		lSekcja.Nazwa = "F. INFORMACJE DODATKOWE"

		lPole = New CPoleFormularzaLabel("L_F_1", "Podatnik wykonywał w okresie rozliczeniowym" & vbNewLine & "czynności, o których mowa w (zaznaczyć wł. kwadraty)")
		lPole.AutoSize = False
		lPole.Width = 150
		lPole.Height = 30
		lSekcja.Pola.Add(lPole)
		' The four article flags sit on one row at fixed offsets and pass an empty key. Each is
		' exported only when its value renders as 1.
		lPole = New CPoleFormularzaYesNo("P_63", CApp.YesNo.No, "art. 119 ustawy", "")
		lPole.NewRow = False
		lPole.SpaceLeft = 200
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaYesNo("P_64", CApp.YesNo.No, "art. 120 ust. 4 lub 5 ustawy", "")
		lPole.NewRow = False
		lPole.SpaceLeft = 330
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaYesNo("P_65", CApp.YesNo.No, "art. 122 ustawy", "")
		lPole.NewRow = False
		lPole.SpaceLeft = 550
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaYesNo("P_66", CApp.YesNo.No, "art. 136 ustawy", "")
		lPole.NewRow = False
		lPole.SpaceLeft = 700
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaYesNo("P_67", CApp.YesNo.No, "67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy", "")
		lPole.NewRow = True
		lPole.SpaceLeft = 200
		lSekcja.Pola.Add(lPole)
		' P_68 is exported only together with a non-zero P_58.
		lPole = New CPoleFormularzaYesNo("P_68", CApp.YesNo.No, "68. Podatnik wnioskuje o zwrot podatku na rachunek VAT (wyk. w poz. 58)", "")
		lPole.NewRow = True
		lPole.SpaceLeft = 200
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaYesNo("P_69", CApp.YesNo.No, "69. Podatnik wystawił w okresie rozliczeniowym fakturę, o której mowa w art. 106e ust. 1. pkt 18a ustawy", "")
		lPole.NewRow = True
		lPole.SpaceLeft = 200
		lSekcja.Pola.Add(lPole)


		lZakladka.Sekcje.Add(lSekcja)
		lSekcja = Nothing


		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "G"
		lSekcja.Nazwa = "G. INFORMACJA O ZAŁĄCZNIKACH"

		lPole = New CPoleFormularzaLabel("L_G", "Do niniejszej deklaracji dołączono (zaznaczyć właściwy kwadrat)")
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_70", "70. Zawiadomienie o skorygowaniu podstawy opodatkowania oraz kwoty podatku należnego (VAT-ZD)")
		lSekcja.Pola.Add(lPole)
		' P_70_1 and P_70_2 share the key P_70 and start on nie. Only P_70_1 is read by the
		' export, which writes P_70 as 1 when it is set.
		lPole = New CPoleFormularzaYesNo("P_70_1", CApp.YesNo.No, "1. tak", "P_70")
		lPole.SpaceLeft = lRowSeparator
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaYesNo("P_70_2", CApp.YesNo.Yes, "2. nie", "P_70")
		lPole.SpaceLeft = lRowSeparator
		lSekcja.Pola.Add(lPole)
		lZakladka.Sekcje.Add(lSekcja)

		lSekcja = Nothing


		lSekcja = New CSekcjaFormularza(Me)
		lSekcja.Symbol = "H"
		lSekcja.Nazwa = "H. DANE KONTAKTOWE PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"

		lPole = New CPoleFormularzaLabel("L_71", "71. Imię")
		lSekcja.Pola.Add(lPole)

		' The contact name and phone fields are limited to 50 characters, and the e-mail field
		' P_73 to 100.
		lPole = New CPoleFormularzaText("P_71", "")
		lPole.SpaceLeft = lRowSeparator
		lPole.MaxLenght = 50
		lPole.Width = 120
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_72", "72. Nazwisko")
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaText("P_72", "")
		lPole.SpaceLeft = lRowSeparator
		lPole.MaxLenght = 50
		lPole.Width = 120
		lSekcja.Pola.Add(lPole)


		lPole = New CPoleFormularzaLabel("L_73", "73. Adres e-mail")
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaText("P_73", "")
		lPole.SpaceLeft = lRowSeparator
		lPole.MaxLenght = 100
		lPole.Width = 300
		lSekcja.Pola.Add(lPole)


		lPole = New CPoleFormularzaLabel("L_74", "74. Telefon kontaktowy")
		lSekcja.Pola.Add(lPole)
		lPole = New CPoleFormularzaText("P_74", "")
		lPole.SpaceLeft = lRowSeparator
		lPole.MaxLenght = 50
		lPole.Width = 120
		lSekcja.Pola.Add(lPole)

		lPole = New CPoleFormularzaLabel("L_75", "75. Data wypełnienia")
		lSekcja.Pola.Add(lPole)
		' The fill-date field starts at the current time when the layout is built. Oblicz later
		' overwrites it with today's date as text.
		lPole = New CPoleFormularzaDate("P_75", Now())
		lPole.SpaceLeft = lRowSeparator
		lSekcja.Pola.Add(lPole)

		lZakladka.Sekcje.Add(lSekcja)

		Zakladki.Add(lZakladka)

		Return lRet

	End Function

	''' <summary>
	''' Always True, so the form reports XML export as available.
	''' </summary>
	Public Overrides Function AllowExportAsXmlFile() As Boolean
		Return True
	End Function

	''' <summary>
	''' Builds the declaration XML from the current field values in a fixed element order: header,
	''' taxpayer, detailed positions, then the Pouczenia element. Values are taken through
	''' GetPoleXmlValue with XmlNone. Optional positions are written only when their text differs
	''' from "0" or equals "1", so those tests depend on that rendering. Nothing is recomputed here,
	''' so Przelicz must have run for the totals to be current.
	''' </summary>
	Protected Overrides Function GetAsXmlDocument() As System.Xml.XmlDocument
		Dim lXmlDoc As System.Xml.XmlDocument
		Dim lElementRoot As System.Xml.XmlElement
		Dim lElementMain As System.Xml.XmlElement
		Dim lElementTmp As System.Xml.XmlElement
		Dim lElementPodmiot1 As System.Xml.XmlElement
		Dim lElementOsoba As System.Xml.XmlElement
		Dim lElementPozycje As System.Xml.XmlElement

		lXmlDoc = New System.Xml.XmlDocument
		' A UTF-8 declaration comes first, then the single root element Deklaracja.
		lXmlDoc.AppendChild(lXmlDoc.CreateXmlDeclaration("1.0", "UTF-8", ""))

		lElementRoot = lXmlDoc.CreateElement("Deklaracja")
		lXmlDoc.AppendChild(lElementRoot)

		' The namespace declarations are set on the root as attributes, and every element below is
		' created by CreateElement with its name alone.
		lElementRoot.SetAttribute("xmlns", "http://crd.gov.pl/wzor/2019/11/08/8836/")
		lElementRoot.SetAttribute("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2018/08/24/eD/DefinicjeTypy/")
		lElementRoot.SetAttribute("xmlns:tns", "http://crd.gov.pl/wzor/2019/11/08/8836/")
		lElementRoot.SetAttribute("xmlns:vzd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2019/02/07/eD/VATZD/")
		lElementRoot.SetAttribute("xmlns:zzu", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2018/08/24/eD/ORDZU/")
		lElementRoot.SetAttribute("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")

		' Naglowek carries the form code, variant, purpose, year, month and tax-office code.
		lElementMain = lElementRoot.AppendChild(lXmlDoc.CreateElement("Naglowek"))

		' The form code text and its attributes are fixed values, not taken from fields.
		lElementTmp = lElementMain.AppendChild(lXmlDoc.CreateElement("KodFormularza"))
		lElementTmp.InnerText = "VAT-7"
		lElementTmp.SetAttribute("kodPodatku", "VAT")
		lElementTmp.SetAttribute("kodSystemowy", "VAT-7 (20)")
		lElementTmp.SetAttribute("rodzajZobowiazania", "Z")
		lElementTmp.SetAttribute("wersjaSchemy", "1-0E")
		lElementTmp.SetAttribute("rodzajZobowiazania", "Z")

		lElementTmp = lElementMain.AppendChild(lXmlDoc.CreateElement("WariantFormularza"))
		lElementTmp.InnerText = "20"

		' The purpose is 1 when P_7_1 is Yes and 2 otherwise, so P_7_2 is never read. The cast to
		' CPoleFormularzaYesNo requires P_7_1 to be built as PreparePola builds it.
		lElementTmp = lElementMain.AppendChild(lXmlDoc.CreateElement("CelZlozenia"))
		lElementTmp.SetAttribute("poz", "P_7")

		If CType(GetPole("P_7_1"), CPoleFormularzaYesNo).Value = CApp.YesNo.Yes Then
			lElementTmp.InnerText = "1"
		Else
			lElementTmp.InnerText = "2"
		End If

		' Year and month are read from P_5 and P_4 as stored, not from the period object.
		lElementTmp = lElementMain.AppendChild(lXmlDoc.CreateElement("Rok"))
		lElementTmp.InnerText = GetPoleXmlValue("P_5", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementMain.AppendChild(lXmlDoc.CreateElement("Miesiac"))
		lElementTmp.InnerText = GetPoleXmlValue("P_4", CBaseFormularz.eXmlFormat.XmlNone)

		' The office code comes from configuration, whereas P_6 holds the office name.
		lElementTmp = lElementMain.AppendChild(lXmlDoc.CreateElement("KodUrzedu"))
		lElementTmp.InnerText = MdlMain.ObjApp.Config.FirmaUrzadSkarbowyKod

		' Podmiot1 always uses OsobaNiefizyczna, with the NIP from P_1 and the full name from P_9.
		' The P_8 choice is not consulted.
		lElementPodmiot1 = lElementRoot.AppendChild(lXmlDoc.CreateElement("Podmiot1"))
		lElementPodmiot1.SetAttribute("rola", "Podatnik")

		lElementOsoba = lElementPodmiot1.AppendChild(lXmlDoc.CreateElement("OsobaNiefizyczna"))
		lElementTmp = lElementOsoba.AppendChild(lXmlDoc.CreateElement("NIP"))
		lElementTmp.InnerText = GetPoleXmlValue("P_1", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementOsoba.AppendChild(lXmlDoc.CreateElement("PelnaNazwa"))
		lElementTmp.InnerText = GetPoleXmlValue("P_9", CBaseFormularz.eXmlFormat.XmlNone)

		' P_10 to P_56 are written unconditionally, in ascending order, including zeros and the
		' hand-entered positions.
		lElementPozycje = lElementRoot.AppendChild(lXmlDoc.CreateElement("PozycjeSzczegolowe"))


		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_10"))
		lElementTmp.InnerText = GetPoleXmlValue("P_10", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_11"))
		lElementTmp.InnerText = GetPoleXmlValue("P_11", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_12"))
		lElementTmp.InnerText = GetPoleXmlValue("P_12", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_13"))
		lElementTmp.InnerText = GetPoleXmlValue("P_13", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_14"))
		lElementTmp.InnerText = GetPoleXmlValue("P_14", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_15"))
		lElementTmp.InnerText = GetPoleXmlValue("P_15", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_16"))
		lElementTmp.InnerText = GetPoleXmlValue("P_16", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_17"))
		lElementTmp.InnerText = GetPoleXmlValue("P_17", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_18"))
		lElementTmp.InnerText = GetPoleXmlValue("P_18", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_19"))
		lElementTmp.InnerText = GetPoleXmlValue("P_19", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_20"))
		lElementTmp.InnerText = GetPoleXmlValue("P_20", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_21"))
		lElementTmp.InnerText = GetPoleXmlValue("P_21", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_22"))
		lElementTmp.InnerText = GetPoleXmlValue("P_22", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_23"))
		lElementTmp.InnerText = GetPoleXmlValue("P_23", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_24"))
		lElementTmp.InnerText = GetPoleXmlValue("P_24", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_25"))
		lElementTmp.InnerText = GetPoleXmlValue("P_25", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_26"))
		lElementTmp.InnerText = GetPoleXmlValue("P_26", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_27"))
		lElementTmp.InnerText = GetPoleXmlValue("P_27", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_28"))
		lElementTmp.InnerText = GetPoleXmlValue("P_28", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_29"))
		lElementTmp.InnerText = GetPoleXmlValue("P_29", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_30"))
		lElementTmp.InnerText = GetPoleXmlValue("P_30", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_31"))
		lElementTmp.InnerText = GetPoleXmlValue("P_31", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_32"))
		lElementTmp.InnerText = GetPoleXmlValue("P_32", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_33"))
		lElementTmp.InnerText = GetPoleXmlValue("P_33", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_34"))
		lElementTmp.InnerText = GetPoleXmlValue("P_34", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_35"))
		lElementTmp.InnerText = GetPoleXmlValue("P_35", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_36"))
		lElementTmp.InnerText = GetPoleXmlValue("P_36", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_37"))
		lElementTmp.InnerText = GetPoleXmlValue("P_37", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_38"))
		lElementTmp.InnerText = GetPoleXmlValue("P_38", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_39"))
		lElementTmp.InnerText = GetPoleXmlValue("P_39", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_40"))
		lElementTmp.InnerText = GetPoleXmlValue("P_40", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_41"))
		lElementTmp.InnerText = GetPoleXmlValue("P_41", CBaseFormularz.eXmlFormat.XmlNone)

		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_42"))
		lElementTmp.InnerText = GetPoleXmlValue("P_42", CBaseFormularz.eXmlFormat.XmlNone)

		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_43"))
		lElementTmp.InnerText = GetPoleXmlValue("P_43", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_44"))
		lElementTmp.InnerText = GetPoleXmlValue("P_44", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_45"))
		lElementTmp.InnerText = GetPoleXmlValue("P_45", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_46"))
		lElementTmp.InnerText = GetPoleXmlValue("P_46", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_47"))
		lElementTmp.InnerText = GetPoleXmlValue("P_47", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_48"))
		lElementTmp.InnerText = GetPoleXmlValue("P_48", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_49"))
		lElementTmp.InnerText = GetPoleXmlValue("P_49", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_50"))
		lElementTmp.InnerText = GetPoleXmlValue("P_50", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_51"))
		lElementTmp.InnerText = GetPoleXmlValue("P_51", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_52"))
		lElementTmp.InnerText = GetPoleXmlValue("P_52", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_53"))
		lElementTmp.InnerText = GetPoleXmlValue("P_53", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_54"))
		lElementTmp.InnerText = GetPoleXmlValue("P_54", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_55"))
		lElementTmp.InnerText = GetPoleXmlValue("P_55", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_56"))
		lElementTmp.InnerText = GetPoleXmlValue("P_56", CBaseFormularz.eXmlFormat.XmlNone)

		' The refund block is written only when P_57 is non-zero. Inside it, P_58 together with
		' P_68 is used when P_58 is non-zero and P_68 renders as 1. Otherwise only the first
		' non-zero of P_59, P_60 and P_61 is written. Example: P_57 = 500, P_58 = 0, P_59 = 0 and
		' P_60 = 500 write P_57 and P_60 only; a further non-zero P_61 would be left out.
		If (GetPoleXmlValue("P_57", CBaseFormularz.eXmlFormat.XmlNone) <> "0") Then
			lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_57"))
			lElementTmp.InnerText = GetPoleXmlValue("P_57", CBaseFormularz.eXmlFormat.XmlNone)
			If (GetPoleXmlValue("P_58", CBaseFormularz.eXmlFormat.XmlNone) <> "0") And GetPoleXmlValue("P_68", CBaseFormularz.eXmlFormat.XmlNone) = "1" Then
				lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_58"))
				lElementTmp.InnerText = GetPoleXmlValue("P_58", CBaseFormularz.eXmlFormat.XmlNone)
				lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_68"))
				' P_68 is written as a constant 1, since this branch is reached only when it
				' already renders as 1.
				lElementTmp.InnerText = "1"
			Else
				If (GetPoleXmlValue("P_59", CBaseFormularz.eXmlFormat.XmlNone) <> "0") Then
					lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_59"))
					lElementTmp.InnerText = GetPoleXmlValue("P_59", CBaseFormularz.eXmlFormat.XmlNone)
				ElseIf (GetPoleXmlValue("P_60", CBaseFormularz.eXmlFormat.XmlNone) <> "0") Then
					lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_60"))
					lElementTmp.InnerText = GetPoleXmlValue("P_60", CBaseFormularz.eXmlFormat.XmlNone)
				ElseIf (GetPoleXmlValue("P_61", CBaseFormularz.eXmlFormat.XmlNone) <> "0") Then
					lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_61"))
					lElementTmp.InnerText = GetPoleXmlValue("P_61", CBaseFormularz.eXmlFormat.XmlNone)
				End If
			End If
		End If

		' P_62 is written even when it is zero, unlike the refund positions above.
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_62"))
		lElementTmp.InnerText = GetPoleXmlValue("P_62", CBaseFormularz.eXmlFormat.XmlNone)

		' Each flag is emitted only when it is set, and always with the text 1; an unset flag
		' leaves no element.
		If GetPoleXmlValue("P_63", CBaseFormularz.eXmlFormat.XmlNone) = "1" Then
			lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_63"))
			lElementTmp.InnerText = "1"
		End If
		If GetPoleXmlValue("P_64", CBaseFormularz.eXmlFormat.XmlNone) = "1" Then
			lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_64"))
			lElementTmp.InnerText = "1"
		End If
		If GetPoleXmlValue("P_65", CBaseFormularz.eXmlFormat.XmlNone) = "1" Then
			lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_65"))
			lElementTmp.InnerText = "1"
		End If
		If GetPoleXmlValue("P_66", CBaseFormularz.eXmlFormat.XmlNone) = "1" Then
			lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_66"))
			lElementTmp.InnerText = "1"
		End If
		If GetPoleXmlValue("P_67", CBaseFormularz.eXmlFormat.XmlNone) = "1" Then
			lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_67"))
			lElementTmp.InnerText = "1"
		End If
		If GetPoleXmlValue("P_69", CBaseFormularz.eXmlFormat.XmlNone) = "1" Then
			lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_69"))
			lElementTmp.InnerText = "1"
		End If
		' P_70 is decided by P_70_1 alone; P_70_2 is not exported.
		If GetPoleXmlValue("P_70_1", CBaseFormularz.eXmlFormat.XmlNone) = "1" Then
			lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_70"))
			lElementTmp.InnerText = "1"
		End If

		' Pouczenia is appended to the root, after PozycjeSzczegolowe. The contact positions below
		' are still appended inside PozycjeSzczegolowe, so they follow P_70 there.
		lElementTmp = lElementRoot.AppendChild(lXmlDoc.CreateElement("Pouczenia"))
		lElementTmp.InnerText = "1"

		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_73"))
		lElementTmp.InnerText = GetPoleXmlValue("P_73", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_74"))
		lElementTmp.InnerText = GetPoleXmlValue("P_74", CBaseFormularz.eXmlFormat.XmlNone)
		lElementTmp = lElementPozycje.AppendChild(lXmlDoc.CreateElement("P_75"))
		lElementTmp.InnerText = GetPoleXmlValue("P_75", CBaseFormularz.eXmlFormat.XmlNone)


		' The document is returned unsaved.
		Return lXmlDoc

	End Function


End Class
