''' <summary>
''' Defines the quarterly VAT-7K(14) declaration form as a CBaseFormularz subclass whose whole state
''' is a set of named fields. PreparePola creates the tabs, sections and fields. Oblicz fills them
''' from company configuration, the current user and sums of VAT documents for the period, then
''' calls Przelicz, which derives the totals from values already stored. GetAsXmlDocument reads the
''' fields back into an XML declaration. Every method after PreparePola finds fields by name through
''' GetPole, SetPoleValue and GetPoleXmlValue, so PreparePola's fields must exist first, and a
''' renamed field has to be renamed in all four methods.
''' </summary>
Public Class CVat7K_14
   Inherits CBaseFormularz

  ''' <summary>
  ''' Sets the identity that every instance shares: display symbol, type and subtype codes, a
  ''' quarterly period type and the report name. Both other constructors chain here through
  ''' Me.New(), so these values are in place before a database handle is stored or Fill runs.
  ''' </summary>
  Friend Sub New()
    MyBase.New()

    ' The symbol is fixed text and is not read back anywhere in this class. The XML header writes
    ' its own codes separately.
    mvarSymbol = "VAT-7K(14)"

    mvarTyp = eTyp.Vat7
    mvarSubTyp = eSubTyp.Vat_7_K_14
    ' A quarterly period is why Oblicz maps only the months 3, 6, 9 and 12 to a quarter number in
    ' P_4.
    mvarTypOkresu = eTypOkresu.Kwartal

    ' Report name kept in the base field; ReportObject below still returns Nothing for this form.
    mvarReportName = "Vat_7K_14"

    ' Nazwa is the long display name, set through the property rather than the mvar field used for
    ' the values above.
    Me.Nazwa = "VAT-7K(14) Deklaracja dla podatku od towarów i usług"

  End Sub

  ''' <summary>
  ''' Builds the form bound to the given database object. Nothing is loaded; only Db is assigned,
  ''' after the base setup from the parameterless constructor.
  ''' </summary>
  Friend Sub New(ByVal lObjDb As CDb)
    Me.New()

    ' Assigned after Me.New() so that the symbol, type and period values already exist when the
    ' handle is attached.
    Me.Db = lObjDb
  End Sub

  ''' <summary>
  ''' Builds the form and, for a positive id, hands the id to Fill. An id of zero or below skips
  ''' Fill and leaves a form with only the constructor defaults.
  ''' </summary>
  Friend Sub New(ByVal lInt32Id As Int32)
    Me.New()

    ' The test is strictly greater than zero, so 0 and negative ids behave the same way.
    If lInt32Id > 0 Then
      Call Fill(lInt32Id)
    End If
  End Sub


  ''' <summary>
  ''' Returns Nothing for this form, so any caller of ReportObject gets no report object and must
  ''' cope with a null result.
  ''' </summary>
  Friend Overrides Function ReportObject() As CBaseReport
    Return Nothing
  End Function

  ''' <summary>
  ''' Derives the totals P_40, P_41, P_51, P_54, P_56, P_57 and P_62 from the values already stored
  ''' in the fields. Each GetPole result is cast to CPoleFormularzaDec, so every name read here must
  ''' be built as a CPoleFormularzaDec in PreparePola, or CType throws. The three sums come first
  ''' because the branches below read P_41 and P_51 back from the fields. Within the branches, P_56
  ''' is set before the test that reads it.
  ''' </summary>
  Friend Overrides Function Przelicz() As CRet
    ' lRet is created and returned untouched, with nothing below marking a failure. The P_40 sum
    ' holds net amounts only and leaves out the "w tym" sub-rows P_12 and P_14. P_41 adds tax
    ' amounts and then subtracts P_38 and P_39. P_51 starts from the carried surplus P_42.
    ' Example: P_16 = 50, P_18 = 80, P_20 = 2300, P_38 = 30, the rest 0, gives P_41 = 2400.
    Dim lRet As New CRet

    'Sxz
    Call SetPoleValue("P_40",
                      CType(GetPole("P_10"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_11"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_13"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_15"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_17"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_19"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_21"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_22"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_23"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_25"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_27"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_29"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_31"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_32"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_34"), CPoleFormularzaDec).Value)

    'Sxz
    Call SetPoleValue("P_41",
                      CType(GetPole("P_16"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_18"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_20"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_24"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_26"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_28"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_30"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_33"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_35"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_36"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_37"), CPoleFormularzaDec).Value -
                      CType(GetPole("P_38"), CPoleFormularzaDec).Value -
                      CType(GetPole("P_39"), CPoleFormularzaDec).Value)

    'Sxm
    Call SetPoleValue("P_51",
                      CType(GetPole("P_42"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_44"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_46"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_47"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_48"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_49"), CPoleFormularzaDec).Value +
                      CType(GetPole("P_50"), CPoleFormularzaDec).Value)


    ' Payable tax. Only a strictly positive P_41 minus P_51 makes P_54 that difference reduced by
    ' P_52 and P_53. Example: P_41 = 5000, P_51 = 3000, P_52 = 200, P_53 = 100 gives P_54 = 1700.
    ' With P_51 = 5000 the difference is 0, so P_54 is set to 0.
    If CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value > 0 Then
      ' P_41 and P_51 are read again from the fields, so the values stored by the sums above are
      ' the ones used here.
      Call SetPoleValue("P_54", CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_52"), CPoleFormularzaDec).Value - CType(GetPole("P_53"), CPoleFormularzaDec).Value)
    Else
      ' The equal case lands here too and gives 0. The P_56 test below uses >= and therefore also
      ' handles it.
      Call SetPoleValue("P_54", 0)
    End If

    ' Surplus. Because of >=, when P_41 equals P_51 both results are set: P_54 as 0 and P_56 as
    ' P_55 alone. Example: P_41 = 3000, P_51 = 4000, P_55 = 100 gives P_56 = 1100, and the test
    ' above gives P_54 = 0.
    If CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value >= 0 Then
      ' P_55 is added only in this branch. When tax due exceeds tax to deduct, P_55 affects
      ' neither P_54 nor P_56.
      Call SetPoleValue("P_56", CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value + CType(GetPole("P_55"), CPoleFormularzaDec).Value)
    Else
      ' P_56 = 0 here also decides the refund test below, which then zeroes P_57 and P_62.
      Call SetPoleValue("P_56", 0)
    End If

    ' The refund split applies only to a positive surplus. Otherwise P_57 and P_62 are both forced
    ' to 0, whatever P_58 to P_61 hold.
    If CType(GetPole("P_56"), CPoleFormularzaDec).Value > 0 Then
      ' P_57 is the sum of the four refund-term fields the user types. P_57 itself is disabled in
      ' PreparePola, so this is its only source.
      Call SetPoleValue("P_57", CType(GetPole("P_58"), CPoleFormularzaDec).Value + CType(GetPole("P_59"), CPoleFormularzaDec).Value + CType(GetPole("P_60"), CPoleFormularzaDec).Value + CType(GetPole("P_61"), CPoleFormularzaDec).Value)
      ' P_62 takes the remainder of the surplus, not an entered value. Example: P_56 = 1000, P_58
      ' = 200, P_59 = 300, P_60 = 0, P_61 = 0 gives P_57 = 500 and P_62 = 500. If P_58 to P_61 add
      ' up to more than P_56, P_62 comes out negative, because nothing clamps it.
      Call SetPoleValue("P_62", CType(GetPole("P_56"), CPoleFormularzaDec).Value - CType(GetPole("P_57"), CPoleFormularzaDec).Value)
    Else
      ' Both are cleared together. The XML export writes P_57 and the refund-term fields only when
      ' P_57 is not "0", so a form with no surplus drops that block.
      Call SetPoleValue("P_57", 0)
      Call SetPoleValue("P_62", 0)
    End If

    ' Callers get this CRet; Oblicz ignores it.
    Return lRet
  End Function

  ''' <summary>
  ''' Refills the form from outside data and then recalculates. Header fields come from
  ''' ObjApp.Config and the period. Each sales row comes from one GetWrSprzDokumentyVat call, each
  ''' purchase row from two GetWrZakDokumentyVat calls added together, and each correction row from
  ''' GetWrInneDokumentyVat. Any earlier value in an automatically filled field is overwritten.
  ''' Fields this method never sets, such as P_14, P_52, P_53, P_55 and P_58 to P_61, keep what they
  ''' held.
  ''' </summary>
  Friend Overrides Function Oblicz() As CRet
    Dim lRet As New CRet

    ' lDecNetto and lDecPodatek are shared by every query below. Each call's results are read
    ' straight after it, so a row must be written before the next call reuses these variables.
    Dim lDecNetto As Decimal = 0
    Dim lDecPodatek As Decimal = 0

    ' Accumulators for the purchase rows that combine two document categories. They are reset to 0
    ' before each pair.
    Dim lDecNettoNabycie As Decimal = 0
    Dim lDecPodatekNabycie As Decimal = 0

    'Pierwsze strony. -------------------------------------------------------------------------------------

    'Nip
    Call SetPoleValue("P_1", ObjApp.Config.FirmaNip)

    'Kwartal
    Select Case OkresDo.Miesiac
      ' Only the closing month of a quarter maps to a quarter number. Example: a period ending in
      ' September writes "3". Any other month matches no Case, so P_4 keeps its previous value,
      ' which is 0 on a freshly prepared form.
      Case 3
        Call SetPoleValue("P_4", "1")
      Case 6
        Call SetPoleValue("P_4", "2")
      Case 9
        Call SetPoleValue("P_4", "3")
      Case 12
        ' The quarter is written as text into an integer field; GetAsXmlDocument later exports it
        ' as Kwartal.
        Call SetPoleValue("P_4", "4")
    End Select

    'Rok
    Call SetPoleValue("P_5", OkresDo.Rok)

    'Urzad skarbowy
    Call SetPoleValue("P_6", UCase(ObjApp.Config.FirmaUrzadSkarbowy))


    'Razem
    Call SetPoleValue("P_9", UCase(ObjApp.Config.FirmaNazwa) & ", " & UCase(ObjApp.Config.FirmaRegon))


    '###########################################################################################################################SPRZEDAZ##########
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
    ' Exempt domestic sales: the same category and rate pair (0, 0) as P_13, but with
    ' eTypPtu.Zwolnione instead of Opodatkowane. Format with "0" turns the net amount into a
    ' whole-number string before it is stored.
    Call SetPoleValue("P_10", Format(lDecNetto, "0")) 'sxz

    'Dostawa towarów oraz świadczenie usług poza terytorium kraju
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, Nothing)
    ' The rounded text is turned back into a Decimal with PVToDecimal because P_11 is built by
    ' adding two amounts. A + between two strings would join the texts instead of adding them.
    Dim I_11Base As Decimal = PVToDecimal(Format(lDecNetto, "0"), 2)
    'w tym
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, Nothing)
    ' The "w tym" part, art. 100 services, is queried on its own category with -1 for both rate
    ' arguments.
    Dim I_11A0na100 As Decimal = PVToDecimal(Format(lDecNetto, "0"), 2)

    ' P_11 is the sum of the two queries and P_12 repeats the second one, so P_12 is always
    ' contained in P_11. Example: 10 000 from the abroad query and 2 500 from the art. 100 query
    ' give P_11 = 12 500 and P_12 = 2 500. Przelicz adds only P_11 to P_40, so the 2 500 is
    ' counted once.
    Call SetPoleValue("P_11", I_11Base + I_11A0na100)
    Call SetPoleValue("P_12", I_11A0na100)

    'Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
    ' 0% domestic sales. The rate pair 0, 0 and eTypPtu.Opodatkowane separate this row from P_10
    ' and from the 5%, 8% and 23% rows, which pass 3 and 5, 7 and 8, and 22 and 23.
    Call SetPoleValue("P_13", Format(lDecNetto, "0")) 'sxz

    'Dostawa towarów 5%
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 3, 5, Nothing)
    ' In rows with two columns, net goes to the first field of the pair and tax to the second,
    ' here P_15 and P_16. Przelicz adds the first to P_40 and the second to P_41.
    Call SetPoleValue("P_15", Format(lDecNetto, "0")) 'sxz
    Call SetPoleValue("P_16", Format(lDecPodatek, "0")) 'sxm

    'Dostawa towarów 7 albo 8%
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, Nothing)
    ' 7 or 8 percent band, stored the same way as the 5% row.
    Call SetPoleValue("P_17", Format(lDecNetto, "0")) 'sxz
    Call SetPoleValue("P_18", Format(lDecPodatek, "0")) 'sxm

    'Dostawa towarów 22 albo 23%
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, Nothing)
    ' 22 or 23 percent band. Like the other domestic rows, it queries SprzedazTowUslKraj with only
    ' the rate pair changed.
    Call SetPoleValue("P_19", Format(lDecNetto, "0")) 'sxz
    Call SetPoleValue("P_20", Format(lDecPodatek, "0")) 'sxm

    'Wewnątrzwspólnotowa dostawa towarów
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, Nothing)
    ' Intra-community supply, and export after it, store net only, because these rows have no tax
    ' field in PreparePola.
    Call SetPoleValue("P_21", Format(lDecNetto, "0")) 'sxz

    'Eksport towarów
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, Nothing)
    ' From here the sales categories pass eTypPtu.Any and -1, -1, so the category alone selects
    ' the documents.
    Call SetPoleValue("P_22", Format(lDecNetto, "0")) 'sxz

    'Wewnątrzwspólnotowe nabycie towarów
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, Nothing)
    ' Intra-community acquisition fills both columns. P_24 is the tax amount that the label of
    ' P_38 refers back to.
    Call SetPoleValue("P_23", Format(lDecNetto, "0")) 'sxz
    Call SetPoleValue("P_24", Format(lDecPodatek, "0")) 'sxm

    'Import towarów
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, Nothing)
    ' Import of goods: net to P_25, tax to P_26.
    Call SetPoleValue("P_25", Format(lDecNetto, "0")) 'sxz
    Call SetPoleValue("P_26", Format(lDecPodatek, "0")) 'sxm

    'Import usług
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, Nothing)
    ' Import of services other than the art. 28b ones: P_27 and P_28.
    Call SetPoleValue("P_27", Format(lDecNetto, "0")) 'sxz
    Call SetPoleValue("P_28", Format(lDecPodatek, "0")) 'sxm

    'Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, Nothing)
    ' Art. 28b services: P_29 and P_30. Both go into the Przelicz totals.
    Call SetPoleValue("P_29", Format(lDecNetto, "0")) 'sxz
    Call SetPoleValue("P_30", Format(lDecPodatek, "0")) 'sxm

    'Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, -1, -1, Nothing)
    ' Seller-side reverse-charge supplies store only net in P_31. P_32 to P_35 follow with the
    ' buyer-side categories, which fill both columns.
    Call SetPoleValue("P_31", Format(lDecNetto, "0")) 'sxz

    'Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, Nothing)
    ' Buyer-side art. 17 pkt 5 supplies. Net in P_32 and tax in P_33, so here the even field holds
    ' the net amount.
    Call SetPoleValue("P_32", Format(lDecNetto, "0")) 'sxz
    Call SetPoleValue("P_33", Format(lDecPodatek, "0")) 'sxm

    'Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, -1, -1, Nothing)
    ' Buyer-side art. 17 pkt 7 or 8 supplies. Net in P_34 and tax in P_35, both summed in
    ' Przelicz.
    Call SetPoleValue("P_34", Format(lDecNetto, "0")) 'sxz
    Call SetPoleValue("P_35", Format(lDecPodatek, "0")) 'sxm

    'Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)
    ' Only tax is stored for the stock-count row; the net amount returned by this call is not
    ' used.
    Call SetPoleValue("P_36", Format(lDecPodatek, "0")) 'sxm


    'Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)
    ' Cash-register refund, again tax only. P_37 adds to P_41 rather than reducing it.
    Call SetPoleValue("P_37", Format(lDecPodatek, "0")) 'sxm

    'Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy
    'Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy
    Call GetWrSprzDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)

    ' P_38 takes the tax from the query above. P_39 is reset to 0 and can only be typed into the
    ' field. Przelicz subtracts each of them from P_41.
    Call SetPoleValue("P_38", Format(lDecPodatek, "0")) 'sxm
    ' Format(0, "0") gives the text "0", the same shape as the computed rows.
    Call SetPoleValue("P_39", Format(0, "0")) 'sxm

    ' P_42, the surplus carried from the previous declaration, is reset to 0 on every run of
    ' Oblicz, and Przelicz then adds this value into P_51.
    Call SetPoleValue("P_42", Format(0, "0")) 'sxm - Kwota podatku należnego - do przeniesienia na następny okres rozliczeniowy.

    '###########################################################################################################################ZAKUPY############
    lDecNettoNabycie = 0
    ' Fixed-asset purchases combine two categories, and each call's net and tax are added to the
    ' accumulators. Example: 1 000 net and 230 tax from the first call plus 500 and 115 from the
    ' second give P_43 = 1 500 and P_44 = 345.
    lDecPodatekNabycie = 0
    '43, 44
    Call GetWrZakDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
    lDecNettoNabycie += lDecNetto
    ' The accumulators hold full precision; rounding happens only when the totals are formatted.
    lDecPodatekNabycie += lDecPodatek
    Call GetWrZakDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
    lDecNettoNabycie += lDecNetto
    lDecPodatekNabycie += lDecPodatek
    ' Because Format runs after the sum, two fractional amounts can round differently from their
    ' rounded parts. Example: 10.4 + 10.4 gives 21 here, not 20.
    Call SetPoleValue("P_43", Format(lDecNettoNabycie, "0")) 'sxz
    Call SetPoleValue("P_44", Format(lDecPodatekNabycie, "0")) 'sxm

    '45,46
    lDecNettoNabycie = 0
    ' Reset before the second pair. Without it, P_45 and P_46 would also contain the fixed-asset
    ' amounts.
    lDecPodatekNabycie = 0

    '"Nabycie towarów i usług pozostałych"
    Call GetWrZakDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
    lDecNettoNabycie += lDecNetto
    lDecPodatekNabycie += lDecPodatek
    Call GetWrZakDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
    lDecNettoNabycie += lDecNetto
    lDecPodatekNabycie += lDecPodatek
    ' Other purchases: P_45 is shown only, while P_46 is added into P_51 by Przelicz.
    Call SetPoleValue("P_45", Format(lDecNettoNabycie, "0")) 'sxz
    Call SetPoleValue("P_46", Format(lDecPodatekNabycie, "0")) 'sxm

    '"Korekta podatku naliczonego od nabycia środków trwałych."
    Call GetWrInneDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
    ' Corrections come from GetWrInneDokumentyVat and store only the tax amount. P_47 to P_50 all
    ' feed P_51.
    Call SetPoleValue("P_47", Format(lDecPodatek, "0")) 'sxm

    '"Korekta podatku naliczonego od pozostałych nabyć."
    Call GetWrInneDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
    ' Correction on other purchases, tax only.
    Call SetPoleValue("P_48", Format(lDecPodatek, "0")) 'sxm

    '"Korekta podatku naliczonego,o której mowa w art. 89b ust. 1 ustawy"
    Call GetWrInneDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
    ' Art. 89b ust. 1 correction. The value is stored as returned, including its sign.
    Call SetPoleValue("P_49", Format(lDecPodatek, "0")) 'sxm

    '"Korekta podatku naliczonego,o której mowa w art. 89b ust. 4 ustawy",
    Call GetWrInneDokumentyVat(lDecNetto, lDecPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
    ' Art. 89b ust. 4 correction, the last input of the P_51 sum.
    Call SetPoleValue("P_50", Format(lDecPodatek, "0")) 'sxm


    'FH--------------------------------------------------------------------------------------
    Call SetPoleValue("P_69", BylMpp())

    ' P_69 just above takes whatever BylMpp returns, and the export writes P_69 only when its
    ' value reads as "1". Names here are upper-cased like the header fields.
    Call SetPoleValue("P_71", UCase(ObjApp.CurrentUser.Imie))
    Call SetPoleValue("P_72", UCase(ObjApp.CurrentUser.Nazwisko))
    ' E-mail and phone are copied from configuration as they are, without upper-casing.
    Call SetPoleValue("P_73", ObjApp.Config.FirmaEMail)
    Call SetPoleValue("P_74", ObjApp.Config.FirmaTelefonPod)
    ' P_75 receives today's date as yyyy-MM-dd text, replacing the date the field was created with
    ' in PreparePola.
    Call SetPoleValue("P_75", Format(Now, "yyyy-MM-dd"))

    'Przeliczenie
    Call Przelicz()

    ' Przelicz's CRet is discarded, and this method returns its own fresh one.
    Return lRet
  End Function

  ''' <summary>
  ''' Builds the whole field tree: four tabs (A-B, C, D, F-H), each holding sections, each holding
  ''' an ordered list of labels and fields. The order of Pola.Add calls is layout order; NewRow =
  ''' False puts an item on the same row as the one before, at its SpaceLeft offset. Every amount is
  ''' a CPoleFormularzaDec with format "### ### ##0", which the casts in Przelicz depend on. Each
  ''' number label shares its suffix with its field, as L_16 beside P_16.
  ''' </summary>
  Friend Overrides Function PreparePola() As CRet
    Dim lRet As New CRet

    Dim lZakladka As CZakladkaFormularza = Nothing
    Dim lSekcja As CSekcjaFormularza = Nothing
    Dim lPoleFormularza As CBasePoleFormularza = Nothing

    ' Layout constants. 40 indents a field under its label. 600 and 850 are the left edges of the
    ' net and tax columns. 80 is kept free between a row's description and its column. 25 is the
    ' room before a field for its number label. Example: the 5% row's tax has label "16." at 850 -
    ' 25 = 825 and field P_16 at 850, while the description is 600 - 80 = 520 wide.
    Dim lAlignSpaceLeft As Int16 = 40
    Dim lWidthStrB As Int16 = 600
    Dim lWidthStrD As Int16 = 850
    Dim lWidthLabelInTable As Int16 = 80
    Dim lSpaceForNumber As Int16 = 25

    'Początek. ------------------------------------------------------------------

    lZakladka = New CZakladkaFormularza(Me)
    ' Tabs and sections are built, filled and then added to their parent. Setting lSekcja to
    ' Nothing afterwards only clears the local; the section stays in the parent's list.
    lZakladka.Symbol = "AB"
    lZakladka.Nazwa = "A - B"

    'Naglowek
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "VAT7"
    ' Header section holding NIP, quarter and year, the three values Oblicz fills first.
    lSekcja.Nazwa = "VAT-7"

    lPoleFormularza = New CPoleFormularzaLabel("L_1", "1. Identyfikator podatkowy NIP podatnika")
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_1 receives the NIP from configuration in Oblicz, and the XML export writes it as NIP;
    ' MaxLenght caps typed input at 10 characters.
    lPoleFormularza = New CPoleFormularzaText("P_1", "")  'sxz
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.Width = 120
    lPoleFormularza.MaxLenght = 10
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_4", "4. Kwartał")
    lSekcja.Pola.Add(lPoleFormularza)

    ' Integer field, format "0", one character wide: room for the quarter numbers 1 to 4 that
    ' Oblicz writes.
    lPoleFormularza = New CPoleFormularzaIntText("P_4", 0, "0")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.Width = 20
    lPoleFormularza.MaxLenght = 1
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_5", "5. Rok")
    lSekcja.Pola.Add(lPoleFormularza)

    ' Four-digit year from OkresDo.Rok, exported as Rok.
    lPoleFormularza = New CPoleFormularzaIntText("P_5", 0, "0000")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.Width = 40
    lPoleFormularza.MaxLenght = 4
    lSekcja.Pola.Add(lPoleFormularza)

    ' The header section is added to the A-B tab before sections A and B, so it shows first.
    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    'Sekcja A.
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "A"
    lSekcja.Nazwa = "A. MIEJSCE I CEL SKLADANIA DEKLARACJI"

    lPoleFormularza = New CPoleFormularzaLabel("L_6", "6. Urząd skarbowy")
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_6 holds the office name in upper case. The XML uses a separate code from configuration,
    ' not this text.
    lPoleFormularza = New CPoleFormularzaText("P_6", "")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.MaxLenght = 255
    lPoleFormularza.Width = 700
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_7", "7. Cel złożenia formularza")
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_7_1 and P_7_2 share the last argument "P_7" and start as Yes and No. GetAsXmlDocument
    ' reads only P_7_1: Yes gives CelZlozenia 1, anything else 2.
    lPoleFormularza = New CPoleFormularzaYesNo("P_7_1", CApp.YesNo.Yes, "7.1. złozenie deklaracji", "P_7")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaYesNo("P_7_2", CApp.YesNo.No, "7.2. korekta deklaracji", "P_7")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing


    'Sekcja B.
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "B"
    lSekcja.Nazwa = "B. DANE IDENTYFIKACYJNE PODATNIKA"

    lPoleFormularza = New CPoleFormularzaLabel("L_8", "8. Rodzaj podatnika")
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_8_1 and P_8_2 share the group name "P_8", with P_8_1 starting as Yes.
    lPoleFormularza = New CPoleFormularzaYesNo("P_8_1", CApp.YesNo.Yes, "8.1. podatnik niebędący osobą fizyczną", "P_8")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaYesNo("P_8_2", CApp.YesNo.No, "8.2. osoba fizyczna", "P_8")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_9", "9. Nazwa pełna, REGON* / Nazwisko, pierwsze imię, data urodzenia**") 'sxz
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_9 holds name and REGON joined with ", " by Oblicz and is exported as PelnaNazwa.
    lPoleFormularza = New CPoleFormularzaText("P_9", "")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.MaxLenght = 255
    lPoleFormularza.Width = 700
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    ' First tab done. Tabs are added to Zakladki in the order they should appear.
    Me.Zakladki.Add(lZakladka)

    'Koniec. ------------------------------------------------------------------

    'Poczatek C ------------------------------------------------------------------
    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "C"
    lZakladka.Nazwa = "    C"

    'Sekcja C.
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "C"
    lSekcja.Nazwa = "C. ROZLICZENIE PODATKU NALEŻNEGO"

    ' Column headers. The net header at 600 starts a row, and the tax header at 850 stays on that
    ' row because its NewRow is False.
    lPoleFormularza = New CPoleFormularzaLabel("L_C_K1", "Podst. opod. w zł") 'sxz
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_K2", "Podatek nal. w zł")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    ' Pattern repeated for every row of section C: a description label 520 wide and 30 high that
    ' starts a new row, its number label at 575, and the field at 600. Rows with tax add a number
    ' label at 825 and a field at 850.
    lPoleFormularza = New CPoleFormularzaLabel("L_C_1", "1. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_10", "10.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' Starts at 0; Oblicz overwrites it with the query result.
    lPoleFormularza = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_2", "2. Dostawa towarów oraz świadczenie usług poza terytorium kraju")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_11", "11.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    'w tym
    lPoleFormularza = New CPoleFormularzaLabel("L_C_2A", "2a. w tym świadczenie usług, októrych mowa w art 100, ust. 1 pkt 4 ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_12", "12.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_12", 0, "### ### ##0") 'sxz
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_3", "3. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_13", "13.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    'w tym
    lPoleFormularza = New CPoleFormularzaLabel("L_C_3A", "3a. w tym dostawa towarów, októrej mowa w art 129 ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_14", "14.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_14 is filled only by hand. Przelicz leaves it out of P_40, and the XML export writes it as
    ' entered.
    lPoleFormularza = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_4", "4. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_15", "15.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_16", "16.") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' Tax column field. Przelicz reads it as a Decimal when summing P_41.
    lPoleFormularza = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_5", "5. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_17", "17.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_18", "18.") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_6", "6. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_19", "19.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_20", "20.") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    ' Rows without tax stop after the net field, so the next description starts a new row.
    lPoleFormularza = New CPoleFormularzaLabel("L_C_7", "7. Wewnątrzwspólnotowa dostawa towarów")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_21", "21.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_8", "8. Eksport towarów")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_22", "22.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_9", "9. Wewnątrzwspólnotowe nabycie towarów")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_23", "23.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_24", "24.") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_10", "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_25", "25.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_26", "26.") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_11", "11. Import usług z wyłączeniem usług nabywanych przez podatników..., do których stosuje się art. 28b")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_27", "27.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_28", "28.") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    ' Indented like the "w tym" rows, though P_29 is summed into P_40 on its own.
    lPoleFormularza = New CPoleFormularzaLabel("L_C_12", "12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_29", "29.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_30", "30.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_13", "13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_31", "31.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_32 and P_34 are indented sub-rows, and both are added to P_40.
    lPoleFormularza = New CPoleFormularzaLabel("L_C_14", "14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_32", "32.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_33", "33.") ''sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_15", "15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_34", "34.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_35", "35.") ''sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    ' From here the rows have tax only, so descriptions are 850 - 80 = 770 wide and no field sits
    ' in the net column.
    lPoleFormularza = New CPoleFormularzaLabel("L_C_16", "16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_36", "36.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_36", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_17", "17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_37", "37.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_18", "18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_38", "38.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_38", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_C_19", "19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_39", "39.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_39", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    ' Totals row. The label text spells out the same sums that Przelicz computes for P_40 and
    ' P_41.
    lPoleFormularza = New CPoleFormularzaLabel("L_C_RAZEM", "Razem: (Poz.40=suma kwot z poz. 10,11,13,15,17,19,21,22,23,25,27,29,31,32 i 34; Poz. 41= suma kwot z poz. 16,18,20,24,26,28,30,33,35,36 i 37 pomniejszona o kwotę z poz. 38 i 39)")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_40", "40.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
    ' Disabled, like every field Przelicz writes (P_40, P_41, P_51, P_54, P_56, P_57, P_62); the
    ' inputs it reads stay enabled.
    lPoleFormularza.Enabled = False 'sxz
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_41", "41.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
    lPoleFormularza.Enabled = False 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    ' Second tab, C, done; D follows.
    Me.Zakladki.Add(lZakladka)

    'Koniec. ------------------------------------------------------------------

    'Początek D (D.1, D.2, D.3). ------------------------------------------------------------------
    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "D"
    lZakladka.Nazwa = "    D"

    ' Section D carries only the heading. D.1, D.2 and D.3 follow as separate sections on the same
    ' tab.
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "D"
    lSekcja.Nazwa = "D. ROZLICZENIE PODATKU NALICZONEGO"

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    'D.1 =============================================================================================
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "D1"
    lSekcja.Nazwa = "D.1. PRZENIESIENIA"

    ' D.1 has only a tax column, so only the header at 850 is added.
    lPoleFormularza = New CPoleFormularzaLabel("L_D1_K2", "Podatek do odl. w zł") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_D1_1", "Kwota nadwyżki z poprzedniej deklaracji. Kwota z poz. 'Kwota do przeniesienia na następny okres rozliczeniowy' z poprzedniej deklaracji lub wynikająca z decyzji.") 'sxm
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_42", "42.") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_42 can be typed in, but Oblicz resets it to 0 on each run, and Przelicz adds it to P_51.
    lPoleFormularza = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    'D.2 =============================================================================================
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "D2"
    lSekcja.Nazwa = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"

    lPoleFormularza = New CPoleFormularzaLabel("L_D2_K1", "Wart. netto w zł") 'sxz
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_D2_K2", "Podatek nal. w zł") ''sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_D2_1", "Nabycie towarów i usług zaliczanych u podatnika do środków trwałych")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_43", "43.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_43/P_44 and P_45/P_46 hold the two-category purchase sums from Oblicz. Only the tax fields
    ' P_44 and P_46 go into P_51.
    lPoleFormularza = New CPoleFormularzaDec("P_43", 0, "### ### ##0") 'sxz
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_44", "44.") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_D2_2", "Nabycie towarów i usług pozostałych")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrB - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_45", "45.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_45", 0, "### ### ##0") 'sxz
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrB
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_46", "46.") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    'D.3 =============================================================================================
    lSekcja = New CSekcjaFormularza(Me)
    ' D.3 rows are tax-only corrections, laid out like the tax-only rows of section C.
    lSekcja.Symbol = "D3"
    lSekcja.Nazwa = "D.3. PODATEK NALICZONY - DO ODLICZENIA (w zł)"

    lPoleFormularza = New CPoleFormularzaLabel("L_D3_1", "Korekta podatku naliczonego od nabycia środków trwałych.")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_47", "47.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_47", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_D3_2", "Korekta podatku naliczonego od pozostałych nabyć.")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_48", "48.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_48", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_D3_3", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 1 ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_49", "49.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_49", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_D3_4", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 4 ustawy")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_50", "50.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_50", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    ' The label's list of positions (42, 44, 46, 47, 48, 49, 50) is exactly what Przelicz adds
    ' into P_51.
    lPoleFormularza = New CPoleFormularzaLabel("L_D3_5", "Razem kwota podatku naliczonego do odliczenia" & vbNewLine & "Należy wpisać sumę kwot z poz. 42,44,46,47,48,49,50")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_51", "51.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_51", 0, "### ### ##0") 'sxm
    ' Disabled, so the value shown is always the Przelicz result.
    lPoleFormularza.Enabled = False
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    'Px_E =============================================================================================
    lSekcja = New CSekcjaFormularza(Me)
    ' Section E stays on tab D and holds the inputs and results of the payable or refund
    ' calculation.
    lSekcja.Symbol = "E"
    lSekcja.Nazwa = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"

    lPoleFormularza = New CPoleFormularzaLabel("L_E_1", "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym " & vbNewLine & "Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51" & vbNewLine & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_52", "52.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_52 and P_53 are typed in. Przelicz subtracts them only when P_41 exceeds P_51.
    lPoleFormularza = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_E_2", "Kwota podatku objęta zaniechaniem poboru." & vbNewLine & "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52" & vbNewLine & "Jeżeli różnica kwot pomiędzy poz. 41 i 51 pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_53", "53.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_E_3", "Kwota podatku podlegającego wpłacie do urzędu skarbowego)" &
                                                        vbNewLine &
                                                        "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0, wówczas poz. 54= poz. 41 - poz. 51 - poz. 52 - poz. 53, w przeciwnym wypadku należy wpisać 0")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_54", "54.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' Disabled result of the first branch in Przelicz.
    lPoleFormularza = New CPoleFormularzaDec("P_54", 0, "### ### ##0") 'sxm
    lPoleFormularza.Enabled = False
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_E_4", "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_55", "55.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_55 is typed in and enters only P_56, and only when P_51 is at least P_41.
    lPoleFormularza = New CPoleFormularzaDec("P_55", 0, "### ### ##0")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_E_5", "Nadwyżka podatku naliczonego nad należnym." & vbNewLine & "Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0, wówczas poz. 56= poz. 51 - poz. 41 + poz. 55, w przeciwnym wypadku należy wpisać 0")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_56", "56.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' Disabled result of the second branch in Przelicz. A positive value turns on the refund split
    ' into P_57 and P_62.
    lPoleFormularza = New CPoleFormularzaDec("P_56", 0, "### ### ##0") 'sxm
    lPoleFormularza.Enabled = False
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_E_6", "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_57", "57.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' Disabled; Przelicz sets it to the sum of P_58 to P_61, or 0 without a surplus.
    lPoleFormularza = New CPoleFormularzaDec("P_57", 0, "### ### ##0") 'sxm
    lPoleFormularza.Enabled = False
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_E_7", "w tym kwota do zwrotu")
    lPoleFormularza.SpaceLeft = 40
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_58", "58. na rachunek VAT")
    lPoleFormularza.NewRow = False
    ' Refund-term labels sit at 225, 425, 675 and 875 (each field's x minus 25), and the fields go
    ' on the next row at 250, 450, 700 and 900, so each label starts just left of its field.
    lPoleFormularza.SpaceLeft = 250 - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_59", "59. W term. 25 dni")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 450 - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_60", "60. W term. 60 dni")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 700 - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_61", "61. W term. 180 dni")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 900 - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' NewRow True starts the input row under the four labels. The following three fields stay on
    ' it.
    lPoleFormularza = New CPoleFormularzaDec("P_58", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = True
    lPoleFormularza.SpaceLeft = 250
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_59", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 450
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaDec("P_60", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 700
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_61 is entered by hand, and Przelicz counts it in P_57.
    lPoleFormularza = New CPoleFormularzaDec("P_61", 0, "### ### ##0") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 900
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_E_8", "Kwota do przeniesienia na następny okres rozliczeniowy" & vbNewLine & "Od kwoty z poz. 56 należy odjąć kwotę z poz. 57")
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = lWidthStrD - lWidthLabelInTable
    lPoleFormularza.SpaceLeft = 45
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_62", "62.")
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD - lSpaceForNumber
    lSekcja.Pola.Add(lPoleFormularza)

    ' Disabled; Przelicz sets it to P_56 minus P_57, or 0 without a surplus.
    lPoleFormularza = New CPoleFormularzaDec("P_62", 0, "### ### ##0") 'sxm
    lPoleFormularza.Enabled = False
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = lWidthStrD
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing
    ' Tab D holds D, D.1, D.2, D.3 and E.
    Me.Zakladki.Add(lZakladka)

    'Koniec. ------------------------------------------------------------------

    'Zakladka FH.
    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "FH"
    lZakladka.Nazwa = "   F - H   "

    'Sekcja F.
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "F"
    lSekcja.Nazwa = "F. INFORMACJE DODATKOWE"

    ' The label is 150 wide, so the four checkboxes on its row start at 200 and move right.
    lPoleFormularza = New CPoleFormularzaLabel("L_F_1", "Podatnik wykonywał w okresie rozliczeniowym" & vbNewLine & "czynności, o których mowa w (zaznaczyć wł. kwadraty)") 'sxm
    lPoleFormularza.AutoSize = False
    lPoleFormularza.Width = 150
    lPoleFormularza.Height = 30
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_63 to P_69 pass an empty group name, unlike the paired P_7, P_8 and P_70 boxes. The XML
    ' export writes each one only when its value reads "1".
    lPoleFormularza = New CPoleFormularzaYesNo("P_63", CApp.YesNo.No, "art. 119 ustawy", "") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 200
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaYesNo("P_64", CApp.YesNo.No, "art. 120 ust. 4 lub 5 ustawy", "") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 330
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaYesNo("P_65", CApp.YesNo.No, "art. 122 ustawy", "") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 550
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaYesNo("P_66", CApp.YesNo.No, "art. 136 ustawy", "") 'sxm
    lPoleFormularza.NewRow = False
    lPoleFormularza.SpaceLeft = 700
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaYesNo("P_67", CApp.YesNo.No, "67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy", "") 'sxm
    lPoleFormularza.NewRow = True
    lPoleFormularza.SpaceLeft = 200
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_68 controls the export of P_58: GetAsXmlDocument writes P_58, and P_68 with it, only when
    ' P_58 is not "0" and P_68 reads "1".
    lPoleFormularza = New CPoleFormularzaYesNo("P_68", CApp.YesNo.No, "68. Podatnik wnioskuje o zwrot podatku na rachunek VAT (wyk. w poz. 58)", "") 'sxm
    lPoleFormularza.NewRow = True
    lPoleFormularza.SpaceLeft = 200
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_69 is set by Oblicz from BylMpp; the other boxes in this section keep whatever the user
    ' sets.
    lPoleFormularza = New CPoleFormularzaYesNo("P_69", CApp.YesNo.No, "69. Podatnik wystawił w okresie rozliczeniowym fakturę, októrej mowa w art. 106e ust. 1 pkt 18a ustawy", "") 'sxm+
    lPoleFormularza.NewRow = True
    lPoleFormularza.SpaceLeft = 200
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    'Px_G =============================================================================================
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "G"
    lSekcja.Nazwa = "G. INFORMACJA O ZAŁĄCZNIKU"

    lPoleFormularza = New CPoleFormularzaLabel("L_G", "Do niniejszej deklaracji dołączono (zaznaczyć właściwy kwadrat)")
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_70", "70. Zawiadomienie o skorygowaniu podstawy opodatkowania oraz kwoty podatku należnego (VAT-ZD)")
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_70_1 (tak) starts as No and P_70_2 (nie) as Yes. The export writes element P_70 with 1
    ' only when P_70_1 reads "1", and writes no P_70 element otherwise.
    lPoleFormularza = New CPoleFormularzaYesNo("P_70_1", CApp.YesNo.No, "1. tak", "P_70")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaYesNo("P_70_2", CApp.YesNo.Yes, "2. nie", "P_70")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    'Px_H =============================================================================================
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "H"
    lSekcja.Nazwa = "H. DANE KONTAKTOWE PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"

    lPoleFormularza = New CPoleFormularzaLabel("L_71", "71. Imię")
    lSekcja.Pola.Add(lPoleFormularza)

    ' P_71 and P_72 receive the current user's first name and surname in upper case from Oblicz.
    lPoleFormularza = New CPoleFormularzaText("P_71", "") 'sxm
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.MaxLenght = 50
    lPoleFormularza.Width = 120
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_72", "72. Nazwisko")
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaText("P_72", "") 'sxm
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.MaxLenght = 50
    lPoleFormularza.Width = 120
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_73", "73. Adres e-mail")
    lSekcja.Pola.Add(lPoleFormularza)

    ' E-mail, phone and date are the contact fields the XML export writes, as P_73 to P_75.
    lPoleFormularza = New CPoleFormularzaText("P_73", "")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.MaxLenght = 100
    lPoleFormularza.Width = 300
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_74", "74. Telefon kontaktowy")
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaText("P_74", "")
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lPoleFormularza.MaxLenght = 50
    lPoleFormularza.Width = 120
    lSekcja.Pola.Add(lPoleFormularza)

    lPoleFormularza = New CPoleFormularzaLabel("L_75", "75. Data wypełnienia")
    lSekcja.Pola.Add(lPoleFormularza)

    ' Date field seeded with the current time. Oblicz later stores the date as yyyy-MM-dd text.
    lPoleFormularza = New CPoleFormularzaDate("P_75", Now)
    lPoleFormularza.SpaceLeft = lAlignSpaceLeft
    lSekcja.Pola.Add(lPoleFormularza)

    lZakladka.Sekcje.Add(lSekcja)
    lSekcja = Nothing

    ' The last of the four tabs is added. The returned CRet is a fresh one, with nothing set on it
    ' here.
    Me.Zakladki.Add(lZakladka)

    Return lRet
  End Function

  ''' <summary>
  ''' Returns True unconditionally for this form type.
  ''' </summary>
  Public Overrides Function AllowExportAsXmlFile() As Boolean
    Return True
  End Function

  ''' <summary>
  ''' Builds the XML declaration from current field values without calling Przelicz, so totals go
  ''' out as last computed. The root Deklaracja receives Naglowek, Podmiot1, PozycjeSzczegolowe and
  ''' Pouczenia. AppendChild adds at the end, so the order of calls is the order of elements. Tests
  ''' compare the text GetPoleXmlValue returns, so they rely on it giving exactly "0" for a zero
  ''' amount and "1" for a ticked box.
  ''' </summary>
  Protected Overrides Function GetAsXmlDocument() As Xml.XmlDocument
    'https://www.podatki.gov.pl/media/snvnrutj/vat-7k-20-08-2021.pdf
    Dim lXmlDoc As New Xml.XmlDocument
    'Create XML declaration

    Dim XmlDec As Xml.XmlDeclaration = lXmlDoc.CreateXmlDeclaration("1.0", "UTF-8", "")
    'Append the XML declaration to the XmlDocument object
    lXmlDoc.AppendChild(XmlDec)

    ' The root and all children are created by name only, and the namespace declarations are added
    ' as attributes on the root.
    Dim lXmlElRoot As Xml.XmlElement = lXmlDoc.CreateElement("Deklaracja") 'pkw - nie dotyczy vat-7
    lXmlDoc.AppendChild(lXmlElRoot)

    lXmlElRoot.SetAttribute("xmlns", "http://crd.gov.pl/wzor/2019/11/08/8838/")
    lXmlElRoot.SetAttribute("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2018/08/24/eD/DefinicjeTypy/")
    lXmlElRoot.SetAttribute("xmlns:tns", "http://crd.gov.pl/wzor/2019/11/08/8838/")
    lXmlElRoot.SetAttribute("xmlns:vzd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2019/02/07/eD/VATZD/")
    lXmlElRoot.SetAttribute("xmlns:zzu", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2018/08/24/eD/ORDZU/")
    lXmlElRoot.SetAttribute("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")

    ' Naglowek collects the form code, variant, purpose, year, quarter and office code, in that
    ' order.
    Dim lXmlElHead As Xml.XmlElement = CType(lXmlElRoot.AppendChild(lXmlDoc.CreateElement("Naglowek")), Xml.XmlElement)

    ' SetAttribute replaces an attribute of the same name, so setting rodzajZobowiazania twice
    ' leaves a single attribute with the value "Z".
    Dim lXmlEl As Xml.XmlElement = CType(lXmlElHead.AppendChild(lXmlDoc.CreateElement("KodFormularza")), Xml.XmlElement)
    lXmlEl.InnerText = "VAT-7K"
    lXmlEl.SetAttribute("kodPodatku", "VAT")
    lXmlEl.SetAttribute("kodSystemowy", "VAT-7K (14)")
    lXmlEl.SetAttribute("rodzajZobowiazania", "Z")
    lXmlEl.SetAttribute("wersjaSchemy", "1-0E")
    lXmlEl.SetAttribute("rodzajZobowiazania", "Z")

    lXmlEl = CType(lXmlElHead.AppendChild(lXmlDoc.CreateElement("WariantFormularza")), Xml.XmlElement)
    lXmlEl.InnerText = "14"

    lXmlEl = CType(lXmlElHead.AppendChild(lXmlDoc.CreateElement("CelZlozenia")), Xml.XmlElement)
    lXmlEl.SetAttribute("poz", "P_7")
    ' CelZlozenia comes from P_7_1 alone: Yes gives 1, and any other value gives 2, whatever P_7_2
    ' holds.
    If CType(Me.GetPole("P_7_1"), CPoleFormularzaYesNo).Value = CApp.YesNo.Yes Then
      lXmlEl.InnerText = "1"
    Else
      lXmlEl.InnerText = "2"
    End If

    lXmlEl = CType(lXmlElHead.AppendChild(lXmlDoc.CreateElement("Rok")), Xml.XmlElement)
    ' Rok and Kwartal copy the text of P_5 and P_4. A quarter that Oblicz left at 0 goes out as
    ' that text.
    lXmlEl.InnerText = GetPoleXmlValue("P_5", eXmlFormat.XmlNone)

    lXmlEl = CType(lXmlElHead.AppendChild(lXmlDoc.CreateElement("Kwartal")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_4", eXmlFormat.XmlNone)

    lXmlEl = CType(lXmlElHead.AppendChild(lXmlDoc.CreateElement("KodUrzedu")), Xml.XmlElement)
    ' KodUrzedu is read from configuration directly, not from P_6, which holds the office name.
    lXmlEl.InnerText = ObjApp.Config.FirmaUrzadSkarbowyKod

    ' Podmiot1 uses the OsobaNiefizyczna layout, with NIP from P_1 and PelnaNazwa from P_9.
    Dim lXmlElPodmiot1 As Xml.XmlElement = CType(lXmlElRoot.AppendChild(lXmlDoc.CreateElement("Podmiot1")), Xml.XmlElement)
    lXmlElPodmiot1.SetAttribute("rola", "Podatnik")
    Dim lXmlElOsoba As Xml.XmlElement = CType(lXmlElPodmiot1.AppendChild(lXmlDoc.CreateElement("OsobaNiefizyczna")), Xml.XmlElement)
    lXmlEl = CType(lXmlElOsoba.AppendChild(lXmlDoc.CreateElement("NIP")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_1", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElOsoba.AppendChild(lXmlDoc.CreateElement("PelnaNazwa")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_9", eXmlFormat.XmlNone)

    ' P_10 to P_56 are written unconditionally and in numeric order, including zeros and the
    ' computed totals.
    Dim lXmlElPozycje As Xml.XmlElement = CType(lXmlElRoot.AppendChild(lXmlDoc.CreateElement("PozycjeSzczegolowe")), Xml.XmlElement)

    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_10")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_10", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_11")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_11", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_12")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_12", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_13")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_13", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_14")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_14", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_15")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_15", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_16")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_16", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_17")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_17", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_18")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_18", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_19")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_19", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_20")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_20", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_21")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_21", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_22")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_22", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_23")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_23", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_24")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_24", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_25")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_25", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_26")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_26", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_27")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_27", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_28")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_28", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_29")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_29", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_30")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_30", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_31")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_31", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_32")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_32", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_33")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_33", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_34")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_34", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_35")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_35", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_36")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_36", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_37")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_37", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_38")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_38", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_39")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_39", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_40")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_40", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_41")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_41", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_42")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_42", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_43")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_43", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_44")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_44", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_45")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_45", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_46")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_46", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_47")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_47", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_48")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_48", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_49")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_49", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_50")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_50", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_51")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_51", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_52")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_52", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_53")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_53", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_54")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_54", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_55")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_55", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_56")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_56", eXmlFormat.XmlNone)

    ' The refund block is written only when P_57 is not "0". Inside it, at most one refund-term
    ' field follows, chosen in the order P_58, P_59, P_60, P_61. Example: P_57 = 500 with P_58 =
    ' 0, P_59 = 300, P_60 = 200 writes P_57 and P_59 only. P_58 = 200 with P_68 unticked falls
    ' through to test P_59.
    If GetPoleXmlValue("P_57", eXmlFormat.XmlNone) <> "0" Then
      lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_57")), Xml.XmlElement)
      lXmlEl.InnerText = GetPoleXmlValue("P_57", eXmlFormat.XmlNone)
      'jeżeli P_58 <> 0 oraz P68=1, to P_58
      'jeżeli P_59 <> 0, to P_59
      'jeżeli P_60 <> 0, to P_60
      'jeżeli P_61 <> 0, to P_61
      If GetPoleXmlValue("P_58", eXmlFormat.XmlNone) <> "0" And GetPoleXmlValue("P_68", eXmlFormat.XmlNone) = "1" Then
        ' When P_58 is chosen, P_68 with 1 is written straight after it, ahead of P_62. This is
        ' the only place P_68 appears in the output.
        lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_58")), Xml.XmlElement)
        lXmlEl.InnerText = GetPoleXmlValue("P_58", eXmlFormat.XmlNone)
        lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_68")), Xml.XmlElement)
        lXmlEl.InnerText = "1"
      ElseIf GetPoleXmlValue("P_59", eXmlFormat.XmlNone) <> "0" Then
        lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_59")), Xml.XmlElement)
        lXmlEl.InnerText = GetPoleXmlValue("P_59", eXmlFormat.XmlNone)
      ElseIf GetPoleXmlValue("P_60", eXmlFormat.XmlNone) <> "0" Then
        lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_60")), Xml.XmlElement)
        lXmlEl.InnerText = GetPoleXmlValue("P_60", eXmlFormat.XmlNone)
      ElseIf GetPoleXmlValue("P_61", eXmlFormat.XmlNone) <> "0" Then
        lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_61")), Xml.XmlElement)
        lXmlEl.InnerText = GetPoleXmlValue("P_61", eXmlFormat.XmlNone)
      End If
    End If

    ' Written even when zero. The value is the one Przelicz last stored in the field.
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_62")), Xml.XmlElement)
    ' Written after the refund block, so P_62 follows P_57 to P_61 when they are present.
    lXmlEl.InnerText = GetPoleXmlValue("P_62", eXmlFormat.XmlNone)
    ' Flags P_63 to P_67 and P_69 are written as 1 only when ticked; an unticked box adds no
    ' element.
    If GetPoleXmlValue("P_63", eXmlFormat.XmlNone) = "1" Then
      lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_63")), Xml.XmlElement)
      lXmlEl.InnerText = "1"
    End If
    If GetPoleXmlValue("P_64", eXmlFormat.XmlNone) = "1" Then
      lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_64")), Xml.XmlElement)
      lXmlEl.InnerText = "1"
    End If
    If GetPoleXmlValue("P_65", eXmlFormat.XmlNone) = "1" Then
      lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_65")), Xml.XmlElement)
      lXmlEl.InnerText = "1"
    End If
    If GetPoleXmlValue("P_66", eXmlFormat.XmlNone) = "1" Then
      lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_66")), Xml.XmlElement)
      lXmlEl.InnerText = "1"
    End If
    If GetPoleXmlValue("P_67", eXmlFormat.XmlNone) = "1" Then
      lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_67")), Xml.XmlElement)
      lXmlEl.InnerText = "1"
    End If
    If GetPoleXmlValue("P_69", eXmlFormat.XmlNone) = "1" Then
      lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_69")), Xml.XmlElement)
      lXmlEl.InnerText = "1"
    End If
    ' Maps the pair P_70_1/P_70_2 onto one element: present with 1 for tak, absent for nie.
    If GetPoleXmlValue("P_70_1", eXmlFormat.XmlNone) = "1" Then
      lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_70")), Xml.XmlElement)
      lXmlEl.InnerText = "1"
    End If

    ' Pouczenia is a child of the root, placed after PozycjeSzczegolowe. The contact elements
    ' below still go into PozycjeSzczegolowe, because they are appended to lXmlElPozycje.
    lXmlEl = CType(lXmlElRoot.AppendChild(lXmlDoc.CreateElement("Pouczenia")), Xml.XmlElement)
    lXmlEl.InnerText = "1"

    ' P_73 to P_75 are copied as text from the fields. P_75 is whatever GetPoleXmlValue gives for
    ' the date field.
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_73")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_73", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_74")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_74", eXmlFormat.XmlNone)
    lXmlEl = CType(lXmlElPozycje.AppendChild(lXmlDoc.CreateElement("P_75")), Xml.XmlElement)
    lXmlEl.InnerText = GetPoleXmlValue("P_75", eXmlFormat.XmlNone)

    ' The caller receives the built XmlDocument; nothing is saved here.
    Return lXmlDoc
  End Function


End Class
