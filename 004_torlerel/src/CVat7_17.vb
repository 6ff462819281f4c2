' Builds, fills and totals the monthly VAT-7(17) declaration form on top of CBaseFormularz.
' PreparePola lays out the fields on four tabs, each holding sections of labels and input fields
' addressed by symbols such as "P_40". Oblicz writes company, period and user data, then fills
' each position from VAT document totals grouped by sale, purchase or other-document type. It
' finishes by calling Przelicz, which derives the summary positions. Przelicz reads and writes
' fields only by symbol through GetPole and SetPoleValue, so those fields must already exist as
' decimal fields before either method runs.
Imports PvSqlLib
Imports System.IO
Imports PvXmlTools
Imports PvXmlTools.CMnemonikInt32
Imports PvXmlTools.CMnemonikString


''' <summary>
''' Supplies the form metadata in its constructors and overrides ReportObject, Przelicz, Oblicz and
''' PreparePola of the base form.
''' </summary>
Public Class CVat7_17
  Inherits CBaseFormularz


  '#############################  CVat7_17  #############################

  Friend Sub New()
    ' These values identify the form to the base class: its type and subtype, and the monthly
    ' settlement period that Oblicz relies on when it reads the month and year of OkresDo.
    mvarSymbol = "VAT-7(17)"
    mvarTyp = eTyp.Vat7
    mvarSubTyp = eSubTyp.Vat_7_17
    mvarTypOkresu = eTypOkresu.Miesiac
    mvarReportName = "Vat_7_17"
    ' Nazwa is the display title. The report name set just above is separate from it.
    Nazwa = "VAT-7(17) Deklaracja dla podatku od towarów i usług"
  End Sub

  'Wywołanie z obiektem CDb
  Friend Sub New(ByVal lObjDb As CDb)
    ' Chaining to the parameterless constructor means every instance gets the same metadata before
    ' the database object is stored.
    Me.New()
    Db = lObjDb
  End Sub

  'Wywołanie z Id 
  Friend Sub New(ByVal lInt32Id As Int32)
    Me.New()
    ' Only a positive id loads stored data through Fill. An id of zero or below leaves a new,
    ' unfilled form with the metadata set.
    If lInt32Id > 0 Then
      Call Fill(lInt32Id)
    End If
  End Sub

  ''' <summary>
  ''' This form returns no report object, so callers get Nothing here and must handle that.
  ''' </summary>
  Friend Overrides Function ReportObject() As CBaseReport
    Return Nothing
  End Function

  ''' <summary>
  ''' Recomputes the derived summary positions (40, 41, 51, 54, 56, 57, 61) from the current field
  ''' values. Every field read is cast to CPoleFormularzaDec, so each symbol used here must exist as
  ''' a decimal field; otherwise the cast or the .Value access throws. The steps must run in this
  ''' order, because section E reads the P_41 and P_51 that were written just before it. The
  ''' returned CRet is never modified.
  ''' </summary>
  Friend Overrides Function Przelicz() As CRet
    Dim lRet As New CRet
    Dim lNeed As Decimal

    ' lNeed collects P_40: the bases from positions 10, 11, 13, 15, 17, 19, 21–23, 25, 27, 29, 31,
    ' 32 and 34. Positions 12 and 14 are left out because their values are already counted inside
    ' 11 and 13.
    lNeed = 0D
    lNeed = 0D

    '#####################   C.ROZLICZENIE PODATKU NALEZNEGO   ################################
    lNeed = lNeed + CType(GetPole("P_10"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_11"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_13"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_15"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_17"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_19"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_21"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_22"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_23"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_25"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_27"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_29"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_31"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_32"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_34"), CPoleFormularzaDec).Value
    ' The total is stored as text. CStr keeps any fractional part, unlike the Format(…, "0")
    ' rounding used in Oblicz.
    Call SetPoleValue("P_40", CStr(lNeed))

    ' Reset before the output-tax total for P_41. Without it, P_40 would leak into P_41.
    lNeed = 0D
    lNeed = lNeed + CType(GetPole("P_16"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_18"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_20"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_24"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_26"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_28"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_30"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_33"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_35"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_36"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_37"), CPoleFormularzaDec).Value
    ' Positions 38 and 39 reduce the total instead of adding to it. For example, tax entries of
    ' 230 + 80 with P_38 = 50 give P_41 = 260.
    lNeed = lNeed - CType(GetPole("P_38"), CPoleFormularzaDec).Value
    lNeed = lNeed - CType(GetPole("P_39"), CPoleFormularzaDec).Value
    Call SetPoleValue("P_41", CStr(lNeed))


    '#####################   D.ROZLICZENIE PODATKU NALICZONEGO   ################################
    lNeed = 0D
    ' P_51 starts from P_42, which is an editable field on the D tab, so any value the user keeps
    ' there is added here.
    lNeed = lNeed + CType(GetPole("P_42"), CPoleFormularzaDec).Value

    ' Only the tax columns 44 and 46 are summed. The net values in 43 and 45 never enter P_51.
    lNeed = lNeed + CType(GetPole("P_44"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_46"), CPoleFormularzaDec).Value


    ' The four corrections in positions 47–50 are added as signed values, so a negative correction
    ' lowers P_51.
    lNeed = lNeed + CType(GetPole("P_47"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_48"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_49"), CPoleFormularzaDec).Value
    lNeed = lNeed + CType(GetPole("P_50"), CPoleFormularzaDec).Value

    ' P_51 must be written before the section E tests below, because they read it back through
    ' GetPole.
    Call SetPoleValue("P_51", CStr(lNeed))

    '#####################   E.OBLICZENIE WYSOKOSCI ZOBOWIAZANIA PODATKOWEGO LUB KWOTY ZWROTU   ################################
    If CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value > 0 Then
      ' Reached only when output tax exceeds input tax. Then P_54 = P_41 − P_51 − P_52 − P_53. For
      ' example, 1000 − 300 − 100 − 0 gives 600. Nothing here caps P_52 or P_53, so large manual
      ' entries can make P_54 negative.
      Call SetPoleValue("P_54", CStr(CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_52"), CPoleFormularzaDec).Value - CType(GetPole("P_53"), CPoleFormularzaDec).Value))
    Else
      ' When P_41 − P_51 is zero or negative, nothing is payable and P_54 is forced to 0.
      Call SetPoleValue("P_54", CStr(0))
    End If

    ' The test is >= 0 here but > 0 for P_54. When P_41 equals P_51, P_54 becomes 0 and P_56
    ' equals P_55 alone.
    If CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value >= 0 Then
      ' P_56 = P_51 − P_41 + P_55. For example, P_51 = 1200, P_41 = 1000 and P_55 = 50 give 250.
      Call SetPoleValue("P_56", CStr(CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value + CType(GetPole("P_55"), CPoleFormularzaDec).Value))
    Else
      Call SetPoleValue("P_56", CStr(0))
    End If

    ' The refund split is worked out only when there is a positive surplus in P_56. Otherwise both
    ' refund positions are zeroed.
    If CType(GetPole("P_56"), CPoleFormularzaDec).Value > 0 Then
      ' P_57 is the sum of the three refund-term fields 58–60, which the user enters manually on
      ' the E section.
      Call SetPoleValue("P_57", CStr(CType(GetPole("P_58"), CPoleFormularzaDec).Value + CType(GetPole("P_59"), CPoleFormularzaDec).Value + CType(GetPole("P_60"), CPoleFormularzaDec).Value))
      ' P_61 carries forward what is not refunded. P_56 = 250 with P_58 = 100, P_59 = 0 and P_60 =
      ' 50 gives P_57 = 150 and P_61 = 100. P_57 is read back here, so it must be set on the line
      ' above.
      Call SetPoleValue("P_61", CStr(CType(GetPole("P_56"), CPoleFormularzaDec).Value - CType(GetPole("P_57"), CPoleFormularzaDec).Value))
    Else
      ' With no surplus, the refund and carry-forward positions are cleared, even if amounts
      ' remain in fields 58–60.
      Call SetPoleValue("P_57", CStr(0))
      Call SetPoleValue("P_61", CStr(0))
    End If
    ' The result object is returned unchanged, because no step in this method reports an error.
    Return lRet
  End Function

  ''' <summary>
  ''' Fills the form from configuration, the current user and VAT document totals, then calls
  ''' Przelicz for the summary positions. Each GetWr…DokumentyVat call receives a type and a rate
  ''' filter. The two shared variables lWartNetto and lPodatekVat are read right after each call, so
  ''' every field takes the values that call left in them. Reordering a field write after a later
  ''' call would give it the wrong document group.
  ''' </summary>
  Friend Overrides Function Oblicz() As CRet
    Dim lRet As New CRet
    ' lWartNetto and lPodatekVat are reused for every document query. lPodatekNaliczony and
    ' lPodstawaNaliczona accumulate the two-part purchase totals in section D.
    Dim lWartNetto As Decimal = 0D, lPodatekVat As Decimal = 0D
    Dim lPodatekNaliczony As Decimal = 0D, lPodstawaNaliczona As Decimal = 0D

    '#####################   B.DANE IDENTYFIKACYJNE PODATNIKA   ################################
    Call SetPoleValue("P_1", ObjApp.Config.FirmaNip)

    ' Month and year come from the end of the form period, OkresDo, converted to text for the
    ' IntText fields P_4 and P_5.
    Call SetPoleValue("P_4", CStr(OkresDo.Miesiac))
    Call SetPoleValue("P_5", CStr(OkresDo.Rok))

    ' The tax office name is stored in upper case.
    Call SetPoleValue("P_6", UCase(ObjApp.Config.FirmaUrzadSkarbowy))

    ' Position 9 joins the upper-cased company name and REGON with a comma and space, for example
    ' "NAME, REGON".
    Call SetPoleValue("P_9", UCase(ObjApp.Config.FirmaNazwa) & ", " & UCase(ObjApp.Config.FirmaRegon))

    '#####################   C.ROZLICZENIE PODATKU NALEZNEGO   ################################

    'Dostawa towarów oraz swiadczenie usług na terytorium kraju i zwolnione od podatku
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0D, 0D, Nothing)
    ' Format with "0" rounds the net value to whole units before it is stored as text. For
    ' example, 1234.56 becomes "1235". Only the net value of exempt domestic sales is used here.
    Call SetPoleValue("P_10", Format(lWartNetto, "0"))

    'Dostawa towarow poza terytorium kraju
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0D, 0D, Nothing)
    ' The foreign-supply net value is rounded to whole units by Format, then converted back to a
    ' decimal with PVToDecimal, so the sum below adds already-rounded parts.
    Dim lWartDostaway As Decimal = mdlPvFunctions.PVToDecimal(Format(lWartNetto, "0"), 2)

    ' A second query, on the intra-community service type, produces the "of which" amount for
    ' position 12.
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1D, -1D, Nothing)
    Dim lWartUsług As Decimal = mdlPvFunctions.PVToDecimal(Format(lWartNetto, "0"), 2)

    ' P_11 = foreign supplies + the services amount. For example, 1000 + 200 gives P_11 = 1200 and
    ' P_12 = 200, so P_12 is always counted inside P_11.
    Call SetPoleValue("P_11", CStr(lWartDostaway + lWartUsług))
    Call SetPoleValue("P_12", CStr(lWartUsług))


    'Dostawa towarów oraz swiadczenie usług stawka 0%
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0D, 0D, Nothing)
    ' The 0, 0 rate pair selects the zero-rate taxed domestic sales. Only the net base is written;
    ' position 14 is left as the user enters it.
    Call SetPoleValue("P_13", Format(lWartNetto, "0"))

    'Dostawa towarów oraz swiadczenie usług stawka 3%,5%
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 3D, 5D, Nothing)

    ' Each rate band writes its base to the odd position and its tax to the even position next to
    ' it, in this case 15 and 16.
    Call SetPoleValue("P_15", Format(lWartNetto, "0"))
    Call SetPoleValue("P_16", Format(lPodatekVat, "0"))

    ' The 7, 8 rate pair fills positions 17 and 18, following the same base-and-tax pattern.
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7D, 8D, Nothing)

    ' Both values are rounded to whole units by Format before being stored.
    Call SetPoleValue("P_17", Format(lWartNetto, "0"))
    Call SetPoleValue("P_18", Format(lPodatekVat, "0"))

    'Dostawa towarów oraz swiadczenie usług stawka 22%,23%
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22D, 23D, Nothing)

    ' The 22, 23 rate pair fills positions 19 and 20.
    Call SetPoleValue("P_19", Format(lWartNetto, "0"))
    Call SetPoleValue("P_20", Format(lPodatekVat, "0"))

    'Wewnatrzwspolnotowa dostawa towarow
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1D, -1D, Nothing)
    ' For the positions from 21 onward, the rate pair is passed as −1, −1, and the document type
    ' alone selects the group. Only the net value is stored for intra-community supply.
    Call SetPoleValue("P_21", Format(lWartNetto, "0"))

    'Eksport towarow
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1D, -1D, Nothing)
    ' Export has a base column only, so the tax left by the query is ignored.
    Call SetPoleValue("P_22", Format(lWartNetto, "0"))

    'Wewnatrzwspolnotowe nabycie towarow
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1D, -1D, Nothing)
    ' Intra-community acquisition writes both the base (23) and the tax (24). P_24 then feeds the
    ' P_41 total in Przelicz.
    Call SetPoleValue("P_23", Format(lWartNetto, "0"))
    Call SetPoleValue("P_24", Format(lPodatekVat, "0"))

    'Import towarow podlegajacy rozliczeniu art.33a
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1D, -1D, Nothing)
    ' Import under art. 33a fills positions 25 and 26.
    Call SetPoleValue("P_25", Format(lWartNetto, "0"))
    Call SetPoleValue("P_26", Format(lPodatekVat, "0"))


    'Import uslug z wyjatkiem uslug nabywanych art.28b
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1D, -1D, Nothing)
    ' Service imports other than art. 28b fill positions 27 and 28.
    Call SetPoleValue("P_27", Format(lWartNetto, "0"))
    Call SetPoleValue("P_28", Format(lPodatekVat, "0"))

    'Import uslug art 28b
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1D, -1D, Nothing)
    ' Art. 28b service imports fill positions 29 and 30.
    Call SetPoleValue("P_29", Format(lWartNetto, "0"))
    Call SetPoleValue("P_30", Format(lPodatekVat, "0"))

    'Dostawci towarów i usług (nabywca) art 17 ust 1 pkt 7 i 8
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, -1D, -1D, Nothing)
    ' Position 31 has no tax column, so only the net value is used.
    Call SetPoleValue("P_31", Format(lWartNetto, "0"))

    'Dostawa towarów wykonywana przez nabywcę art.17 ust.1pkt 5
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1D, -1D, Nothing)
    ' Purchaser-side supplies under art. 17 ust. 1 pkt 5 fill positions 32 and 33.
    Call SetPoleValue("P_32", Format(lWartNetto, "0"))
    Call SetPoleValue("P_33", Format(lPodatekVat, "0"))


    'Świadczenie usług wykonywane przez nabywcę art.17 ust.1 pkt 7 i 8
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, -1D, -1D, Nothing)
    ' Purchaser-side supplies under art. 17 ust. 1 pkt 7/8 fill positions 34 and 35.
    Call SetPoleValue("P_34", Format(lWartNetto, "0"))
    Call SetPoleValue("P_35", Format(lPodatekVat, "0"))

    'spis z natury art.14 ust.5
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1D, -1D, Nothing)
    ' Positions 36 and 37 take only the tax amount from their queries. The net value is discarded.
    Call SetPoleValue("P_36", Format(lPodatekVat, "0"))

    'zwrot kasy art.111 ust.6
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1D, -1D, Nothing)
    ' The tax from the cash-register return documents goes to P_37, which Przelicz adds to P_41.
    Call SetPoleValue("P_37", Format(lPodatekVat, "0"))

    'Wartosc netto i podatek VAT z dowodow WNT sredkow transportu na potrzeby wiersza 38
    Call GetWrSprzDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1D, -1D, Nothing)
    ' P_38 takes the tax from the transport-means documents. Przelicz subtracts this amount from
    ' P_41.
    Call SetPoleValue("P_38", Format(lPodatekVat, "0"))
    ' P_39 is always reset to 0 here. Any earlier value in it is overwritten.
    Call SetPoleValue("P_39", Format(0, "0"))

    '#####################   D.ROZLICZENIE PODATKU NALICZONEGO   ################################

    Call SetPoleValue("P_42", Format(0, "0"))

    'Wartosci netto i podatki naliczone z nabyc zaliczanych u podatnika do srodkow trwalych
    lPodatekNaliczony = 0D
    ' Both accumulators are cleared before the fixed-asset purchase queries. The net values end up
    ' in P_43 and the tax in P_44.
    lPodstawaNaliczona = 0D

    ' Purchase documents are queried through GetWrZakDokumentyVat, which takes no trailing
    ' argument, unlike the sales query. Two fixed-asset purchase types are summed.
    Call GetWrZakDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1D, -1D)
    ' The net value is added to lPodatekNaliczony and the tax to lPodstawaNaliczona. P_43
    ' therefore shows the net total, and P_44 shows the tax total that Przelicz adds to P_51.
    lPodatekNaliczony = lPodatekNaliczony + lWartNetto
    lPodstawaNaliczona = lPodstawaNaliczona + lPodatekVat

    Call GetWrZakDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1D, -1D)
    lPodatekNaliczony = lPodatekNaliczony + lWartNetto
    lPodstawaNaliczona = lPodstawaNaliczona + lPodatekVat


    ' Both sums are rounded to whole units by Format after adding. This means rounding happens
    ' once per position, not once per query.
    Call SetPoleValue("P_43", Format(lPodatekNaliczony, "0"))
    Call SetPoleValue("P_44", Format(lPodstawaNaliczona, "0"))


    'Wartosci netto i podatki naliczone z nabyc nie zaliczanych u podatnika do srodkow trwalych
    lPodatekNaliczony = 0D
    ' The accumulators are cleared again, so fixed-asset totals do not spill into positions 45 and
    ' 46.
    lPodstawaNaliczona = 0D

    ' The two other-purchase types are summed in the same way as the fixed-asset pair above. The
    ' net value goes to P_45 and the tax to P_46.
    Call GetWrZakDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1D, -1D)
    lPodatekNaliczony = lPodatekNaliczony + lWartNetto
    lPodstawaNaliczona = lPodstawaNaliczona + lPodatekVat

    Call GetWrZakDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1D, -1D)
    lPodatekNaliczony = lPodatekNaliczony + lWartNetto
    lPodstawaNaliczona = lPodstawaNaliczona + lPodatekVat

    ' Only P_46 enters the P_51 total. P_45 is for display only.
    Call SetPoleValue("P_45", Format(lPodatekNaliczony, "0"))
    Call SetPoleValue("P_46", Format(lPodstawaNaliczona, "0"))

    'Korekty podatku naliczonego
    Call GetWrInneDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1D, -1D)
    ' Corrections come from the "other documents" query. Only the tax amount of each correction
    ' type is used, for positions 47–50.
    Call SetPoleValue("P_47", Format(lPodatekVat, "0"))

    ' Corrections for other purchases fill P_48.
    Call GetWrInneDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1D, -1D)
    Call SetPoleValue("P_48", Format(lPodatekVat, "0"))

    ' The art. 89b ust. 1 correction fills P_49.
    Call GetWrInneDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1D, -1D)
    Call SetPoleValue("P_49", Format(lPodatekVat, "0"))

    ' The art. 89b ust. 4 correction fills P_50.
    Call GetWrInneDokumentyVat(lWartNetto, lPodatekVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1D, -1D)
    Call SetPoleValue("P_50", Format(lPodatekVat, "0"))

    '#####################   H.OSWIADCZENIE PODATNIKA LUB OSOBY REPREZENTUJACEJ PODATNIKA   ################################
    Call SetPoleValue("P_70", UCase(ObjApp.CurrentUser.Imie))
    ' The declarant's name and surname come from the logged-in user and are stored in upper case.
    Call SetPoleValue("P_71", UCase(ObjApp.CurrentUser.Nazwisko))

    ' The contact phone comes from the company configuration, not from the user.
    Call SetPoleValue("P_73", ObjApp.Config.FirmaTelefonPod)

    ' The fill date is the user's configured system date, formatted as yyyy-MM-dd text. It
    ' replaces the Now default given to P_74 in PreparePola.
    Call SetPoleValue("P_74", Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd"))

    ' Przelicz runs last, so the summary positions reflect every value written above. Its CRet
    ' result is discarded.
    Call Przelicz()
    ' Errors inside the query or SetPoleValue calls are not captured in this result.
    Return lRet
  End Function

  ''' <summary>
  ''' Builds the form layout. Four tabs are added to zakladki in order: A–B, C, D with E, and F–H.
  ''' Each tab holds sections, and each section holds fields added in display order. Oblicz and
  ''' Przelicz look up fields by the symbols created here, so renaming a symbol or changing a
  ''' field's class breaks those lookups.
  ''' </summary>
  Friend Overrides Function PreparePola() As CRet
    Dim lRet As New CRet
    Dim lZakladka As CZakladkaFormularza = Nothing
    Dim lSekcja As CSekcjaFormularza = Nothing
    Dim lPole As CBasePoleFormularza = Nothing
    ' lSekcjaSpaceLeft indents the stacked fields on the A–B and F–H tabs. col0 and col1 are the
    ' left offsets of the base and tax columns.
    Dim lSekcjaSpaceLeft As Int16 = 40
    Dim col0 As Int16 = 600
    Dim col1 As Int16 = 850

    ' Labels that precede a col0 field are col0 − 80 = 520 wide. Position numbers sit 25 units
    ' left of their field, for example at 600 − 25 = 575.
    Dim lCol0Space As Int16 = 80
    Dim lColXSpace As Int16 = 25

    'AB - B

    lZakladka = New CZakladkaFormularza(Me)
    ' Symbol identifies the tab; Nazwa is its caption.
    lZakladka.Symbol = "AB"
    lZakladka.Nazwa = "A - B"

    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "VAT7"
    lSekcja.Nazwa = "VAT-7"

    ' Label and input fields are separate objects. The label is added first, so it appears on its
    ' own row above the field.
    lPole = New CPoleFormularzaLabel("L_1", "1. Identyfikator podatkowy NIP podatnika")
    lSekcja.Pola.Add(lPole)

    ' The NIP field allows at most 10 characters in a 120-wide box.
    lPole = New CPoleFormularzaText("P_1", "")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.Width = 120
    lPole.MaxLenght = 10
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_4", "4. Miesiąc")
    lSekcja.Pola.Add(lPole)
    ' The month field starts at 0 and displays with the "00" format, for example 3 as "03". It
    ' accepts at most 2 characters.
    lPole = New CPoleFormularzaIntText("P_4", 0, "00")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.Width = 20
    lPole.MaxLenght = 2
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_5", "5. Rok")
    lSekcja.Pola.Add(lPole)
    ' The year field starts at 0, uses the "0000" format and accepts 4 characters.
    lPole = New CPoleFormularzaIntText("P_5", 0, "0000")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.Width = 40
    lPole.MaxLenght = 4
    lSekcja.Pola.Add(lPole)

    ' A section becomes visible only once it is added to the tab's Sekcje list.
    lZakladka.Sekcje.Add(lSekcja)

    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "A"
    lSekcja.Nazwa = "A. MIEJSCE I CEL SKLADANIA DEKLARACJI"

    lPole = New CPoleFormularzaLabel("L_6", "6. Urząd skarbowy")
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaText("P_6", "")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.MaxLenght = 255
    lPole.Width = 700
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_7", "7. Cel złożenia formularza")
    lSekcja.Pola.Add(lPole)

    ' The last argument, "P_7", links this option to P_7_2 under one group symbol. Initial
    ' submission starts as Yes and correction starts as No.
    lPole = New CPoleFormularzaYesNo("P_7_1", CApp.YesNo.Yes, "7.1. złozenie deklaracji", "P_7")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_7_2", CApp.YesNo.No, "7.2. korekta deklaracji", "P_7")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "B"
    lSekcja.Nazwa = "B. DANE IDENTYFIKACYJNE PODATNIKA"

    lPole = New CPoleFormularzaLabel("L_8", "8. Rodzaj podatnika")
    lSekcja.Pola.Add(lPole)

    ' P_8_1 and P_8_2 share the group "P_8". The non-natural-person option starts selected.
    lPole = New CPoleFormularzaYesNo("P_8_1", CApp.YesNo.Yes, "8.1. podatnik niebędący osobą fizyczną", "P_8")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_8_2", CApp.YesNo.No, "8.2. osoba fizyczna", "P_8")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_9", "9. Nazwa pełna, REGON* / Nazwisko, pierwsze imię, data urodzenia**")
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaText("P_9", "")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.MaxLenght = 255
    lPole.Width = 700
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    ' The A–B tab is complete and is registered with the form.
    zakladki.Add(lZakladka)

    'C - C

    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "C"
    ' The leading spaces in Nazwa pad the short caption.
    lZakladka.Nazwa = "    C"

    '#####################   C.ROZLICZENIE PODATKU NALEZNEGO   ################################
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "C"
    lSekcja.Nazwa = "C. ROZLICZENIE PODATKU NALEŻNEGO"
    '################   kwota podstawy i kwota podatku należnego   ########################################

    lPole = New CPoleFormularzaLabel("L_C_K1", "Podst. opod. w zł")
    ' These column headers start a new row. The second header sets NewRow False, which places it
    ' on the same row at col1.
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaLabel("L_C_K2", "Podatek nal. w zł")
    ' NewRow False keeps the item on the current row. Every field after a descriptive label uses
    ' it, so label, number and value share one line.
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)
    '################   nr poz. z vat - 7 i pole   ########################################
    lPole = New CPoleFormularzaLabel("L_C_1", "1. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku")
    ' Turning off AutoSize with a fixed 30-high, 520-wide box lets long position descriptions wrap
    ' instead of running under the number column.
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_10", "10.")
    lPole.NewRow = False
    ' Each number label is placed 25 units left of its value field, at col0 − lColXSpace.
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' Base and tax fields start at 0 and use the "### ### ##0" pattern, which groups digits by
    ' thousands.
    lPole = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_2", "2. Dostawa towarów oraz świadczenie usług poza terytorium kraju")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_11", "11.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_2A", "2a. w tym świadczenie usług, októrych mowa w art 100, ust. 1 pkt 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    ' Sub-items such as 2a are indented by lSekcjaSpaceLeft to show they are part of the item
    ' above.
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_12", "12.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' Oblicz writes the services amount here that it also adds into P_11. Przelicz leaves this
    ' field out of P_40.
    lPole = New CPoleFormularzaDec("P_12", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_3", "3. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_13", "13.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)


    lPole = New CPoleFormularzaLabel("L_C_3A", "3a. w tym dostawa towarów, októrej mowa w art 129 ustawy")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_14", "14.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_14 is never written by Oblicz. It keeps whatever the user or Fill puts in it, and it is
    ' not summed into P_40.
    lPole = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)


    lPole = New CPoleFormularzaLabel("L_C_4", "4. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_15", "15.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    ' On rows with a tax column, the second number label and field go to col1, 850, on the same
    ' row as the base.
    lPole = New CPoleFormularzaLabel("L_16", "16.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_5", "5. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_17", "17.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_18", "18.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_6", "6. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_19", "19.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_20", "20.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_7", "7. Wewnątrzwspólnotowa dostawa towarów")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_21", "21.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_8", "8. Eksport towarów")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_22", "22.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_9", "9. Wewnątrzwspólnotowe nabycie towarów")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_23", "23.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_24", "24.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_10", "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_25", "25.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_26", "26.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_11", "11. Import usług z wyłączeniem usług nabywanych przez podatników..., do których stosuje się art. 28b")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_27", "27.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_28", "28.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_12", "12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_29", "29.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_30", "30.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_13", "13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_31", "31.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)


    lPole = New CPoleFormularzaLabel("L_C_14", "14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_32", "32.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_33", "33.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_15", "15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_34", "34.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_35", "35.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_16", "16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
    lPole.AutoSize = False
    ' Rows with a tax column only use a wider label, col1 − 80 = 770, because nothing sits at
    ' col0.
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_36", "36.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_36", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_17", "17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_37", "37.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_18", "18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_38", "38.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_38", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_C_19", "19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_39", "39.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_39", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)


    ' This label lists the sums that Przelicz computes for P_40 and P_41.
    lPole = New CPoleFormularzaLabel("L_C_RAZEM", "Razem: (Poz.40=suma kwot z poz. 10,11,13,15,17,19,21,22,23,25,27,29,31,32 i 34; Poz. 41= suma kwot z poz. 16,18,20,24,26,28,30,33,35,36 i 37 pomniejszona o kwotę z poz. 38 i 39)")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_40", "40.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
    ' P_40 is disabled, like every position that Przelicz writes (41, 51, 54, 56, 57 and 61).
    ' Their values come only from recalculation.
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_41", "41.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    zakladki.Add(lZakladka)


    'D - D

    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "D"
    lZakladka.Nazwa = "    D"

    '#####################   D.ROZLICZENIE PODATKU NALICZONEGO   ################################
    lSekcja = Nothing
    ' Section "D" holds no fields and serves as a heading before the D.1–D.3 sections on the same
    ' tab.
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "D"
    lSekcja.Nazwa = "D. ROZLICZENIE PODATKU NALICZONEGO"

    lZakladka.Sekcje.Add(lSekcja)

    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "D1"
    lSekcja.Nazwa = "D.1. PRZENIESIENIA"

    '################   kwota do odliczenia   ########################################
    lPole = New CPoleFormularzaLabel("L_D1_K2", "Podatek do odl. w zł")
    ' The first item in D.1 uses NewRow False with no preceding field, so it starts the section's
    ' first row at col1.
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_D1_1", "Kwota nadwyżki z poprzedniej deklaracji. Kwota z poz. 'Kwota do przeniesienia na następny okres rozliczeniowy' z poprzedniej deklaracji lub wynikająca z decyzji.")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_42", "42.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_42 stays editable. Oblicz sets it to 0, and Przelicz adds whatever it holds into P_51.
    lPole = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "D2"
    lSekcja.Nazwa = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"

    '################   kwota netto i kwota podatku naliczonego   ########################################

    lPole = New CPoleFormularzaLabel("L_D2_K1", "Wart. netto w zł")
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_D2_K2", "Podatek nal. w zł")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_D2_1", "Nabycie towarów i usług zaliczanych u podatnika do środków trwałych")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_43", "43.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_43 and P_45 hold net values that Oblicz fills. P_44 and P_46, beside them, hold the tax
    ' that feeds P_51.
    lPole = New CPoleFormularzaDec("P_43", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_44", "44.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_D2_2", "Nabycie towarów i usług pozostałych")
    lPole.AutoSize = False
    lPole.Width = col0 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_45", "45.")
    lPole.NewRow = False
    lPole.SpaceLeft = col0 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_45", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col0
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_46", "46.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "D3"
    lSekcja.Nazwa = "D.3. PODATEK NALICZONY - DO ODLICZENIA (w zł)"

    '################   kwota netto i kwota podatku naliczonego   ########################################

    lPole = New CPoleFormularzaLabel("L_D3_1", "Korekta podatku naliczonego od nabycia środków trwałych.")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_47", "47.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_47", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)


    lPole = New CPoleFormularzaLabel("L_D3_2", "Korekta podatku naliczonego od pozostałych nabyć.")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_48", "48.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_48", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_D3_3", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 1 ustawy")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_49", "49.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_49", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_D3_4", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_50", "50.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_50", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    ' vbCrLf breaks the label text across lines inside the fixed-size box.
    lPole = New CPoleFormularzaLabel("L_D3_5", "Razem kwota podatku naliczonego do odliczenia" & vbCrLf & "Należy wpisać sumę kwot z poz. 42,44,46,47,48,49,50")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_51", "51.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_51 is disabled because Przelicz writes it from positions 42, 44 and 46–50.
    lPole = New CPoleFormularzaDec("P_51", 0, "### ### ##0")
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    'E - OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "E"
    lSekcja.Nazwa = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"

    ' The rules in this label are not enforced in code. Przelicz subtracts whatever P_52 holds.
    lPole = New CPoleFormularzaLabel("L_E_1", "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym " & vbCrLf & "Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51" & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)


    lPole = New CPoleFormularzaLabel("L_52", "52.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_52 and P_53 are entered by the user. Przelicz subtracts them only in the branch where P_41
    ' exceeds P_51.
    lPole = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)


    lPole = New CPoleFormularzaLabel("L_E_2", "Kwota podatku objęta zaniechaniem poboru." & vbCrLf & "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52" & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)


    lPole = New CPoleFormularzaLabel("L_53", "53.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_E_3", "Kwota podatku podlegającego wpłacie do urzędu skarbowego)" & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0, wówczas poz. 54= poz. 41 - poz. 51 - poz. 52 - poz. 53, w przeciwnym wypadku należy wpisać 0")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)


    lPole = New CPoleFormularzaLabel("L_54", "54.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_54 is filled by Przelicz, either with the payable amount or with 0.
    lPole = New CPoleFormularzaDec("P_54", 0, "### ### ##0")
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_E_4", "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_55", "55.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_55 is user-entered. Przelicz adds it to P_56 only when P_51 − P_41 >= 0.
    lPole = New CPoleFormularzaDec("P_55", 0, "### ### ##0")
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_E_5", "Nadwyżka podatku naliczonego nad należnym." & vbCrLf & "Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0, wówczas poz. 56= poz. 51 - poz. 41 + poz. 55, w przeciwnym wypadku należy wpisać 0")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_56", "56.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_56 holds Przelicz's surplus result, or 0 when output tax is larger.
    lPole = New CPoleFormularzaDec("P_56", 0, "### ### ##0")
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_E_6", "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_57", "57.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_57 is disabled. Przelicz computes it as the sum of P_58, P_59 and P_60.
    lPole = New CPoleFormularzaDec("P_57", 0, "### ### ##0")
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_E_7", "w tym kwota do zwrotu")
    ' This row uses literal offsets instead of the column constants, so the three term headers
    ' line up with their fields at 250, 450 and 700.
    lPole.SpaceLeft = 40
    lSekcja.Pola.Add(lPole)

    ' Each term header sits 25 units left of its field below, for example 250 − 25 = 225.
    lPole = New CPoleFormularzaLabel("L_58", "58. W term. 25 dni")
    lPole.NewRow = False
    lPole.SpaceLeft = 250 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_59", "59. W term. 60 dni")
    lPole.NewRow = False
    lPole.SpaceLeft = 450 - lColXSpace
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_60", "60. W term. 180 dni")
    lPole.NewRow = False
    lPole.SpaceLeft = 700 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' NewRow True starts a fresh row below the headers. The other two term fields follow on that
    ' same row.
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
    lPole.SpaceLeft = 700
    lSekcja.Pola.Add(lPole)


    lPole = New CPoleFormularzaLabel("L_E_8", "Kwota do przeniesienia na następny okres rozliczeniowy" & vbCrLf & "Od kwoty z poz. 56 należy odjąć kwotę z poz. 57")
    lPole.AutoSize = False
    lPole.Width = col1 - lCol0Space
    ' The carry-forward label uses an offset of 45, not lSekcjaSpaceLeft.
    lPole.SpaceLeft = 45
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_61", "61.")
    lPole.NewRow = False
    lPole.SpaceLeft = col1 - lColXSpace
    lSekcja.Pola.Add(lPole)

    ' P_61 is disabled. Przelicz writes it as P_56 − P_57, or as 0 when there is no surplus.
    lPole = New CPoleFormularzaDec("P_61", 0, "### ### ##0")
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = col1
    lSekcja.Pola.Add(lPole)


    lZakladka.Sekcje.Add(lSekcja)

    zakladki.Add(lZakladka)


    'F - H
    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "FH"
    lZakladka.Nazwa = "   F - H   "

    'F - INFORMACJE DODATKOWE
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "F"
    lSekcja.Nazwa = "F. INFORMACJE DODATKOWE"

    lPole = New CPoleFormularzaLabel("L_F_1", "Podatnik wykonywał w okresie rozliczeniowym" & vbCrLf & "czynności, o których mowa w (zaznaczyć wł. kwadraty)")
    lPole.AutoSize = False
    lPole.Width = 150
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)

    ' An empty group symbol leaves each of these F checkboxes independent, so any combination can
    ' be marked. All start as No.
    lPole = New CPoleFormularzaYesNo("P_62", CApp.YesNo.No, "art. 119 ustawy", "")
    lPole.NewRow = False
    lPole.SpaceLeft = 200
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_63", CApp.YesNo.No, "art. 120 ust. 4 lub 5 ustawy", "")
    lPole.NewRow = False
    lPole.SpaceLeft = 330
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_64", CApp.YesNo.No, "art. 122 ustawy", "")
    lPole.NewRow = False
    lPole.SpaceLeft = 550
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_65", CApp.YesNo.No, "art. 136 ustawy", "")
    lPole.NewRow = False
    lPole.SpaceLeft = 700
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    'G - INFORMACJA O ZAŁĄCZNIKACH
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "G"
    lSekcja.Nazwa = "G. INFORMACJA O ZAŁĄCZNIKACH"

    lPole = New CPoleFormularzaLabel("L_G", "Do niniejszej deklaracji dołączono (zaznaczyć właściwy kwadrat)")
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_66", "66. Wniosek o zwrot podatku")
    lSekcja.Pola.Add(lPole)

    ' Options 1 and 2 share the group "P_66", and "nie" starts selected. Items 67 and 68 follow
    ' the same pattern.
    lPole = New CPoleFormularzaYesNo("P_66_1", CApp.YesNo.No, "1. tak", "P_66")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_66_2", CApp.YesNo.Yes, "2. nie", "P_66")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)
    '#########################################################################################
    lPole = New CPoleFormularzaLabel("L_67", "67. Wniosek o przyspieszenie terminu zwrotu podatku")
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_67_1", CApp.YesNo.No, "1. tak", "P_67")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_67_2", CApp.YesNo.Yes, "2. nie", "P_67")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)

    '#########################################################################################
    lPole = New CPoleFormularzaLabel("L_68", "68. Zawiadomienie o skorygowaniu podstawy opodatkowania oraz kwoty podatku należnego (VAT-ZD)")
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_68_1", CApp.YesNo.No, "1. tak", "P_68")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaYesNo("P_68_2", CApp.YesNo.Yes, "2. nie", "P_68")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)
    '#########################################################################################
    lPole = New CPoleFormularzaLabel("L_69", "69. Jeżeli w poz. 68 zaznaczono kwadrat nr 1, należy podać liczbę załączników VAT-ZD")
    lSekcja.Pola.Add(lPole)

    ' P_69 is a plain integer field starting at 0, limited to 2 characters. Nothing links it to
    ' the P_68 choice.
    lPole = New CPoleFormularzaInt("P_69", 0, "0")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.MaxLenght = 2
    lPole.Width = 30
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    'H - OŚWIADCZENIE PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "H"
    lSekcja.Nazwa = "H. OŚWIADCZENIE PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"

    lPole = New CPoleFormularzaLabel("L_70", "70. Imię")
    lSekcja.Pola.Add(lPole)

    ' Oblicz fills name and surname from the current user. The signature field P_72 is never
    ' filled by code.
    lPole = New CPoleFormularzaText("P_70", "")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.MaxLenght = 50
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_71", "71. Nazwisko")
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaText("P_71", "")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.MaxLenght = 50
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_72", "72. Podpis podatnika lub osoby reprezentującej podatnika")
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaText("P_72", "")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.MaxLenght = 50
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_73", "73. Telefon kontaktowy")
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaText("P_73", "")
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lPole.MaxLenght = 50
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)

    lPole = New CPoleFormularzaLabel("L_74", "74. Data wypełnienia")
    lSekcja.Pola.Add(lPole)

    ' The date field defaults to the moment the layout is built. Oblicz later replaces it with the
    ' configured system date.
    lPole = New CPoleFormularzaDate("P_74", Now)
    lPole.SpaceLeft = lSekcjaSpaceLeft
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    ' The F–H tab is registered last, so it appears after D.
    zakladki.Add(lZakladka)

    ' The result is returned without any error being set.
    Return lRet
  End Function

End Class

'----------------------------------------------------------------------
'######################################################################
'---------------------------  END OF FILE  ----------------------------
'######################################################################
