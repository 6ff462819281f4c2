''' <summary>
''' Models the quarterly VAT-7K(12) tax declaration on top of CBaseFormularz. PreparePola builds the
''' screen layout as tabs, sections and named fields. Oblicz fills the input fields from the firm
''' configuration, the current user, the period and the VAT totals of the period's documents.
''' Przelicz then derives the summary positions from the field values. All three methods reach
''' fields only by string names such as "P_40", so every name that Oblicz or Przelicz uses must be
''' created by PreparePola with a matching field type. Oblicz finishes by calling Przelicz, and each
''' position Przelicz writes is created disabled.
''' </summary>
Public Class CVat7K_12
    Inherits CBaseFormularz

    ''' <summary>
    ''' Sets the identity that the other constructors share: the symbol and report name strings, the
    ''' type and subtype enums, and a quarterly period type. The other two constructors call
    ''' Me.New() first, so these values are already set when Db is assigned or Fill runs.
    ''' </summary>
    Friend Sub New()
        mvarSymbol = "VAT-7K(12)"
        mvarTyp = eTyp.Vat7
        mvarSubTyp = eSubTyp.Vat_7_K_12
        ' The quarterly period type matches Oblicz, which turns the closing month of OkresDo into
        ' a quarter number from 1 to 4 instead of writing a month.
        mvarTypOkresu = eTypOkresu.Kwartal
        mvarReportName = "Vat_7K_12"

        Nazwa = "VAT-7K(12) Deklaracja dla podatku od towarów i usług"
    End Sub

    ''' <summary>
    ''' Builds an empty form tied to the given database object. No stored record is loaded, so the
    ''' fields keep the defaults that PreparePola gives them.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb)
        ' The chained call must stay the first statement, because Visual Basic only allows a
        ' constructor call there. It also ensures the form identity is set before Db is assigned.
        Me.New()
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' Loads a stored declaration by id. Fill runs only for a positive id, so passing 0 or a
    ''' negative id gives the same blank form as the parameterless constructor.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()

        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Overrides Function ReportObject() As CBaseReport
        Return Nothing
    End Function

    ''' <summary>
    ''' Recomputes the derived positions 40, 41, 51, 54, 56, 57 and 62 from the current field
    ''' values. It returns a new CRet that no step changes. The blocks must run in this order: 54
    ''' and 56 read 41 and 51 back through GetPole, so those totals must be stored first, and 62
    ''' reads 57 only after 57 has been stored. Every field read here is cast with CType to
    ''' CPoleFormularzaDec, so renaming a field or changing its type in PreparePola breaks this
    ''' method.
    ''' </summary>
    Friend Overrides Function Przelicz() As CRet
        Dim lRet As New CRet

        ' One accumulator is reused for all three sums. It is reset to 0 before each block, so no
        ' total carries into the next one.
        Dim lDecSuma As Decimal = 0.0

        'pozycja 40
        lDecSuma = 0
        ' Position 40 adds only the tax bases from the first amount column. For example, P_10 =
        ' 1000, P_13 = 500, P_19 = 2000 and all others at 0 give P_40 = 3500. P_12 is left out
        ' because Oblicz already folds its amount into P_11, so adding it again would count it
        ' twice.
        lDecSuma += CType(GetPole("P_10"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_11"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_13"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_15"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_17"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_19"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_21"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_22"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_23"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_25"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_27"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_29"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_31"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_32"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_34"), CPoleFormularzaDec).Value
        SetPoleValue("P_40", lDecSuma)

        'pozycja 41
        lDecSuma = 0
        ' Position 41 adds the tax column of the sales rows and then subtracts 38 and 39. For
        ' example, P_20 = 460, P_24 = 100 and P_38 = 100 give P_41 = 460. The two subtractions can
        ' make the result smaller than the sum of the added fields, and negative if they are
        ' larger than it.
        lDecSuma += CType(GetPole("P_16"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_18"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_20"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_24"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_26"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_28"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_30"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_33"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_35"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_36"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_37"), CPoleFormularzaDec).Value
        lDecSuma -= CType(GetPole("P_38"), CPoleFormularzaDec).Value
        lDecSuma -= CType(GetPole("P_39"), CPoleFormularzaDec).Value
        SetPoleValue("P_41", lDecSuma)

        'pozycja 51
        lDecSuma = 0
        ' Position 51 adds the carried-over amount 42, the input tax columns 44 and 46, and the
        ' corrections 47 to 50. This is the same set the L_D3_5 label lists. For example, P_44 =
        ' 230 and P_46 = 115 with the rest at 0 give P_51 = 345.
        lDecSuma += CType(GetPole("P_42"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_44"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_46"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_47"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_48"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_49"), CPoleFormularzaDec).Value
        lDecSuma += CType(GetPole("P_50"), CPoleFormularzaDec).Value
        SetPoleValue("P_51", lDecSuma)

        'pozycja 54
        If CType(GetPole("P_41"), CPoleFormularzaDec).Value - CType(GetPole("P_51"), CPoleFormularzaDec).Value > 0 Then
            ' Runs only when 41 is strictly greater than 51. It then also subtracts the cash
            ' register amount 52 and the abandoned amount 53. For example, 41 = 1000, 51 = 300, 52
            ' = 100 and 53 = 0 give 54 = 600. When 41 equals 51 the difference is 0, which is not
            ' above 0, so the Else branch writes 0.
            SetPoleValue("P_54", CType(GetPole("P_41"), CPoleFormularzaDec).Value _
                         - CType(GetPole("P_51"), CPoleFormularzaDec).Value _
                         - CType(GetPole("P_52"), CPoleFormularzaDec).Value _
                         - CType(GetPole("P_53"), CPoleFormularzaDec).Value)
        Else
            ' Reached when 41 is less than or equal to 51. For example, 41 = 300 and 51 = 500
            ' write 0 here, and the 200 appears in position 56 instead.
            SetPoleValue("P_54", 0)
        End If

        'pozycja 56
        If CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value >= 0 Then
            ' The test is >= 0, so when 41 equals 51 this branch runs together with the 0 branch
            ' of position 54, and 56 becomes just the value of 55. For example, 51 = 500, 41 = 300
            ' and 55 = 50 give 56 = 250.
            SetPoleValue("P_56", CType(GetPole("P_51"), CPoleFormularzaDec).Value - CType(GetPole("P_41"), CPoleFormularzaDec).Value + CType(GetPole("P_55"), CPoleFormularzaDec).Value)
        Else
            ' Reached only when 41 is greater than 51, which is the case where position 54 holds
            ' the payable amount. The value in 55 is not used in that case.
            SetPoleValue("P_56", 0)
        End If

        ' The refund split is computed only when there is a surplus. Otherwise both derived fields
        ' (57 and 62) are forced to 0, whatever was typed into 58 to 61.
        If CType(GetPole("P_56"), CPoleFormularzaDec).Value > 0 Then
            ' P_57 is the sum of the four refund fields the user fills in (58, 59, 60 and 61).
            ' That is why PreparePola creates P_57 disabled.
            SetPoleValue("P_57", CType(GetPole("P_58"), CPoleFormularzaDec).Value + CType(GetPole("P_59"), CPoleFormularzaDec).Value + CType(GetPole("P_60"), CPoleFormularzaDec).Value + CType(GetPole("P_61"), CPoleFormularzaDec).Value)
            ' P_62 reads P_57 back after the previous line stored it, so swapping these two lines
            ' would subtract the old 57. For example, 56 = 250, 58 = 100, 59 = 0, 60 = 50 and 61 =
            ' 0 give 57 = 150 and 62 = 100.
            SetPoleValue("P_62", CType(GetPole("P_56"), CPoleFormularzaDec).Value - CType(GetPole("P_57"), CPoleFormularzaDec).Value)
        Else
            SetPoleValue("P_57", 0)
            SetPoleValue("P_62", 0)
        End If

        ' The CRet returned here is the one created at the start, and none of the steps above
        ' change it.
        Return lRet
    End Function

    ''' <summary>
    ''' Fills the declaration from application state. Header positions come from the firm
    ''' configuration and OkresDo. Sales positions 10 to 38 come from sales VAT totals, purchase
    ''' positions 43 to 46 from purchase totals, corrections 47 to 50 from the other-document
    ''' totals, and the contact data from the current user. Przelicz then derives the sums. Amounts
    ''' are written as whole-number strings made with Format(value, "0"). Values already typed into
    ''' any field written here are replaced on each run.
    ''' </summary>
    Friend Overrides Function Oblicz() As CRet
        Dim lRet As New CRet
        ' These two variables receive the net amount and the tax of each GetWr query and are read
        ' right after that call. Every query reuses them, so a result must be written to a field
        ' or added to an accumulator before the next call.
        Dim lDeczWartNetto As Decimal = 0.0
        Dim lDeczPodatekNalezny As Decimal = 0.0

        ' Accumulators for positions 43 and 44, each built from two purchase categories. They are
        ' reset again just before they are used.
        Dim lDeczWartNetto43 As Decimal = 0.0
        Dim lDeczPodatekNalezny44 As Decimal = 0.0

        ' Accumulators for positions 45 and 46, filled from two other purchase categories in the
        ' same way as 43 and 44.
        Dim lDeczWartNetto45 As Decimal = 0.0
        Dim lDeczPodatekNalezny46 As Decimal = 0.0

        ' P_1 is created with MaxLenght 10, so the configured NIP is written into a field limited
        ' to ten characters.
        SetPoleValue("P_1", torlerel.ObjApp.Config.FirmaNip)

        ' Turns the closing month of the period into the quarter number in P_4: months 3, 6, 9 and
        ' 12 give "1" to "4". For example, a period ending in June writes "2". Any other month
        ' matches no Case, so P_4 keeps its previous value.
        Select Case OkresDo.Miesiac
            Case 3 : SetPoleValue("P_4", "1")
            Case 6 : SetPoleValue("P_4", "2")
            Case 9 : SetPoleValue("P_4", "3")
            Case 12 : SetPoleValue("P_4", "4")
        End Select
        SetPoleValue("P_5", OkresDo.Rok)
        ' The tax office name and the firm name are uppercased with UCase. P_9 joins the firm name
        ' and REGON as "NAME, REGON", in the order the L_9 label gives.
        SetPoleValue("P_6", UCase(ObjApp.Config.FirmaUrzadSkarbowy))
        SetPoleValue("P_9", UCase(ObjApp.Config.FirmaNazwa) & ", " & UCase(ObjApp.Config.FirmaRegon))

        'sprzedaz towarów i uslug na terytorium kraju zwolnione od podatku
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        ' Exempt domestic sales use only the net amount, and the tax returned by the query is not
        ' written. Format(value, "0") rounds to a whole-number string, so 1234.56 becomes "1235".
        SetPoleValue("P_10", Format(lDeczWartNetto, "0"))

        '2 - Dostawa towarów oraz świadczenie usług poza terytorium kraju
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, Nothing)
        ' The outside-country total is rounded, passed through PVToDecimal and kept in a local
        ' instead of being written at once, because P_11 also needs the art. 100 amount from the
        ' next query.
        Dim lDecDlaP_11 As Decimal = PVToDecimal(Format(lDeczWartNetto, "0"), 2)

        '2a - w tym świadczenie usług, o których mowa w art 100, ust. 1 pkt 4 ustawy
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, Nothing)
        Dim lDecDlaP_12 As Decimal = PVToDecimal(Format(lDeczWartNetto, "0"), 2)

        ' P_11 holds both amounts and P_12 repeats the second one, so P_12 is a part of P_11. For
        ' example, 1000 outside the country and 200 of art. 100 services give P_11 = 1200 and P_12
        ' = 200. Przelicz adds only P_11 into position 40, so the 200 is counted once.
        SetPoleValue("P_11", lDecDlaP_11 + lDecDlaP_12)
        SetPoleValue("P_12", lDecDlaP_12)

        '3 - Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, Nothing)
        ' This query differs from the exempt query only in passing eTypPtu.Opodatkowane instead of
        ' Zwolnione. The category and both rate arguments (0, 0) are the same, so the PTU type
        ' alone separates 0% sales from exempt sales.
        SetPoleValue("P_13", Format(lDeczWartNetto, "0"))

        'Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 3, 5, Nothing)
        ' Each rate band fills both columns of its row from one query: the net amount goes to the
        ' odd position and the tax to the even one, here 15 and 16. The 7% or 8% and 22% or 23%
        ' rows below follow the same pattern.
        SetPoleValue("P_15", Format(lDeczWartNetto, "0"))
        SetPoleValue("P_16", Format(lDeczPodatekNalezny, "0"))

        'Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, Nothing)
        ' The rate arguments 7, 8 here and 22, 23 below are the rate pairs named in the comments
        ' above each query.
        SetPoleValue("P_17", Format(lDeczWartNetto, "0"))
        SetPoleValue("P_18", Format(lDeczPodatekNalezny, "0"))

        'Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, Nothing)
        SetPoleValue("P_19", Format(lDeczWartNetto, "0"))
        SetPoleValue("P_20", Format(lDeczPodatekNalezny, "0"))

        'Wewnątrzwspólnotowa dostawa towarów
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, Nothing)
        ' Intra-community supply and the export row after it write only the net amount, which
        ' matches the layout: rows 21 and 22 have no field in the tax column.
        SetPoleValue("P_21", Format(lDeczWartNetto, "0"))

        'Eksport towarów
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, Nothing)
        SetPoleValue("P_22", Format(lDeczWartNetto, "0"))

        'Wewnątrzwspólnotowe nabycie towarów
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, Nothing)
        ' From the acquisition row down to row 15, most queries fill both columns, with the net
        ' amount to the odd position and the tax to the even one. The exception is row 13, which
        ' writes only 31.
        SetPoleValue("P_23", Format(lDeczWartNetto, "0"))
        SetPoleValue("P_24", Format(lDeczPodatekNalezny, "0"))

        '10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, Nothing)
        SetPoleValue("P_25", Format(lDeczWartNetto, "0"))
        SetPoleValue("P_26", Format(lDeczPodatekNalezny, "0"))

        'Import usług z wyłączeniem usług nabywanych przez podatników, do których stosuje się art. 28b ustawy
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, Nothing)
        SetPoleValue("P_27", Format(lDeczWartNetto, "0"))
        SetPoleValue("P_28", Format(lDeczPodatekNalezny, "0"))

        '12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, Nothing)
        ' Both columns come from one query for each import category, so the net amount and the tax
        ' of a row always refer to the same set of documents.
        SetPoleValue("P_29", Format(lDeczWartNetto, "0"))
        SetPoleValue("P_30", Format(lDeczPodatekNalezny, "0"))

        '13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost, -1, -1, Nothing)
        ' Only the net amount is written for 31, which matches the layout: row 13 has no tax
        ' field.
        SetPoleValue("P_31", Format(lDeczWartNetto, "0"))

        '14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, Nothing)
        SetPoleValue("P_32", Format(lDeczWartNetto, "0"))
        SetPoleValue("P_33", Format(lDeczPodatekNalezny, "0"))

        '15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Nab, -1, -1, Nothing)
        SetPoleValue("P_34", Format(lDeczWartNetto, "0"))
        SetPoleValue("P_35", Format(lDeczPodatekNalezny, "0"))

        'Kwota podatku należnego od towarów i usług objętych spisem z natury 
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)
        ' Rows 16 and 17 write only the tax part of their query, because the layout places these
        ' rows only in the tax column.
        SetPoleValue("P_36", Format(lDeczPodatekNalezny, "0"))

        'Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)
        SetPoleValue("P_37", Format(lDeczPodatekNalezny, "0"))

        'Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy 
        GetWrSprzDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)
        ' Position 38 takes only the tax. Positions 39 and 42 after it have no query and get "0"
        ' on every run, so a value typed into 42 before Oblicz is replaced, and Przelicz then
        ' counts 0 for it in position 51.
        SetPoleValue("P_38", Format(lDeczPodatekNalezny, "0"))

        'Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, o których mowa w art. 103 ust. 5a i 5b ustawy
        SetPoleValue("P_39", Format(0, "0"))

        'Kwota nadwyżki z poprzedniej deklaracji
        SetPoleValue("P_42", Format(0, "0"))

        'Nabycie towarów i usług zaliczanych u podatnika do środków trwałych
        lDeczWartNetto43 = 0.0
        ' Both accumulators are reset to 0 here, right before use, so nothing from another block
        ' can leak into positions 43 and 44.
        lDeczPodatekNalezny44 = 0.0
        'Zakup objętymi prawem do odliczenia lub zakup objęty prawem do zwrotu 
        GetWrZakDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
        ' Each query's result is added before the next call overwrites the shared variables. For
        ' example, results of 1000/230 and 500/115 give P_43 = "1500" and P_44 = "345".
        lDeczWartNetto43 += lDeczWartNetto : lDeczPodatekNalezny44 += lDeczPodatekNalezny
        'Zakup pozostałych towarów i usług objętych prawem do odliczenia lub zakup z prawem do zwrotu
        GetWrZakDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
        lDeczWartNetto43 += lDeczWartNetto : lDeczPodatekNalezny44 += lDeczPodatekNalezny

        ' Unlike the sales rows, rounding is applied once to the sum. For example, two amounts of
        ' 10.4 give "21" here, while two sales rows would show 10 each and add up to 20 in
        ' position 40.
        SetPoleValue("P_43", Format(lDeczWartNetto43, "0"))
        SetPoleValue("P_44", Format(lDeczPodatekNalezny44, "0"))

        'Nabycie pozostałych towarów i usług
        lDeczWartNetto45 = 0.0
        ' Same reset-then-sum pattern as 43 and 44, using the two purchase categories for other
        ' goods and services.
        lDeczPodatekNalezny46 = 0.0
        'Zakup objętymi prawem do odliczenia lub zakup objęty prawem do zwrotu 
        GetWrZakDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
        lDeczWartNetto45 += lDeczWartNetto : lDeczPodatekNalezny46 += lDeczPodatekNalezny
        'Zakup pozostałych towarów i usług objętych prawem do odliczenia lub zakup z prawem do zwrotu
        GetWrZakDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
        lDeczWartNetto45 += lDeczWartNetto : lDeczPodatekNalezny46 += lDeczPodatekNalezny

        SetPoleValue("P_45", Format(lDeczWartNetto45, "0"))
        SetPoleValue("P_46", Format(lDeczPodatekNalezny46, "0"))

        'Korekta podatku naliczonego od nabycia środków trwałych
        GetWrInneDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
        ' Corrections 47 to 50 come from the other-document register. Only the tax part is
        ' written, and the net amount returned by each of these queries is not used.
        SetPoleValue("P_47", Format(lDeczPodatekNalezny, "0"))

        'Korekta podatku naliczonego od pozostałych nabyć.
        GetWrInneDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
        SetPoleValue("P_48", Format(lDeczPodatekNalezny, "0"))

        'Korekta podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy
        GetWrInneDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
        SetPoleValue("P_49", Format(lDeczPodatekNalezny, "0"))

        'Korekta podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy
        GetWrInneDokumentyVat(lDeczWartNetto, lDeczPodatekNalezny, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
        SetPoleValue("P_50", Format(lDeczPodatekNalezny, "0"))


        'Dane kontaktowe
        SetPoleValue("P_72", UCase(ObjApp.CurrentUser.Imie))
        ' Names come from the logged-in user and are uppercased, like the header fields. E-mail
        ' and phone are copied from the firm configuration as stored.
        SetPoleValue("P_73", UCase(ObjApp.CurrentUser.Nazwisko))
        SetPoleValue("P_74", ObjApp.Config.FirmaEMail)
        SetPoleValue("P_75", ObjApp.Config.FirmaTelefonPod)
        ' The date is written as a "yyyy-MM-dd" string from the user's configured system date,
        ' which replaces the Now default that PreparePola gives P_76.
        SetPoleValue("P_76", Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd"))

        ' Runs last so that the derived positions are computed from the values written above. Its
        ' returned CRet is ignored, and Oblicz returns its own.
        Przelicz()

        Return lRet
    End Function

    ''' <summary>
    ''' Builds the layout as four tabs, added in order: A-B, C, D (with sections D, D1, D2, D3 and
    ''' E) and F-H. Fields go into each section's Pola list in display order. Amount rows are a
    ''' wrapping description label, a position number label and one or two decimal fields, placed on
    ''' the same row through NewRow = False and SpaceLeft offsets. The names given to fields here
    ''' are the keys that Oblicz and Przelicz use.
    ''' </summary>
    Friend Overrides Function PreparePola() As CRet
        Dim lRet As New CRet
        Dim lClsZakladka As CZakladkaFormularza = Nothing
        Dim lClsSekcja As CSekcjaFormularza = Nothing
        ' These three references are reused for every tab, section and field. Each object's
        ' properties must be set before the variable is pointed at the next new object.
        Dim lClsPole As CBasePoleFormularza = Nothing

        ' Left indent used for input fields under their labels and for indented sub-rows such as
        ' 2a.
        Dim lShtColumnM As Int16 = 40
        ' Offset of the first amount column, the tax base. A description label in this column is
        ' 600 - 80 = 520 wide, and the position number label sits at 600 - 25 = 575, just left of
        ' a field at 600.
        Dim lShtColumnOpis As Int16 = 600
        ' Offset of the second amount column, the tax. Its number labels sit at 850 - 25 = 825.
        ' Rows with only a tax field use description labels 850 - 80 = 770 wide.
        Dim lShtColumnData As Int16 = 850
        ' Subtracted from a column offset to size description labels so that they end before that
        ' column's number label.
        Dim lShtPolaTekst As Int16 = 80
        ' Subtracted from a column offset to place the position number label just left of its
        ' field.
        Dim lShtPolaLiczby As Int16 = 25


        'ZAKLADKA A
        lClsZakladka = New CZakladkaFormularza(Me)
        lClsZakladka.Symbol = "AB"
        lClsZakladka.Nazwa = "A - B"

        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        ' The header section holds the NIP, the period number and the year, which Oblicz fills
        ' from the configuration and from OkresDo.
        lClsSekcja.Symbol = "VAT7"
        lClsSekcja.Nazwa = "VAT-7"

        lClsPole = New CPoleFormularzaLabel("L_1", "1. Identyfikator podatkowy NIP podatnika")
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaText("P_1", "")
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.Width = 120
        lClsPole.MaxLenght = 10
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_4", "4. Miesiąc")
        lClsSekcja.Pola.Add(lClsPole)
        ' One character is enough because Oblicz writes only the quarter number 1 to 4 here,
        ' whatever the label says.
        lClsPole = New CPoleFormularzaIntText("P_4", 0, "0")
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.Width = 20
        lClsPole.MaxLenght = 1
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_5", "5. Rok")
        lClsSekcja.Pola.Add(lClsPole)
        ' A four-character field with a "0000" format, sized for the four-digit year that Oblicz
        ' takes from OkresDo.Rok.
        lClsPole = New CPoleFormularzaIntText("P_5", 0, "0000")
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.Width = 40
        lClsPole.MaxLenght = 4
        lClsSekcja.Pola.Add(lClsPole)
        lClsZakladka.Sekcje.Add(lClsSekcja)

        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "A"
        lClsSekcja.Nazwa = "A. MIEJSCE I CEL SKLADANIA DEKLARACJI"

        lClsPole = New CPoleFormularzaLabel("L_6", "6. Urząd skarbowy")
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaText("P_6", "")
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.MaxLenght = 255
        lClsPole.Width = 700
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_7", "7. Cel złożenia formularza")
        lClsSekcja.Pola.Add(lClsPole)
        ' The two purpose options share "P_7" as their last argument, and only the first starts as
        ' Yes, so a new form starts as a first filing and not as a correction.
        lClsPole = New CPoleFormularzaYesNo("P_7_1", CApp.YesNo.Yes, "7.1. złozenie deklaracji", "P_7")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_7_2", CApp.YesNo.No, "7.2. korekta deklaracji", "P_7")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)
        lClsZakladka.Sekcje.Add(lClsSekcja)

        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "B"
        lClsSekcja.Nazwa = "B. DANE IDENTYFIKACYJNE PODATNIKA"

        lClsPole = New CPoleFormularzaLabel("L_8", "8. Rodzaj podatnika")
        lClsSekcja.Pola.Add(lClsPole)
        ' Same paired pattern as P_7 under the shared name "P_8", with the non-natural-person
        ' option preselected.
        lClsPole = New CPoleFormularzaYesNo("P_8_1", CApp.YesNo.Yes, "8.1. podatnik niebędący osobą fizyczną", "P_8")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_8_2", CApp.YesNo.No, "8.2. osoba fizyczna", "P_8")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_9", "9. Nazwa pełna, REGON* / Nazwisko, pierwsze imię, data urodzenia**")
        lClsSekcja.Pola.Add(lClsPole)
        ' Oblicz fills this field with the uppercased firm name and REGON, so 255 characters
        ' leaves room for long names.
        lClsPole = New CPoleFormularzaText("P_9", "")
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.MaxLenght = 255
        lClsPole.Width = 700
        lClsSekcja.Pola.Add(lClsPole)
        lClsZakladka.Sekcje.Add(lClsSekcja)

        Zakladki.Add(lClsZakladka)

        'ZAKLADKA C
        lClsZakladka = New CZakladkaFormularza(Me)
        lClsZakladka.Symbol = "C"
        lClsZakladka.Nazwa = "    C"
        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "C"
        lClsSekcja.Nazwa = "C. ROZLICZENIE PODATKU NALEŻNEGO"

        ' Column headers for section C: the base header sits at the first amount column, and the
        ' tax header stays on the same row at the second.
        lClsPole = New CPoleFormularzaLabel("L_C_K1", "Podst. opod. w zł")
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_C_K2", "Podatek nal. w zł")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '1. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku
        lClsPole = New CPoleFormularzaLabel("L_C_1", "1. Dostawa towarów oraz świadczenie usług na terytorium kraju zwolnione od podatku")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_10", "10.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_10", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)

        '2. Dostawa towarów oraz świadczenie usług poza terytorium kraju
        lClsPole = New CPoleFormularzaLabel("L_C_2", "2. Dostawa towarów oraz świadczenie usług poza terytorium kraju")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_11", "11.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_11", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)

        '2a. w tym świadczenie usług, októrych mowa w art 100, ust. 1 pkt 4 ustawy
        lClsPole = New CPoleFormularzaLabel("L_C_2A", "2a. w tym świadczenie usług, októrych mowa w art 100, ust. 1 pkt 4 ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        ' Sub-rows such as 2a and 3a, and rows 12, 14, 15 and E.6, indent their description by
        ' lShtColumnM and keep the same label width.
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_12", "12.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Oblicz writes P_12 as the art. 100 part that is also included in P_11, and Przelicz does
        ' not add it into position 40.
        lClsPole = New CPoleFormularzaDec("P_12", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)

        '3. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%
        lClsPole = New CPoleFormularzaLabel("L_C_3", "3. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 0%")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_13", "13.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_13", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)

        '3a. w tym dostawa towarów, októrej mowa w art 129 ustawy
        lClsPole = New CPoleFormularzaLabel("L_C_3A", "3a. w tym dostawa towarów, októrej mowa w art 129 ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_14", "14.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_14", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)

        '4. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%
        lClsPole = New CPoleFormularzaLabel("L_C_4", "4. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 5%")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_15", "15.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_15", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_16", "16.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Rows that carry tax add a second number label and field in the tax column, with NewRow =
        ' False, so both amounts share one row.
        lClsPole = New CPoleFormularzaDec("P_16", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '5. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%
        lClsPole = New CPoleFormularzaLabel("L_C_5", "5. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 7% albo 8%")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_17", "17.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_17", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_18", "18.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_18", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '6. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%
        lClsPole = New CPoleFormularzaLabel("L_C_6", "6. Dostawa towarów oraz świadczenie usług na terytorium kraju, opodatkowane stawką 22% albo 23%")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_19", "19.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_19", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_20", "20.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_20", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '7. Wewnątrzwspólnotowa dostawa towarów
        lClsPole = New CPoleFormularzaLabel("L_C_7", "7. Wewnątrzwspólnotowa dostawa towarów")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_21", "21.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_21", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)

        '8. Eksport towarów
        lClsPole = New CPoleFormularzaLabel("L_C_8", "8. Eksport towarów")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_22", "22.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_22", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)

        '9. Wewnątrzwspólnotowe nabycie towarów
        lClsPole = New CPoleFormularzaLabel("L_C_9", "9. Wewnątrzwspólnotowe nabycie towarów")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_23", "23.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_23", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_24", "24.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_24", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy
        lClsPole = New CPoleFormularzaLabel("L_C_10", "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_25", "25.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_25", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_26", "26.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_26", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '11. Import usług z wyłączeniem usług nabywanych przez podatników..., do których stosuje się art. 28b
        lClsPole = New CPoleFormularzaLabel("L_C_11", "11. Import usług z wyłączeniem usług nabywanych przez podatników..., do których stosuje się art. 28b")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_27", "27.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_27", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_28", "28.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_28", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy
        lClsPole = New CPoleFormularzaLabel("L_C_12", "12. Import usług nabywanych od podatników podatku od wartości dodanej , do których stosuje się art. 28b ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_29", "29.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_29", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_30", "30.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_30", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy
        lClsPole = New CPoleFormularzaLabel("L_C_13", "13. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca art. 17 ust. 1 pkt 7 lub 8 ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_31", "31.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_31", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)

        '14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)
        lClsPole = New CPoleFormularzaLabel("L_C_14", "14. Dostawa towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1pkt 5 ustawy (wypełnia nabywca)")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_32", "32.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_32", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_33", "33.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_33", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)
        lClsPole = New CPoleFormularzaLabel("L_C_15", "15. Dostawa towarów oraz świadczenie usług, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8 ustawy (wypełnia nabywca)")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_34", "34.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_34", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_35", "35.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_35", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy
        lClsPole = New CPoleFormularzaLabel("L_C_16", "16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
        lClsPole.AutoSize = False
        ' Rows 16 to 19 have only a tax field, so their description label is widened to 850 - 80 =
        ' 770, reaching up to the tax column.
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_36", "36.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_36", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy
        lClsPole = New CPoleFormularzaLabel("L_C_17", "17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art 111 ust. 6 ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_37", "37.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_37", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy
        lClsPole = New CPoleFormularzaLabel("L_C_18", "18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_38", "38.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_38", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy
        lClsPole = New CPoleFormularzaLabel("L_C_19", "19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach, októrych mowa w art. 103 ust. 5a i 5b ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_39", "39.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_39", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '40. Razem: (Poz.40=suma kwot z poz. 10,11,13,15,17,19,21,22,23,25,27,29,31,32 i 34; Poz. 41= suma kwot z poz. 16,18,20,24,26,28,30,33,35,36 i 37 pomniejszona o kwotę z poz. 38 i 39)
        lClsPole = New CPoleFormularzaLabel("L_C_RAZEM", "Razem: (Poz.40=suma kwot z poz. 10,11,13,15,17,19,21,22,23,25,27,29,31,32 i 34; Poz. 41= suma kwot z poz. 16,18,20,24,26,28,30,33,35,36 i 37 pomniejszona o kwotę z poz. 38 i 39)")
        ' The totals label shows the formulas that Przelicz applies to positions 40 and 41.
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_40", "40.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_40", 0.0, "### ### ##0")
        ' Disabled because Przelicz writes this value. The same holds for 41, 51, 54, 56, 57 and
        ' 62, which together are the positions Przelicz computes.
        lClsPole.Enabled = False
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_41", "41.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_41", 0.0, "### ### ##0")
        lClsPole.Enabled = False
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        lClsZakladka.Sekcje.Add(lClsSekcja)

        Zakladki.Add(lClsZakladka)

        'ZAKLADKA D

        lClsZakladka = New CZakladkaFormularza(Me)
        lClsZakladka.Symbol = "D"
        lClsZakladka.Nazwa = "    D"

        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "D"
        lClsSekcja.Nazwa = "D. ROZLICZENIE PODATKU NALICZONEGO"
        ' Section D is added with no fields, ahead of the D.1, D.2 and D.3 sections that carry the
        ' input tax positions.
        lClsZakladka.Sekcje.Add(lClsSekcja)


        'D.1. PRZENIESIENIA
        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "D1"
        lClsSekcja.Nazwa = "D.1. PRZENIESIENIA"

        lClsPole = New CPoleFormularzaLabel("L_D1_K2", "Podatek do odl. w zł")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '42. Kwota nadwyżki z poprzedniej deklaracji. Kwota z poz. 'Kwota do przeniesienia na następny okres rozliczeniowy' z poprzedniej deklaracji lub wynikająca z decyzji.
        lClsPole = New CPoleFormularzaLabel("L_D1_1", "Kwota nadwyżki z poprzedniej deklaracji. Kwota z poz. 'Kwota do przeniesienia na następny okres rozliczeniowy' z poprzedniej deklaracji lub wynikająca z decyzji.")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_42", "42.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Position 42 stays enabled for typing, but Oblicz writes "0" here on each run before
        ' Przelicz adds it into position 51.
        lClsPole = New CPoleFormularzaDec("P_42", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)
        lClsZakladka.Sekcje.Add(lClsSekcja)


        'D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT
        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "D2"
        lClsSekcja.Nazwa = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"
        ' D.2 column headers use the same two offsets as section C, so the purchase amounts line
        ' up with the sales amounts.
        lClsPole = New CPoleFormularzaLabel("L_D2_K1", "Wart. netto w zł")
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_D2_K2", "Podatek nal. w zł")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '43. Nabycie towarów i usług zaliczanych u podatnika do środków trwałych
        lClsPole = New CPoleFormularzaLabel("L_D2_1", "Nabycie towarów i usług zaliczanych u podatnika do środków trwałych")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_43", "43.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Oblicz writes 43 and 44 as the rounded sums of two purchase categories each. Przelicz
        ' uses only 44 in position 51.
        lClsPole = New CPoleFormularzaDec("P_43", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_44", "44.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_44", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '45. Nabycie towarów i usług pozostałych
        lClsPole = New CPoleFormularzaLabel("L_D2_2", "Nabycie towarów i usług pozostałych")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnOpis - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_45", "45.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Position 45 is written but not used by Przelicz. Its tax partner 46 is added into
        ' position 51.
        lClsPole = New CPoleFormularzaDec("P_45", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnOpis
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_46", "46.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_46", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)
        lClsZakladka.Sekcje.Add(lClsSekcja)

        'D.3. PODATEK NALICZONY - DO ODLICZENIA (w zł)
        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "D3"
        lClsSekcja.Nazwa = "D.3. PODATEK NALICZONY - DO ODLICZENIA (w zł)"

        '47. Korekta podatku naliczonego od nabycia środków trwałych.
        lClsPole = New CPoleFormularzaLabel("L_D3_1", "Korekta podatku naliczonego od nabycia środków trwałych.")
        ' The D.3 correction rows have only a tax field, so their labels use the wider 770 width
        ' and the field sits at the tax column.
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_47", "47.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_47", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '48. Korekta podatku naliczonego od pozostałych nabyć.
        lClsPole = New CPoleFormularzaLabel("L_D3_2", "Korekta podatku naliczonego od pozostałych nabyć.")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_48", "48.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_48", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '49. Korekta podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy
        lClsPole = New CPoleFormularzaLabel("L_D3_3", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 1 ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_49", "49.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_49", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '50. Korekta podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy
        lClsPole = New CPoleFormularzaLabel("L_D3_4", "Korekta podatku naliczonego,o której mowa w art. 89b ust. 4 ustawy")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_50", "50.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_50", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        'Razem kwota podatku naliczonego do odliczenia
        'Należy wpisać sumę kwot z poz. 42,44,46,47,48,49,50
        lClsPole = New CPoleFormularzaLabel("L_D3_5", "Razem kwota podatku naliczonego do odliczenia" & vbNewLine & "Należy wpisać sumę kwot z poz. 42,44,46,47,48,49,50")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_51", "51.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_51", 0.0, "### ### ##0")
        ' The label above lists 42, 44 and 46 to 50, which is exactly the set Przelicz adds to
        ' produce this total.
        lClsPole.Enabled = False
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        lClsZakladka.Sekcje.Add(lClsSekcja)


        'E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)
        lClsSekcja = Nothing
        ' Section E belongs to tab D and holds the payable, surplus and refund positions that
        ' Przelicz computes from 41 and 51.
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "E"
        lClsSekcja.Nazwa = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"

        '52. Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym 
        'Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51
        'Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0
        lClsPole = New CPoleFormularzaLabel("L_E_1", "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym " & vbNewLine & _
                                            "Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51" & vbNewLine & _
                                            "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_52", "52.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Entered by the user. Przelicz subtracts it only in the branch where 41 is greater than
        ' 51.
        lClsPole = New CPoleFormularzaDec("P_52", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '53. Kwota podatku objęta zaniechaniem poboru.
        'Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52
        'Jeżeli różnica kwot pomiędzy poz. 41 i 51 pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0
        lClsPole = New CPoleFormularzaLabel("L_E_2", "Kwota podatku objęta zaniechaniem poboru." & vbNewLine & _
                                            "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52" & vbNewLine & _
                                            "Jeżeli różnica kwot pomiędzy poz. 41 i 51 pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_53", "53.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Entered by the user. Like 52, it is subtracted only when 41 is greater than 51.
        lClsPole = New CPoleFormularzaDec("P_53", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '54. Kwota podatku podlegającego wpłacie do urzędu skarbowego)
        'Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0,
        'wówczas poz. 54= poz. 41 - poz. 51 - poz. 52 - poz. 53,
        'w przeciwnym wypadku należy wpisać 0
        lClsPole = New CPoleFormularzaLabel("L_E_3", "Kwota podatku podlegającego wpłacie do urzędu skarbowego)" & vbNewLine & _
                                            "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0, wówczas poz. 54= poz. 41 - poz. 51 - poz. 52 - poz. 53, w przeciwnym wypadku należy wpisać 0")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_54", "54.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Computed by Przelicz: 41 - 51 - 52 - 53 when 41 is greater than 51, and 0 otherwise.
        lClsPole = New CPoleFormularzaDec("P_54", 0.0, "### ### ##0")
        lClsPole.Enabled = False
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '55. Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym
        lClsPole = New CPoleFormularzaLabel("L_E_4", "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_55", "55.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Entered by the user. Przelicz adds it to the surplus in position 56 only when 51 is at
        ' least 41.
        lClsPole = New CPoleFormularzaDec("P_55", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '56. Nadwyżka podatku naliczonego nad należnym.
        'Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0,
        'wówczas poz. 56= poz. 51 - poz. 41 + poz. 55,
        'w przeciwnym wypadku należy wpisać 0
        lClsPole = New CPoleFormularzaLabel("L_E_5", "Nadwyżka podatku naliczonego nad należnym." & _
                                            vbNewLine & _
                                            "Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0, wówczas poz. 56= poz. 51 - poz. 41 + poz. 55, w przeciwnym wypadku należy wpisać 0")
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_56", "56.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        ' Computed by Przelicz as 51 - 41 + 55 when 51 is at least 41, and 0 otherwise. It
        ' controls whether 57 and 62 get values.
        lClsPole = New CPoleFormularzaDec("P_56", 0.0, "### ### ##0")
        lClsPole.Enabled = False
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        '57. Kwota do zwrotu na rachunek bankowy wskazany przez podatnika
        lClsPole = New CPoleFormularzaLabel("L_E_6", "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika")
        ' Indented by lShtColumnM like the other sub-rows. The total in 57 is broken down into the
        ' four fields below.
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_57", "57.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_57", 0.0, "### ### ##0")
        ' Position 57 is disabled because Przelicz sets it to the sum of 58, 59, 60 and 61.
        lClsPole.Enabled = False
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)

        ' The refund breakdown puts four labels on one row at 225, 425, 675 and 875, each being
        ' its field offset minus 25. The four fields follow on the next row at 250, 450, 700 and
        ' 900, so each field sits under its label.
        lClsPole = New CPoleFormularzaLabel("L_E_7", "w tym kwota do zwrotu")
        lClsPole.SpaceLeft = 40
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_58", "58. na rachunek VAT")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 250 - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_59", "59. W term. 25 dni")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 450 - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_60", "60. W term. 60 dni")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 700 - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_61", "61. W term. 180 dni")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 900 - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)

        ' NewRow = True starts the field row below the four labels, and the next three fields stay
        ' on that row.
        lClsPole = New CPoleFormularzaDec("P_58", 0.0, "### ### ##0")
        lClsPole.NewRow = True
        lClsPole.SpaceLeft = 250
        lClsSekcja.Pola.Add(lClsPole)
        ' Each of the four refund fields is entered by the user, and Przelicz adds them into 57
        ' only when 56 is above 0.
        lClsPole = New CPoleFormularzaDec("P_59", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 450
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_60", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 700
        lClsSekcja.Pola.Add(lClsPole)
        ' P_61 is the 180-day refund entered by the user, and Przelicz counts it in P_57.
        lClsPole = New CPoleFormularzaDec("P_61", 0.0, "### ### ##0")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 900
        lClsSekcja.Pola.Add(lClsPole)

        '62. Kwota do przeniesienia na następny okres rozliczeniowy
        'Od kwoty z poz. 56 należy odjąć kwotę z poz. 57
        lClsPole = New CPoleFormularzaLabel("L_E_8", "Kwota do przeniesienia na następny okres rozliczeniowy" & vbNewLine & _
                                            "Od kwoty z poz. 56 należy odjąć kwotę z poz. 57")
        ' Uses a fixed indent of 45 instead of lShtColumnM, so this label sits slightly to the
        ' right of the other indented rows.
        lClsPole.AutoSize = False
        lClsPole.Width = lShtColumnData - lShtPolaTekst
        lClsPole.SpaceLeft = 45
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaLabel("L_62", "62.")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData - lShtPolaLiczby
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaDec("P_62", 0.0, "### ### ##0")
        ' P_62 is created disabled. Przelicz writes it as P_56 minus P_57, and 0 when there is no
        ' surplus.
        lClsPole.Enabled = False
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = lShtColumnData
        lClsSekcja.Pola.Add(lClsPole)
        lClsZakladka.Sekcje.Add(lClsSekcja)

        Zakladki.Add(lClsZakladka)

        'ZAKLADKA FH
        lClsZakladka = New CZakladkaFormularza(Me)
        lClsZakladka.Symbol = "FH"
        lClsZakladka.Nazwa = "   F - H   "
        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "F"
        lClsSekcja.Nazwa = "F. INFORMACJE DODATKOWE"

        lClsPole = New CPoleFormularzaLabel("L_F_1", "Podatnik wykonywał w okresie rozliczeniowym" & vbNewLine & "czynności, o których mowa w (zaznaczyć wł. kwadraty)")
        lClsPole.AutoSize = False
        lClsPole.Width = 150
        lClsPole.Height = 30
        lClsSekcja.Pola.Add(lClsPole)
        ' These four boxes and 67 and 68 pass an empty string as the last argument, unlike the
        ' paired options, and they all start as No.
        lClsPole = New CPoleFormularzaYesNo("P_63", CApp.YesNo.No, "art. 119 ustawy", "")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 200
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_64", CApp.YesNo.No, "art. 120 ust. 4 lub 5 ustawy", "")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 330
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_65", CApp.YesNo.No, "art. 122 ustawy", "")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 550
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_66", CApp.YesNo.No, "art. 136 ustawy", "")
        lClsPole.NewRow = False
        lClsPole.SpaceLeft = 700
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaYesNo("P_67", CApp.YesNo.No, "67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy", "")
        lClsPole.NewRow = True
        lClsPole.SpaceLeft = 200
        lClsSekcja.Pola.Add(lClsPole)
        ' The label ties this option to the VAT account refund amount entered in position 58.
        lClsPole = New CPoleFormularzaYesNo("P_68", CApp.YesNo.No, "68. Podatnik wnioskuje o zwrot podatku na rachunek VAT (wyk. w poz. 58)", "")
        lClsPole.NewRow = True
        lClsPole.SpaceLeft = 200
        lClsSekcja.Pola.Add(lClsPole)
        lClsZakladka.Sekcje.Add(lClsSekcja)

        'INFORMACJE O ZALACZNIKACH
        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "G"
        lClsSekcja.Nazwa = "G. INFORMACJA O ZAŁĄCZNIKACH"

        lClsPole = New CPoleFormularzaLabel("L_G", "Do niniejszej deklaracji dołączono (zaznaczyć właściwy kwadrat)")
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_69", "69. Wniosek o zwrot podatku (VAT-ZZ)")
        lClsSekcja.Pola.Add(lClsPole)
        ' Each attachment question is a pair of options sharing one name ("P_69", "P_70" or
        ' "P_71"). The "2. nie" option starts as Yes, so a new form declares no attachments.
        lClsPole = New CPoleFormularzaYesNo("P_69_1", CApp.YesNo.No, "1. tak", "P_69")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_69_2", CApp.YesNo.Yes, "2. nie", "P_69")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_70", "70. Wniosek o przyspieszenie terminu zwrotu podatku (VAT-ZT)")
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_70_1", CApp.YesNo.No, "1. tak", "P_70")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_70_2", CApp.YesNo.Yes, "2. nie", "P_70")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_71", "71. Zawiadomienie o skorygowaniu podstawy opodatkowania oraz kwoty podatku należnego (VAT-ZD)")
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_71_1", CApp.YesNo.No, "1. tak", "P_71")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaYesNo("P_71_2", CApp.YesNo.Yes, "2. nie", "P_71")
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)
        lClsZakladka.Sekcje.Add(lClsSekcja)

        'INFORMACJE KONTAKTOWE
        lClsSekcja = Nothing
        lClsSekcja = New CSekcjaFormularza(Me)
        lClsSekcja.Symbol = "H"
        lClsSekcja.Nazwa = "H. DANE KONTAKTOWE PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"

        lClsPole = New CPoleFormularzaLabel("L_72", "72. Imię")
        lClsSekcja.Pola.Add(lClsPole)
        ' Oblicz fills the contact fields from the current user and the firm configuration. The
        ' MaxLenght values of 50 and 100 limit what can be typed in.
        lClsPole = New CPoleFormularzaText("P_72", "")
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.MaxLenght = 50
        lClsPole.Width = 120
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_73", "73. Nazwisko")
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaText("P_73", "")
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.MaxLenght = 50
        lClsPole.Width = 120
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_74", "74. Adres e-mail")
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaText("P_74", "")
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.MaxLenght = 100
        lClsPole.Width = 300
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_75", "75. Telefon kontaktowy")
        lClsSekcja.Pola.Add(lClsPole)
        lClsPole = New CPoleFormularzaText("P_75", "")
        lClsPole.SpaceLeft = lShtColumnM
        lClsPole.MaxLenght = 50
        lClsPole.Width = 120
        lClsSekcja.Pola.Add(lClsPole)

        lClsPole = New CPoleFormularzaLabel("L_76", "76. Data wypełnienia")
        lClsSekcja.Pola.Add(lClsPole)
        ' Starts at the current date and time. Oblicz replaces it with the user's configured
        ' system date.
        lClsPole = New CPoleFormularzaDate("P_76", Now)
        lClsPole.SpaceLeft = lShtColumnM
        lClsSekcja.Pola.Add(lClsPole)

        lClsZakladka.Sekcje.Add(lClsSekcja)

        Zakladki.Add(lClsZakladka)

        ' Returns the CRet created at the start. Building the layout does not report anything
        ' through it.
        Return lRet
    End Function
End Class
