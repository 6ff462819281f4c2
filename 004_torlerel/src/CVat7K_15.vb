' Models one quarterly VAT-7K (15) declaration as a form object: it builds the input tabs, fills
' the positions from VAT document totals, recomputes the derived totals and limits, and serialises
' the result to XML. The usual path is PreparePola to create the field tree, then Oblicz to load
' amounts, which ends by calling Przelicz to derive P_37, P_38, P_48 and the settlement positions
' P_49 to P_62. Every step reads and writes the same field objects by symbol through GetPole and
' SetPoleValue, so a symbol must be spelled identically in PreparePola, Przelicz, Oblicz, both
' exporters and FillCollOpisyPol. The P_59 checkbox handler and Przelicz together keep the refund
' positions P_54 to P_61 consistent.
Imports System.Collections.Specialized

''' <summary>
''' Concrete CBaseFormularz for the variant 15 layout. It overrides the base hooks for field layout,
''' calculation, descriptions, checkbox events and XML output, and relies on base members such as
''' GetPole, SetPoleValue, GetOpisPola, GetWrSprzDokumentyVat, GetWrZakDokumentyVat and
''' GetWrInneDokumentyVat for field storage and document totals.
''' </summary>
Public Class CVat7K_15
  Inherits CBaseFormularz

#Region "Constructors"
  ''' <summary>
  ''' Sets the identity shared by every overload: symbol, form type Vat7, subtype Vat_7_K_15,
  ''' quarterly period type and display name. The other constructors call this one first, so these
  ''' values are in place before a database handle is attached or a saved record is loaded.
  ''' </summary>
  Friend Sub New()
    ' The "(15)" in the symbol matches the variant number 15 written to WariantFormularzaDekl by
    ' both exporters and shown on the header tab.
    Me.mvarSymbol = "VAT-7K (15)"
    Me.mvarTyp = CBaseFormularz.eTyp.Vat7
    Me.mvarSubTyp = eSubTyp.Vat_7_K_15
    ' The quarterly period type matches the exporters, which write OkresDo.Kwartal into the
    ' Kwartal header element; Oblicz still reads OkresDo.Miesiac and OkresDo.Rok for its MIESIAC
    ' and ROK fields.
    Me.mvarTypOkresu = eTypOkresu.Kwartal
    ' An empty report name goes together with ReportObject returning Nothing, so this form has no
    ' dedicated report object of its own.
    Me.mvarReportName = ""
    Me.Nazwa = "VAT-7K (15) Deklaracja dla podatku od towarów i usług"
  End Sub
  ''' <summary>
  ''' Overload bound to a given database object: it runs the parameterless setup first, then stores
  ''' lObjDb in Db without loading any record.
  ''' </summary>
  Friend Sub New(ByVal lObjDb As CDb)
    Me.New()
    Me.Db = lObjDb
  End Sub
  ''' <summary>
  ''' Overload that loads a saved declaration by id after the parameterless setup has set the form's
  ''' identity.
  ''' </summary>
  Friend Sub New(ByVal lInt32Id As Integer)
    Me.New()
    ' Only positive ids trigger Fill; zero or a negative id leaves a new, empty declaration
    ' carrying just the defaults from the parameterless constructor.
    If (lInt32Id > 0) Then
      Me.Fill(lInt32Id)
    End If
  End Sub
#End Region

#Region "New methods"
  ''' <summary>
  ''' Returns Nothing, so any caller asking this form for a report object gets no object and has to
  ''' handle the null case itself.
  ''' </summary>
  Friend Overrides Function ReportObject() As CBaseReport
    Return Nothing
  End Function

  ''' <summary>
  ''' Returns a one-item StringCollection holding a SQL WHERE fragment on tbPolaFormularzy.Symbol as
  ''' the default filter for this form's field rows.
  ''' </summary>
  Public Overrides Function GetDefaultReportWhereItemsPola() As StringCollection
    Dim lColl As New StringCollection
    ' LEFT(Symbol,2) = 'P_' keeps positions such as P_10, P_62 or P_ORDZU and excludes symbols
    ' such as L_P_10, NIP, ROK, KODUS or Pouczenia, whose first two characters differ.
    lColl.Add("LEFT(tbPolaFormularzy.Symbol,2) = 'P_'")
    Return lColl
  End Function

  ''' <summary>
  ''' Recomputes the derived totals and enforces the limits between settlement positions, reading
  ''' and writing through GetPole and SetPoleValue so results land in the same field objects the
  ''' screen and the exporters use. Order matters: P_37, P_38 and P_48 come first, P_49 to P_51 are
  ''' derived from them, then P_52 to P_54, P_60 and finally P_62, and each step reads back fields
  ''' written by earlier steps. Every CType cast assumes the field exists with the type PreparePola
  ''' gave it. The returned CRet is never modified, so it always signals success.
  ''' </summary>
  Friend Overrides Function Przelicz() As CRet
    Dim lRet As CRet = New CRet


    ' lIntSuma is a Decimal accumulator reused for several totals below; each block resets it to 0
    ' first, and leaving out a reset would carry one total into the next.
    Dim lIntSuma As Decimal

    '37 Pola
    lIntSuma = 0
    ' P_37 sums the thirteen base positions listed in its own label: P_10, P_11, P_13, P_15, P_17,
    ' P_19, P_21, P_22, P_23, P_25, P_27, P_29 and P_31. P_12 and P_14 are not added; Oblicz
    ' already counts their amounts inside P_11 and P_13. Example: P_10 = 100, P_13 = 750, P_19 =
    ' 5000 and all others 0 give P_37 = 5850.
    lIntSuma = lIntSuma + CType(Me.GetPole("P_10"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_11"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_13"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_15"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_17"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_19"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_21"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_22"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_23"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_25"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_27"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_29"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_31"), CPoleFormularzaDec).Value

    ' The sum is stored as text through CStr. P_37 is disabled in PreparePola, so this computed
    ' value, not user input, is what the form shows for it.
    Me.SetPoleValue("P_37", CStr(lIntSuma))

    '38 Pola
    lIntSuma = 0
    ' P_38 adds the ten tax positions P_16, P_18, P_20, P_24, P_26, P_28, P_30, P_32, P_33 and
    ' P_34, then subtracts P_35 and P_36, as its label describes. Example: tax positions totalling
    ' 5000 with P_35 = 300 and P_36 = 200 give P_38 = 4500.
    lIntSuma = lIntSuma + CType(Me.GetPole("P_16"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_18"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_20"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_24"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_26"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_28"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_30"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_32"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_33"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_34"), CPoleFormularzaDec).Value
    ' P_35 and P_36 are subtracted rather than added, so P_38 can become negative when they exceed
    ' the added positions; the later steps treat any P_38 at or below P_48 as no surplus.
    lIntSuma = lIntSuma - CType(Me.GetPole("P_35"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma - CType(Me.GetPole("P_36"), CPoleFormularzaDec).Value

    ' P_38 must be stored before the P_49 block, which reads it back from the field rather than
    ' from lIntSuma.
    Me.SetPoleValue("P_38", CStr(lIntSuma))

    '48 Pola
    lIntSuma = 0
    ' P_48 adds the seven input-tax positions P_39, P_41, P_43, P_44, P_45, P_46 and P_47; the net
    ' values P_40 and P_42 are not part of it. P_39 is never set by Oblicz, so it enters here
    ' exactly as typed or loaded.
    lIntSuma = lIntSuma + CType(Me.GetPole("P_39"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_41"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_43"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_44"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_45"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_46"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma + CType(Me.GetPole("P_47"), CPoleFormularzaDec).Value

    ' Stored before the settlement steps, which all read P_48 back from its field.
    Me.SetPoleValue("P_48", CStr(lIntSuma))

    '49 POLE
    Dim lLng49 As Decimal = CType(Me.GetPole("P_49"), CPoleFormularzaDec).Value
    ' P_38 and P_48 are read back from the fields just written, so the checks below compare the
    ' values the form now shows.
    Dim lLng38 As Decimal = CType(Me.GetPole("P_38"), CPoleFormularzaDec).Value
    Dim lLng48 As Decimal = CType(Me.GetPole("P_48"), CPoleFormularzaDec).Value

    ' P_49 is capped at the surplus of P_38 over P_48. Example: P_38 = 1000 and P_48 = 700 leave
    ' 300; a P_49 of 500 becomes 300, while 200 is kept. When P_38 does not exceed P_48 there is
    ' no surplus and P_49 is forced to 0.
    If lLng38 - lLng48 > 0 Then
      If lLng49 > (lLng38 - lLng48) Then
        lLng49 = (lLng38 - lLng48)
        Me.SetPoleValue("P_49", CStr(lLng49))
      End If
    Else
      Me.SetPoleValue("P_49", 0)
    End If

    '50 POLE
    Dim lLng50 As Decimal = CType(Me.GetPole("P_50"), CPoleFormularzaDec).Value
    ' All three inputs are re-read after the P_49 step: in the branch that forces P_49 to 0 the
    ' local lLng49 was not updated, so reading the field again keeps this step in line with what
    ' was stored.
    lLng38 = CType(Me.GetPole("P_38"), CPoleFormularzaDec).Value
    lLng48 = CType(Me.GetPole("P_48"), CPoleFormularzaDec).Value
    lLng49 = CType(Me.GetPole("P_49"), CPoleFormularzaDec).Value

    ' P_50 is capped at what remains after P_49. Continuing the example with P_49 = 200: 1000 -
    ' 700 - 200 = 100, so a P_50 of 150 becomes 100 while 80 is kept; when nothing remains, P_50
    ' is set to 0.
    If lLng38 - lLng48 - lLng49 > 0 Then
      If (lLng50 > ((lLng38) - (lLng48 + lLng49))) Then
        Me.SetPoleValue("P_50", CStr(lLng38 - (lLng48 + lLng49)))
      End If
    Else
      Me.SetPoleValue("P_50", 0)
    End If

    '51 POLE
    lIntSuma = 0
    ' P_51 is computed only when P_38 exceeds P_48; the first two reads just decide the branch. On
    ' that branch it is rebuilt as P_38 - P_48 - P_49 - P_50: with the example values 1000 - 700 -
    ' 200 - 100 gives 0, and with P_50 = 80 it gives 20. Because P_49 and P_50 were capped just
    ' above, the result on this branch cannot drop below 0.
    lIntSuma = lIntSuma + CType(Me.GetPole("P_38"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma - CType(Me.GetPole("P_48"), CPoleFormularzaDec).Value

    If lIntSuma > 0 Then
      lIntSuma = 0
      lIntSuma = lIntSuma + CType(Me.GetPole("P_38"), CPoleFormularzaDec).Value
      lIntSuma = lIntSuma - CType(Me.GetPole("P_48"), CPoleFormularzaDec).Value
      lIntSuma = lIntSuma - CType(Me.GetPole("P_49"), CPoleFormularzaDec).Value
      lIntSuma = lIntSuma - CType(Me.GetPole("P_50"), CPoleFormularzaDec).Value
      Me.SetPoleValue("P_51", CStr(lIntSuma))
    Else
      ' With no surplus of P_38 over P_48, P_51 is 0 whatever P_49 and P_50 hold.
      Me.SetPoleValue("P_51", 0)
    End If

    '52 POLE

    If CType(Me.GetPole("P_52"), CPoleFormularzaDec).Value < 0 Then
      ' P_52 is entered by the user; only a negative value is corrected, to 0, before P_53 adds
      ' it.
      Me.SetPoleValue("P_52", 0)
    End If

    '53 POLE
    lIntSuma = 0
    ' P_53 is the excess of P_48 over P_38 plus P_52. Example: P_48 = 1200, P_38 = 1000, P_52 = 50
    ' give 250. The test is Not < 0, so equal totals still take this branch and P_53 becomes just
    ' P_52; only when P_38 exceeds P_48 is P_53 forced to 0. Because P_52 was clamped first, P_53
    ' is never negative.
    lIntSuma = lIntSuma + CType(Me.GetPole("P_48"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma - CType(Me.GetPole("P_38"), CPoleFormularzaDec).Value

    If Not lIntSuma < 0 Then
      lIntSuma = 0
      lIntSuma = lIntSuma + CType(Me.GetPole("P_48"), CPoleFormularzaDec).Value
      lIntSuma = lIntSuma - CType(Me.GetPole("P_38"), CPoleFormularzaDec).Value
      lIntSuma = lIntSuma + CType(Me.GetPole("P_52"), CPoleFormularzaDec).Value
      Me.SetPoleValue("P_53", CStr(lIntSuma))
    Else
      Me.SetPoleValue("P_53", 0)
    End If

    '54 POLE
    If CType(Me.GetPole("P_54"), CPoleFormularzaDec).Value > CType(Me.GetPole("P_53"), CPoleFormularzaDec).Value Then
      ' P_54 may not exceed P_53; with P_53 = 250 an entered 400 becomes 250.
      Me.SetPoleValue("P_54", CType(Me.GetPole("P_53"), CPoleFormularzaDec).Value)
    End If

    ' A negative P_54 is reset to 0, so after these two checks 0 <= P_54 <= P_53 holds, which the
    ' P_60 and P_62 steps rely on.
    If CType(Me.GetPole("P_54"), CPoleFormularzaDec).Value < 0 Then
      Me.SetPoleValue("P_54", 0)
    End If


    ' P_55 to P_58 are usable only while P_54 is positive. This sets Enabled on the field objects,
    ' whereas OnChkBoxCheckedChanged works on controls. Their values are not cleared here; both
    ' exporters read them only inside their P_54 check.
    Me.GetPole("P_55").Enabled = CType(Me.GetPole("P_54"), CPoleFormularzaDec).Value > 0
    Me.GetPole("P_56").Enabled = CType(Me.GetPole("P_54"), CPoleFormularzaDec).Value > 0
    Me.GetPole("P_57").Enabled = CType(Me.GetPole("P_54"), CPoleFormularzaDec).Value > 0
    Me.GetPole("P_58").Enabled = CType(Me.GetPole("P_54"), CPoleFormularzaDec).Value > 0

    ' P_60 is kept only while P_59 is Yes, and then within 0..P_54; with P_59 set to No it is
    ' zeroed. Example: P_54 = 100 and P_60 = 130 give P_60 = 100, and P_60 = -5 gives 0.
    If CType(Me.GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
      If CType(Me.GetPole("P_60"), CPoleFormularzaDec).Value > CType(Me.GetPole("P_54"), CPoleFormularzaDec).Value Then
        Me.SetPoleValue("P_60", CType(Me.GetPole("P_54"), CPoleFormularzaDec).Value)
      End If
      If CType(Me.GetPole("P_60"), CPoleFormularzaDec).Value < 0 Then
        Me.SetPoleValue("P_60", 0)
      End If
    Else
      Me.SetPoleValue("P_60", 0)
    End If

    '62 POLE
    lIntSuma = 0
    ' P_62 = P_53 - P_54, for example 250 - 100 = 150. Because P_54 was clamped into 0..P_53
    ' above, P_62 is never negative. P_60 plays no part in this difference.
    lIntSuma = lIntSuma + CType(Me.GetPole("P_53"), CPoleFormularzaDec).Value
    lIntSuma = lIntSuma - CType(Me.GetPole("P_54"), CPoleFormularzaDec).Value
    Me.SetPoleValue("P_62", CStr(lIntSuma))


    ' P_68 and P_69 are allowed only at zero or below: any positive value is replaced by 0. Since
    ' Oblicz fills both and then calls Przelicz, a positive total loaded by Oblicz ends as 0 here.
    If CType(Me.GetPole("P_68"), CPoleFormularzaDec).Value > 0 Then
      Me.SetPoleValue("P_68", 0)
    End If
    If CType(Me.GetPole("P_69"), CPoleFormularzaDec).Value > 0 Then
      Me.SetPoleValue("P_69", 0)
    End If

    Return lRet
  End Function
  ''' <summary>
  ''' Fills the declaration from company settings and VAT document totals for the form's period,
  ''' then calls Przelicz for the derived positions. Each GetWr...DokumentyVat call hands back a
  ''' base and a tax amount through its first two arguments; the method keeps one or both, formats
  ''' them with Format(x, "0") as whole numbers and stores them by symbol. Positions it never
  ''' writes, such as P_39, P_49, P_50, P_52, P_54, P_59 to P_61 and P_ORDZU, keep whatever they
  ''' held before.
  ''' </summary>
  Friend Overrides Function Oblicz() As CRet
    Dim lRet As CRet = New CRet

    ' These four Decimals are scratch out-parameters shared by many calls; every call overwrites
    ' them, so each block copies what it needs before the next call.
    Dim lIntPodstawaOpodatkowania As Decimal = 0
    Dim lIntKwotaPodatku As Decimal = 0
    Dim lIntOperPodstOpodatk As Decimal = 0
    Dim lIntOperKwotaPodatku As Decimal = 0

    ' Header values come from ObjApp.Config and from the form's OkresDo period object.
    Me.SetPoleValue("NIP", ObjApp.Config.FirmaNip)
    Me.SetPoleValue("MIESIAC", CStr(Me.OkresDo.Miesiac))
    Me.SetPoleValue("ROK", CStr(Me.OkresDo.Rok))
    ' US and KODUS both receive the same configured tax-office value, upper-cased with UCase.
    Me.SetPoleValue("US", UCase(ObjApp.Config.FirmaUrzadSkarbowy))
    Me.SetPoleValue("KODUS", UCase(ObjApp.Config.FirmaUrzadSkarbowy))

    '10 Pole
    Dim lCollFaktor As New StringCollection
    ' The filter excludes VAT documents whose JPK_TypDokumentu is 'FP'. It goes to the sales
    ' lookups for P_10 to P_32; the lookups for P_33 to P_36 and P_68/P_69 pass Nothing, and the
    ' purchase and other-document lookups take no filter argument at all.
    lCollFaktor = New StringCollection
    lCollFaktor.Add("tbDokumentyVat.JPK_TypDokumentu <> 'FP'")
    ' P_10 keeps only the base of exempt (Zwolnione) domestic sales, with rate arguments 0, 0; the
    ' tax output lands in the scratch variable and is not used.
    Me.GetWrSprzDokumentyVat(lIntOperPodstOpodatk, lIntOperKwotaPodatku, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, lCollFaktor)
    Me.SetPoleValue("P_10", Format(lIntOperPodstOpodatk, "0"))

    '11 i 12 Pola
    Dim lIntOperPodstOpodatkZagr As Decimal = 0

    ' P_11 and P_12 come from two lookups through the same variable, so the first result is saved
    ' in lIntOperPodstOpodatkZagr before the second call overwrites it.
    Me.GetWrSprzDokumentyVat(lIntOperPodstOpodatk, lIntOperKwotaPodatku, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, lCollFaktor)
    lIntOperPodstOpodatkZagr = lIntOperPodstOpodatk
    Me.GetWrSprzDokumentyVat(lIntOperPodstOpodatk, lIntOperKwotaPodatku, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, lCollFaktor)
    ' P_11 is the sum of both lookups and P_12 the second one alone. Example: a
    ' SprzedazTowUslZagranica base of 1000 and a SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4 base
    ' of 400 give P_11 = 1400 and P_12 = 400.
    Me.SetPoleValue("P_11", Format(lIntOperPodstOpodatk + lIntOperPodstOpodatkZagr, "0"))
    Me.SetPoleValue("P_12", Format(lIntOperPodstOpodatk, "0"))


    '13 i 14 Pola
    Dim lIntOperPodstOpodatkWSparta As Decimal = 0
    Dim lIntOperPodstOpodatkArt129 As Decimal = 0

    ' Same pattern for P_13 and P_14: taxed (Opodatkowane) domestic sales with rate arguments 0, 0
    ' plus the SprzedazTowArt129 total go into P_13, and the art. 129 total alone into P_14.
    ' Example: 600 and 150 give P_13 = 750 and P_14 = 150.
    Me.GetWrSprzDokumentyVat(lIntOperPodstOpodatk, lIntOperKwotaPodatku, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, lCollFaktor)
    lIntOperPodstOpodatkWSparta = lIntOperPodstOpodatk
    Me.GetWrSprzDokumentyVat(lIntOperPodstOpodatk, lIntOperKwotaPodatku, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowArt129, 0, 0, lCollFaktor)
    lIntOperPodstOpodatkArt129 = lIntOperPodstOpodatk
    Me.SetPoleValue("P_13", Format(lIntOperPodstOpodatkWSparta + lIntOperPodstOpodatkArt129, "0"))
    Me.SetPoleValue("P_14", Format(lIntOperPodstOpodatkArt129, "0"))

    'Stawki 5%
    Dim lIntOperSprzOpodatk5Proc As Decimal = 0
    Dim lIntOperSprzKorektyOpodatk5Proc As Decimal = 0

    ' Each rate block sums two lookups for the same rate arguments, regular domestic sales and
    ' SprzedazTowUslKorArt89aUst1_Ust4 corrections; bases accumulate in the first variable and tax
    ' amounts in the second. Example: sales base 1000 with tax 50 and corrections -200 with tax
    ' -10 give P_15 = 800 and P_16 = 40.
    Me.GetWrSprzDokumentyVat(lIntPodstawaOpodatkowania, lIntKwotaPodatku, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 5, 5, lCollFaktor)
    lIntOperSprzOpodatk5Proc = lIntOperSprzOpodatk5Proc + lIntPodstawaOpodatkowania
    lIntOperSprzKorektyOpodatk5Proc = lIntOperSprzKorektyOpodatk5Proc + lIntKwotaPodatku

    Me.GetWrSprzDokumentyVat(lIntPodstawaOpodatkowania, lIntKwotaPodatku, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 5, 5, lCollFaktor)
    lIntOperSprzOpodatk5Proc = lIntOperSprzOpodatk5Proc + lIntPodstawaOpodatkowania
    lIntOperSprzKorektyOpodatk5Proc = lIntOperSprzKorektyOpodatk5Proc + lIntKwotaPodatku

    ' The accumulated base goes to P_15 and the accumulated tax, held in the variable named with
    ' Korekty, to P_16.
    Me.SetPoleValue("P_15", Format(lIntOperSprzOpodatk5Proc, "0"))
    Me.SetPoleValue("P_16", Format(lIntOperSprzKorektyOpodatk5Proc, "0"))

    'Stawki 7% i 8%
    Dim lIntOperSprzOpodatk8Proc As Decimal = 0
    Dim lIntOperSprzKorektyOpodatk8Proc As Decimal = 0

    ' The rate arguments 7 and 8 match the two rates named in the P_17/P_18 labels; otherwise the
    ' block repeats the 5% logic, base to P_17 and tax to P_18.
    Me.GetWrSprzDokumentyVat(lIntPodstawaOpodatkowania, lIntKwotaPodatku, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, lCollFaktor)
    lIntOperSprzOpodatk8Proc = lIntOperSprzOpodatk8Proc + lIntPodstawaOpodatkowania
    lIntOperSprzKorektyOpodatk8Proc = lIntOperSprzKorektyOpodatk8Proc + lIntKwotaPodatku
    Me.GetWrSprzDokumentyVat(lIntPodstawaOpodatkowania, lIntKwotaPodatku, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 7, 8, lCollFaktor)
    lIntOperSprzOpodatk8Proc = lIntOperSprzOpodatk8Proc + lIntPodstawaOpodatkowania
    lIntOperSprzKorektyOpodatk8Proc = lIntOperSprzKorektyOpodatk8Proc + lIntKwotaPodatku

    Me.SetPoleValue("P_17", Format(lIntOperSprzOpodatk8Proc, "0"))
    Me.SetPoleValue("P_18", Format(lIntOperSprzKorektyOpodatk8Proc, "0"))

    'Stawki 22% i 23%
    Dim lIntOperSprzOpodatk23Proc As Decimal = 0
    Dim lIntOperSprzKorektyOpodatk23Proc As Decimal = 0

    ' Same two-lookup sum with rate arguments 22 and 23, base to P_19 and tax to P_20.
    Me.GetWrSprzDokumentyVat(lIntPodstawaOpodatkowania, lIntKwotaPodatku, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, lCollFaktor)
    lIntOperSprzOpodatk23Proc = lIntOperSprzOpodatk23Proc + lIntPodstawaOpodatkowania
    lIntOperSprzKorektyOpodatk23Proc = lIntOperSprzKorektyOpodatk23Proc + lIntKwotaPodatku
    Me.GetWrSprzDokumentyVat(lIntPodstawaOpodatkowania, lIntKwotaPodatku, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 22, 23, lCollFaktor)
    lIntOperSprzOpodatk23Proc = lIntOperSprzOpodatk23Proc + lIntPodstawaOpodatkowania
    lIntOperSprzKorektyOpodatk23Proc = lIntOperSprzKorektyOpodatk23Proc + lIntKwotaPodatku

    Me.SetPoleValue("P_19", Format(lIntOperSprzOpodatk23Proc, "0"))
    Me.SetPoleValue("P_20", Format(lIntOperSprzKorektyOpodatk23Proc, "0"))


    '21 POLE
    Dim lIntOperSprzWSpDostTow As Decimal = 0
    ' From here on the sales lookups pass rate arguments -1, -1 and PTU type Any. P_21 and P_22
    ' store only the base; the tax output goes into the scratch lIntOperKwotaPodatku.
    Me.GetWrSprzDokumentyVat(lIntOperSprzWSpDostTow, lIntOperKwotaPodatku, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, lCollFaktor)
    Me.SetPoleValue("P_21", Format(lIntOperSprzWSpDostTow, "0"))

    '22 POLE

    Dim lIntOperSprzEksportTow As Decimal = 0
    Me.GetWrSprzDokumentyVat(lIntOperSprzEksportTow, lIntOperKwotaPodatku, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, lCollFaktor)
    Me.SetPoleValue("P_22", Format(lIntOperSprzEksportTow, "0"))

    '23 i 24 Pola
    Dim lIntOperSprzWewWspolNabycieTow As Decimal = 0
    Dim lIntOperSprzWewWspolNabycieTowKwotaPodatk As Decimal = 0

    ' P_23 and P_24 take both outputs of one lookup, base to P_23 and tax to P_24. P_25/P_26,
    ' P_27/P_28, P_29/P_30 and P_31/P_32 below follow the same one-call pattern with their own VAT
    ' types, the first of each pair feeding P_37 and the second P_38 in Przelicz.
    Me.GetWrSprzDokumentyVat(lIntOperSprzWewWspolNabycieTow, lIntOperSprzWewWspolNabycieTowKwotaPodatk, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, lCollFaktor)
    Me.SetPoleValue("P_23", Format(lIntOperSprzWewWspolNabycieTow, "0"))
    Me.SetPoleValue("P_24", Format(lIntOperSprzWewWspolNabycieTowKwotaPodatk, "0"))

    '25 i 26
    Dim lIntSprzImportTowWg33a_Pod As Decimal = 0
    Dim lIntSprzImportTowWg33a_Kwota As Decimal = 0

    ' One SprzedazImportTowArt33a lookup: base to P_25, tax to P_26.
    Me.GetWrSprzDokumentyVat(lIntSprzImportTowWg33a_Pod, lIntSprzImportTowWg33a_Kwota, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, lCollFaktor)
    Me.SetPoleValue("P_25", Format(lIntSprzImportTowWg33a_Pod, "0"))
    Me.SetPoleValue("P_26", Format(lIntSprzImportTowWg33a_Kwota, "0"))

    '27 i 28 Pola
    Dim lIntSprzImportUslInneZWyl28b_Podst As Decimal = 0
    Dim lIntSprzImportUslInneZWyl28b_VAT As Decimal = 0

    ' One SprzedazImportUslZWylArt28b lookup: base to P_27, tax to P_28.
    Me.GetWrSprzDokumentyVat(lIntSprzImportUslInneZWyl28b_Podst, lIntSprzImportUslInneZWyl28b_VAT, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, lCollFaktor)
    Me.SetPoleValue("P_27", Format(lIntSprzImportUslInneZWyl28b_Podst, "0"))
    Me.SetPoleValue("P_28", Format(lIntSprzImportUslInneZWyl28b_VAT, "0"))

    '29 i 30 Pola
    Dim lIntSprzImportUslArt28b_Podst As Decimal = 0
    Dim lIntSprzImportUslArt28b_VAT As Decimal = 0

    ' One SprzedazImportUslArt28b lookup: base to P_29, tax to P_30.
    Me.GetWrSprzDokumentyVat(lIntSprzImportUslArt28b_Podst, lIntSprzImportUslArt28b_VAT, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, lCollFaktor)
    Me.SetPoleValue("P_29", Format(lIntSprzImportUslArt28b_Podst, "0"))
    Me.SetPoleValue("P_30", Format(lIntSprzImportUslArt28b_VAT, "0"))

    '31 i 32 Pola
    Dim lIntSprzZaNabywcTow_Podst As Decimal = 0
    Dim lIntSprzZaNabywcTow_VAT As Decimal = 0

    ' One SprzedazArt17Ust1Pkt5Nab lookup: base to P_31, tax to P_32; this is the last lookup that
    ' receives the 'FP' filter before the correction blocks.
    Me.GetWrSprzDokumentyVat(lIntSprzZaNabywcTow_Podst, lIntSprzZaNabywcTow_VAT, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, lCollFaktor)
    Me.SetPoleValue("P_31", Format(lIntSprzZaNabywcTow_Podst, "0"))
    Me.SetPoleValue("P_32", Format(lIntSprzZaNabywcTow_VAT, "0"))

    '33 pole
    Dim lIntSprzSpisZNat14Ust5 As Decimal = 0
    ' P_33 uses only the second (tax) output and passes Nothing instead of the 'FP' filter, as do
    ' P_34 to P_36; the first output goes into the shared scratch variable.
    Me.GetWrSprzDokumentyVat(lIntOperPodstOpodatk, lIntSprzSpisZNat14Ust5, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)
    Me.SetPoleValue("P_33", Format(lIntSprzSpisZNat14Ust5, "0"))

    '34 pole
    Dim lIntSprzZwrotOdliczOdObKasRej21f As Decimal = 0
    Dim lIntSprzZwrotOdliczOdObKasRej21f_Kwota As Decimal = 0
    ' P_34 stores the first output of its lookup, the slot that carries the base in the other
    ' blocks; the second output is not stored in any field.
    Me.GetWrSprzDokumentyVat(lIntSprzZwrotOdliczOdObKasRej21f, lIntSprzZwrotOdliczOdObKasRej21f_Kwota, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)
    Me.SetPoleValue("P_34", Format(lIntSprzZwrotOdliczOdObKasRej21f, "0"))

    '35 pole
    Dim lIntSprzWewnWspNabycSparta As Decimal = 0
    Dim lIntSprzZwrotOdliczOdObKasRej21_f As Decimal = 0

    ' P_35 stores the second output, held in lIntSprzWewnWspNabycSparta; Przelicz then subtracts
    ' it from P_38, as it does P_36.
    Me.GetWrSprzDokumentyVat(lIntSprzZwrotOdliczOdObKasRej21_f, lIntSprzWewnWspNabycSparta, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)
    Me.SetPoleValue("P_35", Format(lIntSprzWewnWspNabycSparta, "0"))

    '36 pole
    Dim lIntSprzWewnWspNabycTow As Decimal = 0
    Dim lIntSprzWewnWspNabycTow_Podst As Decimal = 0
    ' P_36 likewise takes the second output of the SprzedazWewnWspNabTowArt103Ust5aa lookup.
    Me.GetWrSprzDokumentyVat(lIntSprzWewnWspNabycTow_Podst, lIntSprzWewnWspNabycTow, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabTowArt103Ust5aa, -1, -1, Nothing)
    Me.SetPoleValue("P_36", Format(lIntSprzWewnWspNabycTow, "0"))

    'NABYCIE

    '40 i 41 pola
    Dim lIntZakupSrTrwZwolnZeSprzOp As Decimal = 0
    Dim lIntZakupSrTrwZwolnZeSprzOp_Kwota As Decimal = 0

    Dim lIntOperPodstOpodatkSrTrw21 As Decimal = 0
    Dim lIntOperKwotaPodatkuSrTrw21 As Decimal = 0
    ' P_40 and P_41 add the purchase totals of two categories, ZakupSrTrwZwZeSprzOp and
    ' ZakupSrTrwZwZeSprzZwIOp, through one pair of scratch variables; each result is added before
    ' the next call overwrites them. Example: bases 2000 and 500 with tax 460 and 115 give P_40 =
    ' 2500 and P_41 = 575.
    Me.GetWrZakDokumentyVat(lIntOperPodstOpodatkSrTrw21, lIntOperKwotaPodatkuSrTrw21, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
    lIntZakupSrTrwZwolnZeSprzOp = lIntZakupSrTrwZwolnZeSprzOp + lIntOperPodstOpodatkSrTrw21
    lIntZakupSrTrwZwolnZeSprzOp_Kwota = lIntZakupSrTrwZwolnZeSprzOp_Kwota + lIntOperKwotaPodatkuSrTrw21
    Me.GetWrZakDokumentyVat(lIntOperPodstOpodatkSrTrw21, lIntOperKwotaPodatkuSrTrw21, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
    lIntZakupSrTrwZwolnZeSprzOp = lIntZakupSrTrwZwolnZeSprzOp + lIntOperPodstOpodatkSrTrw21
    lIntZakupSrTrwZwolnZeSprzOp_Kwota = lIntZakupSrTrwZwolnZeSprzOp_Kwota + lIntOperKwotaPodatkuSrTrw21

    Me.SetPoleValue("P_40", Format(lIntZakupSrTrwZwolnZeSprzOp, "0"))
    Me.SetPoleValue("P_41", Format(lIntZakupSrTrwZwolnZeSprzOp_Kwota, "0"))

    '42 i 43 pola
    Dim lIntZakupZwolnZeSprzOp As Decimal = 0
    Dim lIntZakupZwolnZeSprzOp_Kwota As Decimal = 0

    Dim lIntOperPodstOpodatkSrTrwW21 As Decimal = 0
    Dim lIntOperKwotaPodatkuSrTrwW21 As Decimal = 0

    ' P_42 and P_43 repeat the two-category sum for ZakupZwZeSprzOp and ZakupZwZeSprzZwIOp; only
    ' the tax parts P_41 and P_43 enter P_48 in Przelicz.
    Me.GetWrZakDokumentyVat(lIntOperPodstOpodatkSrTrwW21, lIntOperKwotaPodatkuSrTrwW21, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
    lIntZakupZwolnZeSprzOp = lIntZakupZwolnZeSprzOp + lIntOperPodstOpodatkSrTrwW21
    lIntZakupZwolnZeSprzOp_Kwota = lIntZakupZwolnZeSprzOp_Kwota + lIntOperKwotaPodatkuSrTrwW21
    Me.GetWrZakDokumentyVat(lIntOperPodstOpodatkSrTrwW21, lIntOperKwotaPodatkuSrTrwW21, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
    lIntZakupZwolnZeSprzOp = lIntZakupZwolnZeSprzOp + lIntOperPodstOpodatkSrTrwW21
    lIntZakupZwolnZeSprzOp_Kwota = lIntZakupZwolnZeSprzOp_Kwota + lIntOperKwotaPodatkuSrTrwW21

    Me.SetPoleValue("P_42", Format(lIntZakupZwolnZeSprzOp, "0"))
    Me.SetPoleValue("P_43", Format(lIntZakupZwolnZeSprzOp_Kwota, "0"))

    '44 i 45 Pola
    Dim lIntNabycieKorektyPodNabiciaTowUslSrTrw21Kwota As Decimal = 0
    Dim lIntNabycieKorektyPodNabiciaTowUslSrTrw21 As Decimal = 0

    ' P_44 to P_47 use GetWrInneDokumentyVat and keep only its second output, each from a single
    ' correction type; Przelicz adds all four into P_48.
    Me.GetWrInneDokumentyVat(lIntNabycieKorektyPodNabiciaTowUslSrTrw21, lIntNabycieKorektyPodNabiciaTowUslSrTrw21Kwota, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
    Me.SetPoleValue("P_44", Format(lIntNabycieKorektyPodNabiciaTowUslSrTrw21Kwota, "0"))

    Dim lIntNabycieKorektyPodNabiciaTowUslW21Kwota As Decimal = 0
    Dim lIntNabycieKorektyPodNabiciaTowUslW21 As Decimal = 0

    ' Same single-lookup pattern for the InneKorPodNal_PozNab type, second output to P_45.
    Me.GetWrInneDokumentyVat(lIntNabycieKorektyPodNabiciaTowUslW21, lIntNabycieKorektyPodNabiciaTowUslW21Kwota, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
    Me.SetPoleValue("P_45", Format(lIntNabycieKorektyPodNabiciaTowUslW21Kwota, "0"))



    '46 i 47 Pola

    Dim lIntNabycieKorektyVatMPP_Kwota As Decimal = 0
    Dim lIntNabycieKorektyVatMPP As Decimal = 0

    ' Second output of the InneKorPodNal_Art89b_Ust1 lookup goes to P_46.
    Me.GetWrInneDokumentyVat(lIntNabycieKorektyVatMPP, lIntNabycieKorektyVatMPP_Kwota, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
    Me.SetPoleValue("P_46", Format(lIntNabycieKorektyVatMPP_Kwota, "0"))

    Dim lIntNabycieKorektyVatMPP47 As Decimal = 0
    Dim lIntNabycieKorektyVatMPP47_Podst As Decimal = 0

    ' For P_47 the second output sits in lIntNabycieKorektyVatMPP47, the variable without the
    ' _Podst suffix.
    Me.GetWrInneDokumentyVat(lIntNabycieKorektyVatMPP47_Podst, lIntNabycieKorektyVatMPP47, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
    Me.SetPoleValue("P_47", Format(lIntNabycieKorektyVatMPP47, "0"))

    '48 POLE - liczone na samej karcie

    '55 POLE
    Me.SetPoleValue("P_55", CStr(CApp.YesNo.No))

    '56 POLE
    Me.SetPoleValue("P_56", CStr(CApp.YesNo.No))

    '57 POLE
    Me.SetPoleValue("P_57", CStr(CApp.YesNo.No))

    '58 POLE
    Me.SetPoleValue("P_58", CStr(CApp.YesNo.No))

    '63 POLE
    Me.SetPoleValue("P_63", CStr(CApp.YesNo.No))

    '64 i 65 POLE
    Me.SetPoleValue("P_64", CStr(CApp.YesNo.No))
    ' Each Oblicz run resets the Yes/No positions P_55 to P_58 and P_63 to P_67 to No, stored as
    ' CStr of the enum value, so ticks made before a recalculation are lost and must be set again.
    Me.SetPoleValue("P_65", CStr(CApp.YesNo.No))

    '66 POLE
    Me.SetPoleValue("P_66", CStr(CApp.YesNo.No))

    '67 POLE
    Me.SetPoleValue("P_67", CStr(CApp.YesNo.No))

    '68 i 69 POLA

    Dim lIntSprzZwKorektPodstO As Decimal = 0
    ' P_68 and P_69 take base and tax of taxed SprzedazTowUslKorArt89aUst1_Ust4 corrections with
    ' rate arguments -1, -1 and no filter; the P_68/P_69 rule at the end of Przelicz applies to
    ' them right after.
    Dim lIntSprzZwKorektPodstO_Kwota As Decimal = 0

    Me.GetWrSprzDokumentyVat(lIntSprzZwKorektPodstO, lIntSprzZwKorektPodstO_Kwota, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, -1, -1, Nothing)
    Me.SetPoleValue("P_68", Format(lIntSprzZwKorektPodstO, "0"))
    Me.SetPoleValue("P_69", Format(lIntSprzZwKorektPodstO_Kwota, "0"))

    'Pouczenia

    Me.SetPoleValue("Pouczenia", CStr(CApp.YesNo.No))

    ' Pouczenia has just been reset to No as well, so GetAsPVXmlElement reports a Blad item until
    ' it is ticked again. Przelicz runs last so that the totals and limits reflect the amounts
    ' loaded above; its CRet is not inspected.
    Me.Przelicz()

    Return lRet
  End Function

  ''' <summary>
  ''' Builds the on-screen structure: five tabs, each a CZakladkaFormularza holding
  ''' CSekcjaFormularza sections, which hold field objects keyed by symbol. Amount positions are
  ''' CPoleFormularzaDec starting at 0, yes/no positions CPoleFormularzaWybor1 starting at No, and
  ''' P_61 and P_ORDZU are text fields. These symbols are the keys that GetPole, SetPoleValue and
  ''' both exporters use later, so Przelicz and Oblicz assume this tree already exists and their
  ''' casts and Value reads need every symbol present.
  ''' </summary>
  Friend Overrides Function PreparePola() As CRet
    Dim lRet As CRet = New CRet


    ' Layout numbers: lLeft (40) indents the header values; lRight (850) is the left offset of
    ' every amount box, and lLeftLabels (80) is subtracted from it for the label width, so each
    ' long label is 850 - 80 = 770 wide.
    Dim lLeft As Int16 = 40
    Dim lLeftNextRow As Int16 = 600
    Dim lRight As Int16 = 850
    Dim lLeftLabels As Int16 = 80
    Dim lWidthLabels As Int16 = 25

#Region "Zakładka Naglowek"

    ' lZakladka, lSekcja and lPole are reused for every tab, section and field; each is assigned a
    ' new object before use, after the previous one has been added to its parent collection.
    Dim lZakladka As CZakladkaFormularza = Nothing
    Dim lSekcja As CSekcjaFormularza = Nothing
    Dim lPole As CBasePoleFormularza = Nothing

    lZakladka = Nothing
    ' Header tab: fixed text labels only, no editable values.
    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "NAGLOWEK"
    lZakladka.Nazwa = "Nagłówek"

    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_KODFD"
    lSekcja.Nazwa = "Kod formularza deklaracji"
    'Kod formularza
    lPole = New CPoleFormularzaLabel("L_KodFormularzaDekl", "Kod formularza deklaracji: ")
    lSekcja.Pola.Add(lPole)
    ' The header texts are display copies of the values both exporters write into
    ' KodFormularzaDekl and its attributes; changing one side without the other makes the screen
    ' and the XML disagree.
    lPole = New CPoleFormularzaTextLabel("KodFormularzaDekl", "VAT-7K")
    lPole.SpaceLeft = lLeft
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)
    'Kod systemowy
    lPole = New CPoleFormularzaLabel("L_KODSYSTEMOWY", "Kod systemowy")
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaTextLabel("kodSystemowy", "VAT-7K (15)")
    lPole.SpaceLeft = lLeft
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)
    'Kod Podatku
    lPole = New CPoleFormularzaLabel("L_KODPODATKU", "Kod podatku")
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaTextLabel("kodPodatku", "VAT")
    lPole.SpaceLeft = lLeft
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)
    'Rodzaj zobowiazania
    lPole = New CPoleFormularzaLabel("L_rodzajZobowiazania", "Rodzaj zobowiazania")
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaTextLabel("rodzajZobowiazania", "Z")
    lPole.SpaceLeft = lLeft
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)
    'Wersja schemy
    lPole = New CPoleFormularzaLabel("L_wersjaSchemy", "Wersja schemy")
    lSekcja.Pola.Add(lPole)
    ' The schema version shown here equals the wersjaSchemy attribute written by both exporters.
    lPole = New CPoleFormularzaTextLabel("wersjaSchemy", "1-2E")
    lPole.SpaceLeft = lLeft
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_WariantFormularzaDekl"
    lSekcja.Nazwa = "Wariant formularza deklaracji"
    'Wariant formularza deklaracji
    lPole = New CPoleFormularzaLabel("L_WariantFormularzaDekl", "Wariant formularza deklaracji: ")
    lSekcja.Pola.Add(lPole)
    ' Variant 15 here matches WariantFormularzaDekl = 15 in both exporters and the (15) in
    ' mvarSymbol.
    lPole = New CPoleFormularzaTextLabel("WariantFormularzaDekl", "15")
    lPole.SpaceLeft = lLeft
    lPole.Width = 120
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    ' The header tab is added first, ahead of the amount tabs.
    Me.Zakladki.Add(lZakladka)
#End Region

#Region "Zakładka P_10 - P_38"

    lZakladka = Nothing
    ' Tab for P_10 to P_38: each position is a label followed by a CPoleFormularzaDec amount, one
    ' or two positions per section.
    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "P_10_P_38"
    lZakladka.Nazwa = "Podatek należny"

    'P_10
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_10"
    lSekcja.Nazwa = ""
    'Podstawa opodatkowania transakcji krajowych
    lPole = New CPoleFormularzaLabel("L_P_10", "P_10. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, zwolnionych od podatku")
    ' Labels turn AutoSize off and take the fixed 770 width and 30 height, so the long legal text
    ' gets a fixed box rather than an automatic size.
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' Amount fields start at 0 with a whole-number display mask, matching the whole-number text
    ' Oblicz writes with Format(x, "0").
    lPole = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
    ' Opis is looked up by symbol among the texts registered in FillCollOpisyPol.
    lPole.Opis = Me.GetOpisPola("P_10")
    lPole.NewRow = False
    ' SpaceLeft = lRight places every amount box at offset 850, just past its 770-wide label that
    ' starts at 80.
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_11 i P_12
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_11_P_12"
    lSekcja.Nazwa = ""
    'Podstawa opodatkowania transakcji zagr
    lPole = New CPoleFormularzaLabel("L_P_11", "P_11. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług poza terytorium kraju")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_11")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaLabel("L_P_12", "P_12. Wysokość podstawy opodatkowania z tytułu świadczenia usług, o których mowa w art. 100 ust. 1 pkt 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_12", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_12")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_13 i P_14
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_13_P_14"
    lSekcja.Nazwa = ""
    'podstawa opodatkowania stawka 0%
    lPole = New CPoleFormularzaLabel("L_P_13", "P_13. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 0%")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_13")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    'podstawa opodatkowania art. 129
    lPole = New CPoleFormularzaLabel("L_P_14", "P_14. Wysokość podstawy opodatkowania z tytułu dostawy towarów, o której mowa w art. 129 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_14")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_15 i P_16
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_15_P_16"
    lSekcja.Nazwa = ""
    'Stawka 5 proc
    lPole = New CPoleFormularzaLabel("L_P_15", "P_15. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_15")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaLabel("L_P_16", "P_16. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_16")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_17 i P_18
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_17_P_18"
    lSekcja.Nazwa = ""
    'Stawka 7 proc
    lPole = New CPoleFormularzaLabel("L_P_17", "P_17. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_17")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaLabel("L_P_18", "P_18. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_18")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_19 i P_20
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_19_P_20"
    lSekcja.Nazwa = ""
    'Stawka 23 proc
    lPole = New CPoleFormularzaLabel("L_P_19", "P_19. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_19")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaLabel("L_P_20", "P_20. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_20")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_21
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_21"
    lSekcja.Nazwa = ""
    'Podstawa  opodatkowania z tytułu wewnątrzwspólnotowej dostawy towarów
    lPole = New CPoleFormularzaLabel("L_P_21", "P_21. Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowej dostawy towarów")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_21")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_22
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_22"
    lSekcja.Nazwa = ""
    'Podstawa  opodatkowania z tytułu eksportu towarów
    lPole = New CPoleFormularzaLabel("L_P_22", "P_22. Wysokość podstawy opodatkowania z tytułu eksportu towarów")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_22")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_23 i P_24
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_23_P_24"
    lSekcja.Nazwa = ""
    'podstawa opodatkowania z tyt wewnątrzwspólnotowego nabycia towarów
    lPole = New CPoleFormularzaLabel("L_P_23", "P_23. Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowego nabycia towarów")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_23")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    'podatek należny z tyt wewnątrzwspólnotowego nabycia towarów
    lPole = New CPoleFormularzaLabel("L_P_24", "P_24. Wysokość podatku należnego z tytułu wewnątrzwspólnotowego nabycia towarów")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_24")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_25 i P_26
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_25_P_28"
    lSekcja.Nazwa = ""

    'P_25
    lPole = New CPoleFormularzaLabel("L_P_25", "P_25. Wysokość podstawy opodatkowania z tytułu importu towarów rozliczanego zgodnie z art. 33a ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_25")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    'P_26
    lPole = New CPoleFormularzaLabel("L_P_26", "P_26. Wysokość podatku należnego z tytuł importu towarów rozliczanego zgodnie z art. 33a ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_26")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_27 i P_28
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_27_P_28"
    lSekcja.Nazwa = ""

    'P_27
    lPole = New CPoleFormularzaLabel("L_P_27", "P_27. Wysokość podstawy opodatkowania z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_27")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    'P_28
    lPole = New CPoleFormularzaLabel("L_P_28", "P_28. Wysokość podatku należnego z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_28")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_29 i P_30
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_29_P_30"
    lSekcja.Nazwa = ""

    'P_29
    lPole = New CPoleFormularzaLabel("L_P_29", "P_29. Wysokość podstawy opodatkowania z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_29")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    'P_30
    lPole = New CPoleFormularzaLabel("L_P_30", "P_30. Wysokość podatku należnego z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_30")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_31 i P_32
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_31_P_32"
    lSekcja.Nazwa = ""

    'P_31
    lPole = New CPoleFormularzaLabel("L_P_31", "P_31. Wysokość podstawy opodatkowania z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_31")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    'P_32
    lPole = New CPoleFormularzaLabel("L_P_32", "P_32. Wysokość podatku należnego z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_32")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_33
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_33"
    lSekcja.Nazwa = ""
    'Podatek należny spisy z natury
    lPole = New CPoleFormularzaLabel("L_P_33", "P_33. Wysokość podatku należnego od towarów objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_33")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_34
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_34"
    lSekcja.Nazwa = ""
    'Zwrot kwoty wydanej na zakup kas rejestrujących
    lPole = New CPoleFormularzaLabel("L_P_34", "P_34. Wysokość zwrotu odliczonej lub zwróconej kwoty wydanej na zakup kas rejestrujących, o którym mowa w art. 111 ust. 6 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_34")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)


    'P_35
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_35"
    lSekcja.Nazwa = ""
    'Podatek należny od wewnątrzwspólnotowego nabycia środków transportu wykazany w P_24
    lPole = New CPoleFormularzaLabel("L_P_35", "P_35. Wysokość podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazana w wysokości podatku należnego z tytułu określonego w P_24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_35")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_36
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_36"
    lSekcja.Nazwa = ""
    'Kwota nabycia towarów wewn wspólnotowe 103 5aa
    lPole = New CPoleFormularzaLabel("L_P_36", "P_36. Wysokość podatku od wewnątrzwspólnotowego nabycia towarów, o których mowa w art. 103 ust. 5aa ustawy, podlegająca wpłacie w terminach, o których mowa w art. 103 ust. 5a i 5b ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_36", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_36")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_37
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_37_P_38"
    lSekcja.Nazwa = ""
    'Łączna wysokość podstawy opodatkowania
    lPole = New CPoleFormularzaLabel("L_P_37", "P_37. Łączna wysokość podstawy opodatkowania. Suma kwot z P_10, P_11, P_13, P_15, P_17, P_19, P_21, P_22, P_23, P_25, P_27, P_29, P_31")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_37")
    ' P_37 is disabled because Przelicz produces it. The same holds for P_38, P_48, P_51, P_53 and
    ' P_62, while clamped positions such as P_49, P_50, P_52, P_54 and P_60 stay editable and are
    ' corrected on the next Przelicz.
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    'P_38
    lPole = New CPoleFormularzaLabel("L_P_38", "P_38. Łączna wysokość podatku należnego. Suma kwot z P_16, P_18, P_20, P_24, P_26, P_28, P_30, P_32, P_33, P_34 pomniejszona o kwotę z P_35 i P_36")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_38", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_38")
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    ' The P_10 to P_38 tab is complete once P_37 and P_38 are in, the two totals Przelicz derives
    ' from this tab.
    Me.Zakladki.Add(lZakladka)

#End Region

#Region "Zakładka P_39 - P_48"

    lZakladka = Nothing
    lZakladka = New CZakladkaFormularza(Me)
    ' Tab for the input-tax positions P_39 to P_48.
    lZakladka.Symbol = "S_P_39_P_48"
    lZakladka.Nazwa = "Podatek naliczony"

    'P_39
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_39"
    lSekcja.Nazwa = ""
    'Nadwyżka podatku naliczonego z poprzedniej deklaracji
    lPole = New CPoleFormularzaLabel("L_P_39", "P_39. Wysokość nadwyżki podatku naliczonego nad należnym z poprzedniej deklaracji")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' P_39 is editable and never filled by Oblicz; what is entered here flows straight into P_48.
    lPole = New CPoleFormularzaDec("P_39", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_39")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_40 i P_41
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_40_P_41"
    lSekcja.Nazwa = ""
    'Nabycie środków trwałych
    lPole = New CPoleFormularzaLabel("L_P_40", "P_40. Wartość netto z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_40")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaLabel("L_P_41", "P_41. Wysokość podatku naliczonego z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_41")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_42 i P_43
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_42_P_43"
    lSekcja.Nazwa = ""
    lPole = New CPoleFormularzaLabel("L_P_42", "P_42. Wartość netto z tytułu nabycia pozostałych towarów i usług")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_42")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaLabel("L_P_43", "P_43. Wysokość podatku naliczonego z tytułu nabycia pozostałych towarów i usług")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_43", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_43")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_44
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_44"
    lSekcja.Nazwa = ""
    'Korekta podatku naliczonego od nabycia środków trwałych
    lPole = New CPoleFormularzaLabel("L_P_44", "P_44. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_44")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_45
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_45"
    lSekcja.Nazwa = ""
    'Korekta podatku naliczonego od nabycia pozostałych towarów i usług
    lPole = New CPoleFormularzaLabel("L_P_45", "P_45. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia pozostałych towarów i usług")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_45", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_45")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_46
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_46"
    lSekcja.Nazwa = ""
    'Korekta podatku o którym mowa w art. 89b ust 1
    lPole = New CPoleFormularzaLabel("L_P_46", "P_46. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_46")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_47
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_47"
    lSekcja.Nazwa = ""
    'Korekta podatku o którym mowa w art. 89b ust 4
    lPole = New CPoleFormularzaLabel("L_P_47", "P_47. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_47", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_47")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_48
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_48"
    lSekcja.Nazwa = ""
    'Łączna wysokość podatku naliczonego do odliczenia
    lPole = New CPoleFormularzaLabel("L_P_48", "P_48. Łączna wysokość podatku naliczonego do odliczenia. Suma kwot z P_39, P_41, P_43, P_44, P_45, P_46 i P_47")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_48", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_48")
    ' P_48 is read-only on screen; Przelicz sums P_39, P_41, P_43, P_44, P_45, P_46 and P_47 into
    ' it.
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)
    ' The input-tax tab ends with its total, P_48.
    Me.Zakladki.Add(lZakladka)

#End Region

#Region "P_49 - P_62"

    lZakladka = Nothing
    ' Settlement tab, P_49 to P_62, whose values Przelicz clamps and derives from P_38 and P_48.
    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "S_P_49_P_62"
    lZakladka.Nazwa = "Obliczenie zobowiązania / zwrotu"

    'P_49
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_49"
    lSekcja.Nazwa = ""
    lPole = New CPoleFormularzaLabel("L_P_49", "P_49. Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym pomniejszająca wysokość podatku należnego")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' P_49 accepts any value on screen; Przelicz caps it at the surplus of P_38 over P_48 or sets
    ' it to 0.
    lPole = New CPoleFormularzaDec("P_49", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_49")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_50
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_50"
    lSekcja.Nazwa = ""
    'Podatek objęty zaniechaniem poboru
    lPole = New CPoleFormularzaLabel("L_P_50", "P_50. Wysokość podatku objęta zaniechaniem poboru")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' P_50 is editable; Przelicz caps it at what remains after P_49.
    lPole = New CPoleFormularzaDec("P_50", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_50")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_51
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_51"
    lSekcja.Nazwa = ""
    'Podatek do wpłaty do US
    lPole = New CPoleFormularzaLabel("L_P_51", "P_51. Wysokość podatku podlegająca wpłacie do urzędu skarbowego")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_51", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_51")
    ' P_51 is read-only; it is computed only when P_38 exceeds P_48.
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_52
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_52"
    lSekcja.Nazwa = ""
    lPole = New CPoleFormularzaLabel("L_P_52", "P_52. Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym przysługująca do zwrotu w danym okresie rozliczeniowym lub powiększająca wysokość podatku naliczonego do przeniesienia na następny okres rozliczeniowy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' P_52 accepts any value; Przelicz resets a negative one to 0 before adding it into P_53.
    lPole = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_52")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_53
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_53"
    lSekcja.Nazwa = ""
    lPole = New CPoleFormularzaLabel("L_P_53", "P_53. Wysokość nadwyżki podatku naliczonego nad należnym")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_53")
    ' P_53 is read-only and never negative after Przelicz.
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_54
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_54_P_58"
    lSekcja.Nazwa = ""
    'Nadwyżka do zwrotu
    lPole = New CPoleFormularzaLabel("L_P_54", "P_54. Wysokość nadwyżki podatku naliczonego nad należnym do zwrotu na rachunek wskazany przez podatnika")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' P_54 is editable but Przelicz keeps it between 0 and P_53.
    lPole = New CPoleFormularzaDec("P_54", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_54")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    'P_55
    lPole = New CPoleFormularzaWybor1("P_55", CApp.YesNo.No, "P_55. Zwrot na rachunek VAT, o którym mowa w art. 87 ust. 6a ustawy: v - tak (Zwrot na rachunek VAT podatnika w terminie 25 dni)", "")
    lPole.Opis = Me.GetOpisPola("P_55")
    lPole.AutoSize = True
    ' ChkGroup P_54 puts the four options in one group; Przelicz enables them only while P_54 is
    ' above 0, and the exporters take the first one set to Yes in the order P_55, P_56, P_57,
    ' P_58.
    lPole.ChkGroup = "P_54"
    lSekcja.Pola.Add(lPole)

    'P_56
    lPole = New CPoleFormularzaWybor1("P_56", CApp.YesNo.No, "P_56. Zwrot w terminie, o którym mowa w art. 87 ust. 6 ustawy: v - tak (Zwrot na rachunek rozliczeniowy podatnika w terminie 25 dni)", "")
    lPole.Opis = Me.GetOpisPola("P_56")
    lPole.AutoSize = True
    lPole.ChkGroup = "P_54"
    lSekcja.Pola.Add(lPole)

    'P_57
    lPole = New CPoleFormularzaWybor1("P_57", CApp.YesNo.No, "P_57. Zwrot w terminie, o którym mowa w art. 87 ust. 2 ustawy: v - tak (Zwrot na rachunek rozliczeniowy podatnika w terminie 60 dni)", "")
    lPole.Opis = Me.GetOpisPola("P_57")
    lPole.AutoSize = True
    lPole.ChkGroup = "P_54"
    lSekcja.Pola.Add(lPole)
    'P_58
    lPole = New CPoleFormularzaWybor1("P_58", CApp.YesNo.No, "P_58. Zwrot w terminie, o którym mowa w art. 87 ust. 5a zdanie pierwsze ustawy: v - tak (Zwrot na rachunek rozliczeniowy podatnika w terminie 180 dni)", "")
    lPole.Opis = Me.GetOpisPola("P_58")
    lPole.AutoSize = True
    lPole.ChkGroup = "P_54"

    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_59 do P_61
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_59_P_61"
    lSekcja.Nazwa = ""

    'P_59
    lPole = New CPoleFormularzaLabel("L_P_59_P_61", "Podatnik wnosi o zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych, zgodnie z art. 76 § 1 i art. 76b § 1 ustawy z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz. U. z 2019 r. poz. 900, z późn. zm.), wraz z podaniem wysokości zaliczenia oraz rodzaju zobowiązania podatkowego")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    ' Height 60 gives this longer explanatory label twice the usual 30.
    lPole.Height = 60
    lSekcja.Pola.Add(lPole)
    ' P_59 drives OnChkBoxCheckedChanged, which enables the P_60 and P_61 controls, and Przelicz,
    ' which zeroes P_60 while P_59 is No.
    lPole = New CPoleFormularzaWybor1("P_59", CApp.YesNo.No, "P_59. Zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych: v - tak", "")
    lPole.Opis = Me.GetOpisPola("P_59")
    lPole.AutoSize = True
    lSekcja.Pola.Add(lPole)

    'P_60
    lPole = New CPoleFormularzaLabel("L_P_60", "P_60. Wysokość zwrotu do zaliczenia na poczet przyszłych zobowiązań podatkowych")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' P_60 is limited by Przelicz to 0..P_54 when P_59 is Yes.
    lPole = New CPoleFormularzaDec("P_60", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_60")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)

    'P_61
    lPole = New CPoleFormularzaLabel("L_P_61", "P_61. Rodzaj przyszłego zobowiązania podatkowego")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' P_61 is a text field limited by MaxLenght to 255 and 700 wide; both exporters write it only
    ' when P_59 is Yes.
    lPole = New CPoleFormularzaText("P_61", "")
    lPole.Opis = Me.GetOpisPola("P_61")
    lPole.MaxLenght = 255
    lPole.Width = 700
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_62"
    lSekcja.Nazwa = ""
    'Podatek do przeniesienia
    lPole = New CPoleFormularzaLabel("L_P_62", "P_62. Wysokość nadwyżki podatku naliczonego nad należnym do przeniesienia na następny okres rozliczeniowy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_62", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_62")
    lPole.Enabled = False
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)
    ' Settlement tab ends with the read-only P_62.
    Me.Zakladki.Add(lZakladka)
#End Region

#Region "P_63 do P_ORDZU"
    lZakladka = Nothing
    ' Last tab: yes/no information flags, the P_68/P_69 corrections, P_ORDZU and the Pouczenia
    ' acknowledgement.
    lZakladka = New CZakladkaFormularza(Me)
    lZakladka.Symbol = "P_63_P_ORDZU"
    lZakladka.Nazwa = "Informacje dodatkowe / pouczenia"

    'P_63 do p_66
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_63_P_66"
    lSekcja.Nazwa = ""
    'Czynności o których mowa w art. 119, 120, 122 i 136 ustawy
    lPole = New CPoleFormularzaWybor1("P_63", CApp.YesNo.No, "P_63. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 119 ustawy: v - tak", "")
    lPole.Opis = Me.GetOpisPola("P_63")
    lPole.AutoSize = True
    lSekcja.Pola.Add(lPole)

    'P_64
    lPole = New CPoleFormularzaWybor1("P_64", CApp.YesNo.No, "P_64. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 120 ust. 4 lub 5 ustawy: v - tak", "")
    lPole.Opis = Me.GetOpisPola("P_64")
    lPole.AutoSize = True
    lSekcja.Pola.Add(lPole)

    'P_65
    lPole = New CPoleFormularzaWybor1("P_65", CApp.YesNo.No, "P_65. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 122 ustawy: v - tak", "")
    lPole.Opis = Me.GetOpisPola("P_65")
    lPole.AutoSize = True
    lSekcja.Pola.Add(lPole)

    'P_66
    lPole = New CPoleFormularzaWybor1("P_66", CApp.YesNo.No, "P_66. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 136 ustawy: v - tak", "")
    lPole.Opis = Me.GetOpisPola("P_66")
    lPole.AutoSize = True
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    'P_67
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_67"
    lSekcja.Nazwa = ""
    lPole = New CPoleFormularzaWybor1("P_67", CApp.YesNo.No, "P_67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy: v - tak", "")
    lPole.Opis = Me.GetOpisPola("P_67")
    lPole.AutoSize = True
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'P_68 i P_69
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_68_P_69"
    lSekcja.Nazwa = ""

    'P_68
    lPole = New CPoleFormularzaLabel("L_P_68", "P_68. Wysokość korekty podstawy opodatkowania, o której mowa w art. 89a ust. 1 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' P_68 and P_69 are ordinary editable amounts, but Przelicz allows them only at 0 or below.
    lPole = New CPoleFormularzaDec("P_68", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_68")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)

    'P_69
    lPole = New CPoleFormularzaLabel("L_P_69", "P_69. Wysokość korekty podatku należnego, o której mowa w art. 89a ust. 1 ustawy")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaDec("P_69", 0, "### ### ##0")
    lPole.Opis = Me.GetOpisPola("P_69")
    lPole.NewRow = False
    lPole.SpaceLeft = lRight
    lSekcja.Pola.Add(lPole)

    lZakladka.Sekcje.Add(lSekcja)

    'P_ORDZU
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_P_ORDZU"
    lSekcja.Nazwa = ""
    lPole = New CPoleFormularzaLabel("L_P_ORDZU", "P_ORDZU. Uzasadnienie przyczyn złożenia korekty")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    ' P_ORDZU is free text up to 255 characters; GetAsPVXmlElement leaves it out when empty,
    ' GetAsXmlDocument always writes it.
    lPole = New CPoleFormularzaText("P_ORDZU", "")
    lPole.Opis = Me.GetOpisPola("P_ORDZU")
    lPole.MaxLenght = 255
    lPole.Width = 700
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    'Sekcja potwierdzająca pouczenia
    lSekcja = Nothing
    lSekcja = New CSekcjaFormularza(Me)
    lSekcja.Symbol = "S_Pouczenia"
    lSekcja.Nazwa = ""
    ' Pouczenia is the acknowledgement checkbox; GetAsPVXmlElement writes 1 or 0 for it and adds a
    ' Blad item when it is not Yes.
    lPole = New CPoleFormularzaWybor1("Pouczenia", CApp.YesNo.No, "Potwierdzam zapoznanie się z treścią i akceptację poniższe pouczenia:", "")
    ' Opis is set directly to an empty string; FillCollOpisyPol has no entry for Pouczenia.
    lPole.Opis = ""
    lPole.AutoSize = True
    lSekcja.Pola.Add(lPole)

    ' Neither exporter reads these two labels; they carry text only.
    lPole = New CPoleFormularzaLabel("L_Pouczenia_01", "W przypadku niewpłacenia w obowiązującym terminie podatku podlegającego wpłacie do urzędu skarbowego lub wpłacenia go w niepełnej wysokości niniejsza deklaracja stanowi podstawę do wystawienia tytułu wykonawczego zgodnie z przepisami o postępowaniu egzekucyjnym w administracji.")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 60
    lSekcja.Pola.Add(lPole)
    lPole = New CPoleFormularzaLabel("L_Pouczenia_02", "Za podanie nieprawdy lub zatajenie prawdy i przez to narażenie podatku na uszczuplenie grozi odpowiedzialność przewidziana w przepisach Kodeksu karnego skarbowego.")
    lPole.AutoSize = False
    lPole.Width = CShort(lRight - lLeftLabels)
    lPole.Height = 30
    lSekcja.Pola.Add(lPole)
    lZakladka.Sekcje.Add(lSekcja)

    Me.Zakladki.Add(lZakladka)
#End Region

    Return lRet
  End Function
#End Region

  ''' <summary>
  ''' Always False for this form, whatever the field values.
  ''' </summary>
  Public Overrides Function AllowExportAsXmlFile() As Boolean
    Return False
  End Function

  ''' <summary>
  ''' Receives the symbol and new value of a changed checkbox; only P_59 is handled and every other
  ''' symbol falls through the Select Case unchanged.
  ''' </summary>
  Public Overrides Sub OnChkBoxCheckedChanged(ByVal lStrSymbol As String, ByVal lValue As CApp.YesNo)

    Select Case lStrSymbol
      Case "P_59"
        Dim lBasePole As CBasePoleFormularza = Nothing

        ' Zaznaczone jest P_59 - czyli czy zwrot na przyszłe zobowiązania
        ' - odblokuj p_60 i P_61
        'P_60
        lBasePole = Me.GetPole("P_60")
        ' The field or its control may be Nothing, so both are tested before Enabled is touched;
        ' AndAlso stops the second test when the field is missing.
        If Not IsNothing(lBasePole) AndAlso Not IsNothing(lBasePole.Ctrl) Then
          ' Enabled is True only for Yes. This changes the control, not the field's Enabled
          ' property that Przelicz sets for P_55 to P_58, and unticking does not clear P_60 or
          ' P_61; Przelicz zeroes P_60 when it next runs.
          lBasePole.Ctrl.Enabled = lValue = CApp.YesNo.Yes
        End If
        'P_61
        lBasePole = Me.GetPole("P_61")
        If Not IsNothing(lBasePole) AndAlso Not IsNothing(lBasePole.Ctrl) Then
          lBasePole.Ctrl.Enabled = lValue = CApp.YesNo.Yes
        End If

    End Select
  End Sub
  ''' <summary>
  ''' Builds a PVXML element tree for the declaration and hands it back through the ByRef parameter.
  ''' Zero positions are left out, paired positions are written together when either is nonzero, and
  ''' P_37, P_38 and P_51 are always written. Exceptions are caught: the CRet then carries the
  ''' message plus the last element name, and the partly built tree is still returned. A missing
  ''' Pouczenia acknowledgement does not stop the export but adds a Blad item to the result.
  ''' </summary>
  Public Overrides Function GetAsPVXmlElement(ByRef lObjRetXmlElement As PVXML.CBaseXmlElement) As CRet
    Dim lRet As CRet = New CRet

    ' Every element below is created with this same tns prefix.
    Dim lNameSpace As String = "tns"

    Dim lBaseEl As PVXML.CBaseXmlElement = Nothing
    ' Deklaracja is the root; Naglowek and PozycjeSzczegolowe are filled separately and attached
    ' to it, Naglowek first, then the positions, then Pouczenia.
    Dim lElDeklaracja As New PVXML.CBaseXmlElement("Deklaracja", lNameSpace)
    Dim lElNaglowek As New PVXML.CBaseXmlElement("Naglowek", lNameSpace)
    Dim lElPozycjeSzczegolowe As New PVXML.CBaseXmlElement("PozycjeSzczegolowe", lNameSpace)


    Dim lStrXML As String

    Try

      'Naglowek
      lBaseEl = New PVXML.CXmlElementString("KodFormularzaDekl", lNameSpace)
      ' The header values repeat the texts shown on the header tab in PreparePola.
      lBaseEl.Value = "VAT-7K"
      lBaseEl.Attribs.Add(New PVXML.CXmlElementAttrib("kodPodatku", "VAT"))
      lBaseEl.Attribs.Add(New PVXML.CXmlElementAttrib("kodSystemowy", "VAT-7K (15)"))
      lBaseEl.Attribs.Add(New PVXML.CXmlElementAttrib("rodzajZobowiazania", "Z"))
      lBaseEl.Attribs.Add(New PVXML.CXmlElementAttrib("wersjaSchemy", "1-2E"))
      lElNaglowek.AppendChild(lBaseEl)

      ' The variant is written as an integer element with value 15.
      lBaseEl = New PVXML.CXmlElementInt("WariantFormularzaDekl", lNameSpace)
      lBaseEl.Value = 15
      lElNaglowek.AppendChild(lBaseEl)

      ' Kwartal takes OkresDo.Kwartal, so the form's period has to be set before export.
      lBaseEl = New PVXML.CXmlElementInt("Kwartal", lNameSpace)
      lBaseEl.Value = Me.OkresDo.Kwartal
      lElNaglowek.AppendChild(lBaseEl)

      ' Naglowek is attached before any position is built, so it precedes PozycjeSzczegolowe in
      ' the output.
      lElDeklaracja.Elements.Add(lElNaglowek)

      'P_10
      If Me.GetPoleValueDec("P_10") <> 0 Then
        ' A single position is written only when its decimal value is nonzero; the stored element
        ' value comes from GetPoleValueInt.
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_10", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_10")
      End If

      'P_11 i P12
      If Me.GetPoleValueDec("P_11") <> 0 Or Me.GetPoleValueDec("P_12") <> 0 Then
        ' Pairs are written together when either value is nonzero, so a zero partner appears as 0
        ' beside a nonzero one. Example: P_11 = 1400 and P_12 = 0 write both elements.
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_11", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_11")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_12", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_12")
      End If

      'P_13 i P14
      If Me.GetPoleValueDec("P_13") <> 0 Or Me.GetPoleValueDec("P_14") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_13", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_13")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_14", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_14")
      End If

      'P_15 i P16
      If Me.GetPoleValueDec("P_15") <> 0 Or Me.GetPoleValueDec("P_16") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_15", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_15")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_16", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_16")
      End If

      'P_17 i P18
      If Me.GetPoleValueDec("P_17") <> 0 Or Me.GetPoleValueDec("P_18") <> 0 Then

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_17", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_17")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_18", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_18")
      End If

      'P_19 i P20
      If Me.GetPoleValueDec("P_19") <> 0 Or Me.GetPoleValueDec("P_20") <> 0 Then

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_19", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_19")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_20", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_20")
      End If

      'P_21
      If Me.GetPoleValueDec("P_21") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_21", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_21")
      End If

      'P_22
      If Me.GetPoleValueDec("P_22") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_22", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_22")
      End If

      'P_23 i P24
      If Me.GetPoleValueDec("P_23") <> 0 Or Me.GetPoleValueDec("P_24") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_23", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_23")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_24", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_24")
      End If

      'P_25 i P26
      If Me.GetPoleValueDec("P_25") <> 0 Or Me.GetPoleValueDec("P_26") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_25", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_25")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_26", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_26")
      End If

      'P_27 oraz P_28
      If Me.GetPoleValueDec("P_27") <> 0 Or Me.GetPoleValueDec("P_28") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_27", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_27")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_28", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_28")
      End If


      'P_29 i P30
      If Me.GetPoleValueDec("P_29") <> 0 Or Me.GetPoleValueDec("P_30") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_29", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_29")
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_30", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_30")
      End If


      'P_31 i P_32
      If Me.GetPoleValueDec("P_31") <> 0 Or Me.GetPoleValueDec("P_32") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_31", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_31")
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_32", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_32")
      End If


      'P_33
      If Me.GetPoleValueDec("P_33") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_33", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_33")
      End If

      'P_34
      If Me.GetPoleValueDec("P_34") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_34", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_34")
      End If

      'P_35
      If Me.GetPoleValueDec("P_35") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_35", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_35")
      End If

      'P_36
      If Me.GetPoleValueDec("P_36") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_36", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_36")
      End If

      'P_37
      lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_37", lNameSpace))
      ' P_37 and P_38 are written unconditionally, even when 0.
      lBaseEl.Value = Me.GetPoleValueInt("P_37")
      'P_38
      lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_38", lNameSpace))
      lBaseEl.Value = Me.GetPoleValueInt("P_38")

      '39
      If Me.GetPoleValueDec("P_39") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_39", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_39")
      End If

      'P_40 i P41
      If Me.GetPoleValueDec("P_40") <> 0 Or Me.GetPoleValueDec("P_41") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_40", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_40")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_41", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_41")
      End If

      'P_42 i P43
      If Me.GetPoleValueDec("P_42") <> 0 Or Me.GetPoleValueDec("P_43") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_42", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_42")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_43", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_43")
      End If

      'P_44
      If Me.GetPoleValueDec("P_44") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_44", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_44")
      End If

      'P_45
      If Me.GetPoleValueDec("P_45") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_45", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_45")
      End If

      'P_46
      If Me.GetPoleValueDec("P_46") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_46", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_46")
      End If

      'P_47
      If Me.GetPoleValueDec("P_47") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_47", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_47")
      End If

      'P_48
      If Me.GetPoleValueDec("P_48") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_48", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_48")
      End If

      'P_49
      If Me.GetPoleValueDec("P_49") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_49", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_49")
      End If

      'P_50
      If Me.GetPoleValueDec("P_50") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_50", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_50")
      End If

      'P_51
      lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_51", lNameSpace))
      ' P_51 is written unconditionally, even when 0.
      lBaseEl.Value = Me.GetPoleValueInt("P_51")

      'P_52
      If Me.GetPoleValueDec("P_52") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_52", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_52")
      End If

      'P_53
      If Me.GetPoleValueDec("P_53") <> 0 Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_53", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_53")
      End If

      'P_54
      If Me.GetPoleValueInt("P_54") <> 0 Then
        ' The refund block depends on P_54: when it is 0, neither the P_55 to P_58 choice nor P_59
        ' to P_61 is written, even if P_59 is Yes.
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_54", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_54")


        'P_55
        If CType(Me.GetPole("P_55"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
          ' Only one of P_55 to P_58 is written: the ElseIf chain takes the first that is Yes, so
          ' any later ticked option is dropped. The chosen one is written as the string "1".
          lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_55", lNameSpace))
          lBaseEl.Value = "1"

        ElseIf CType(Me.GetPole("P_56"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
          'P_56
          lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_56", lNameSpace))
          lBaseEl.Value = "1"
        ElseIf CType(Me.GetPole("P_57"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
          'P_57
          lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_57", lNameSpace))
          lBaseEl.Value = "1"
        ElseIf CType(Me.GetPole("P_58"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
          'P_58
          lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_58", lNameSpace))
          lBaseEl.Value = "1"
        End If

        ' P_59 brings P_60 and P_61 with it; P_60 is written even when 0 and P_61 even when empty.
        If CType(Me.GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
          'P_59
          lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_59", lNameSpace))
          lBaseEl.Value = "1"

          'P_60
          lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_60", lNameSpace))
          lBaseEl.Value = Me.GetPoleValueInt("P_60")

          'P_61
          lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_61", lNameSpace))
          lBaseEl.Value = Me.GetPoleValue("P_61")
        End If
      End If

      'P_62
      If Me.GetPoleValueInt("P_62") <> 0 Then
        ' P_62 is written only when nonzero; after Przelicz it is never negative.
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_62", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_62")
      End If

      'P_63
      If CType(Me.GetPole("P_63"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        ' Flags P_63 to P_67 appear only when Yes, as the string "1"; No is expressed by leaving
        ' the element out.
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_63", lNameSpace))
        lBaseEl.Value = "1"
      End If
      'P_64
      If CType(Me.GetPole("P_64"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_64", lNameSpace))
        lBaseEl.Value = "1"
      End If
      'P_65
      If CType(Me.GetPole("P_65"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_65", lNameSpace))
        lBaseEl.Value = "1"
      End If
      'P_66
      If CType(Me.GetPole("P_66"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_66", lNameSpace))
        lBaseEl.Value = "1"
      End If
      'P_67
      If CType(Me.GetPole("P_67"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_67", lNameSpace))
        lBaseEl.Value = "1"
      End If
      'P_68 i 69 
      If Me.GetPoleValueInt("P_68") <> 0 Or Me.GetPoleValueInt("P_69") <> 0 Then
        ' P_68 and P_69 form a pair checked through GetPoleValueInt; either being nonzero writes
        ' both.
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_68", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_68")

        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_69", lNameSpace))
        lBaseEl.Value = Me.GetPoleValueInt("P_69")
      End If

      'P_ORDZU
      If Me.GetPoleValue("P_ORDZU") <> "" Then
        ' P_ORDZU is written only when its text is non-empty, unchanged.
        lBaseEl = lElPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_ORDZU", lNameSpace))
        lBaseEl.Value = Me.GetPoleValue("P_ORDZU")
      End If

      ' PozycjeSzczegolowe is attached after all positions have been appended; Pouczenia is then
      ' appended directly under Deklaracja, after it.
      lElDeklaracja.Elements.Add(lElPozycjeSzczegolowe)
      lBaseEl = lElDeklaracja.AppendChild(New PVXML.CXmlElementInt("Pouczenia", lNameSpace))
      If CType(Me.GetPole("Pouczenia"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        lBaseEl.Value = 1
      Else
        lBaseEl.Value = 0
        ' The element is still written as 0; the missing acknowledgement is reported through the
        ' CRet as an error item rather than by stopping the export.
        lRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "W deklaracji brak akceptacji pola 'Pouczenia' ")
      End If

    Catch ex As Exception
      ' Any exception ends the building early; lBaseEl still holds the last element created, and
      ' its Name shows where it stopped.
      Dim lStrErr As String = "Wystąpił problem podczas generowania deklaracji XML."
      If Not IsNothing(lBaseEl) Then
        lStrErr &= " Element: '" & lBaseEl.Name & "'."
      End If
      ' A new failed CRet replaces lRet, so info items added to the earlier lRet are not kept.
      lRet = New CRet(False, lStrErr & vbCrLf & ex.Message)
    End Try
    lStrXML = lElDeklaracja.XMLString()

    ' The root is handed back even after a failure, holding whatever was appended before the
    ' exception.
    lObjRetXmlElement = lElDeklaracja
    Return lRet
  End Function

  ''' <summary>
  ''' Builds the same declaration directly as a System.Xml document with an XML declaration, a
  ''' Deklaracja root and namespace attributes. Unlike GetAsPVXmlElement it writes every amount from
  ''' P_10 to P_53, plus P_62, P_68, P_69, P_ORDZU and Pouczenia, without checking their values,
  ''' taking each text from GetPoleXmlValue with XmlNone. Only the P_54 block, the P_59 block and
  ''' the flags P_63 to P_67 are conditional. There is no Try here, so an exception reaches the
  ''' caller.
  ''' </summary>
  Protected Overrides Function GetAsXmlDocument() As System.Xml.XmlDocument
    Dim retXmlDocument As System.Xml.XmlDocument = New System.Xml.XmlDocument
    ' lNspace1 is the namespace of every element created below; lNspace2 and the XML Schema
    ' instance namespace are only declared as prefixes on the root.
    Dim lNspace1 As String = "http://crd.gov.pl/wzor/2020/05/08/9394/"
    Dim lNspace2 As String = "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2020/03/11/eD/DefinicjeTypy/"

    Dim lNSxsi As String = "http://www.w3.org/2001/XMLSchema-instance"


    Dim lElDeklaracja As System.Xml.XmlElement
    Dim lElNaglowek As System.Xml.XmlElement
    Dim lElPozycjeSzczegolowe As System.Xml.XmlElement
    Dim lElement As System.Xml.XmlElement
    Dim lXMLDeclaration As System.Xml.XmlDeclaration

    ' UTF-8 declaration with an empty standalone value, appended before the root so it comes first
    ' in the document.
    lXMLDeclaration = retXmlDocument.CreateXmlDeclaration("1.0", "UTF-8", "")
    retXmlDocument.AppendChild(lXMLDeclaration)

    lElDeklaracja = retXmlDocument.CreateElement("Deklaracja", lNspace1)
    ' The prefixes etd, tns and xsi are declared as plain attributes on the root, while the
    ' elements themselves are created without a prefix in lNspace1.
    lElDeklaracja.SetAttribute("xmlns:etd", lNspace2)
    lElDeklaracja.SetAttribute("xmlns:tns", lNspace1)
    lElDeklaracja.SetAttribute("xmlns:xsi", lNSxsi)


    retXmlDocument.AppendChild(lElDeklaracja)

    ' Naglowek is appended to the root before PozycjeSzczegolowe, fixing their order in the
    ' output.
    lElNaglowek = lElDeklaracja.AppendChild(retXmlDocument.CreateElement("Naglowek", lNspace1))

    'Nagłowek
    lElement = lElNaglowek.AppendChild(retXmlDocument.CreateElement("KodFormularzaDekl", lNspace1))
    ' The header values repeat those shown on the header tab and written by GetAsPVXmlElement.
    lElement.InnerText = "VAT-7K"
    lElement.SetAttribute("kodPodatku", "VAT")
    lElement.SetAttribute("kodSystemowy", "VAT-7K (15)")
    lElement.SetAttribute("rodzajZobowiazania", "Z")
    lElement.SetAttribute("wersjaSchemy", "1-2E")

    lElement = lElNaglowek.AppendChild(retXmlDocument.CreateElement("WariantFormularzaDekl", lNspace1))
    lElement.InnerText = "15"

    lElement = lElNaglowek.AppendChild(retXmlDocument.CreateElement("Kwartal", lNspace1))
    ' Kwartal is written as CStr of OkresDo.Kwartal, so the period has to be set before export.
    lElement.InnerText = CStr(Me.OkresDo.Kwartal)

    lElPozycjeSzczegolowe = lElDeklaracja.AppendChild(retXmlDocument.CreateElement("PozycjeSzczegolowe", lNspace1))

    ' From here on every position is created regardless of its value; a zero amount is written as
    ' whatever GetPoleXmlValue returns for it.
    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_10", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_10", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_11", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_11", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_12", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_12", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_13", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_13", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_14", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_14", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_15", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_15", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_16", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_16", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_17", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_17", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_18", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_18", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_19", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_19", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_20", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_20", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_21", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_21", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_22", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_22", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_23", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_23", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_24", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_24", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_25", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_25", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_26", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_26", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_27", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_27", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_28", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_28", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_29", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_29", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_30", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_30", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_31", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_31", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_32", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_32", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_33", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_33", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_34", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_34", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_35", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_35", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_36", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_36", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_37", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_37", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_38", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_38", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_39", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_39", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_40", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_40", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_41", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_41", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_42", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_42", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_43", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_43", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_44", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_44", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_45", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_45", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_46", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_46", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_47", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_47", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_48", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_48", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_49", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_49", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_50", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_50", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_51", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_51", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_52", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_52", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_53", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_53", CBaseFormularz.eXmlFormat.XmlNone)


    ' P_54 is converted with CDec from its stored value and must be above 0 for P_54 and the P_55
    ' to P_58 choice to be written; the choice follows the same first-Yes order as
    ' GetAsPVXmlElement.
    If CDec(Me.GetPoleValue("P_54")) > 0 Then
      lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_54", lNspace1))
      lElement.InnerText = Me.GetPoleXmlValue("P_54", CBaseFormularz.eXmlFormat.XmlNone)

      If CType(Me.GetPole("P_55"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_55", lNspace1))
        lElement.InnerText = Me.GetPoleXmlValue("P_55", CBaseFormularz.eXmlFormat.XmlNone)
      ElseIf CType(Me.GetPole("P_56"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        'P_56
        lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_56", lNspace1))
        lElement.InnerText = Me.GetPoleXmlValue("P_56", CBaseFormularz.eXmlFormat.XmlNone)
      ElseIf CType(Me.GetPole("P_57"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        'P_57
        lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_57", lNspace1))
        lElement.InnerText = Me.GetPoleXmlValue("P_57", CBaseFormularz.eXmlFormat.XmlNone)
      ElseIf CType(Me.GetPole("P_58"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
        'P_58
        lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_58", lNspace1))
        lElement.InnerText = Me.GetPoleXmlValue("P_58", CBaseFormularz.eXmlFormat.XmlNone)
      End If
    End If

    ' Here P_59 to P_61 do not depend on P_54; they are written whenever P_59 is Yes.
    If CType(Me.GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
      'P_59
      lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_59", lNspace1))
      lElement.InnerText = Me.GetPoleXmlValue("P_59", CBaseFormularz.eXmlFormat.XmlNone)

      'P_60
      lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_60", lNspace1))
      lElement.InnerText = Me.GetPoleXmlValue("P_60", CBaseFormularz.eXmlFormat.XmlNone)

      'P_61
      lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_61", lNspace1))
      lElement.InnerText = Me.GetPoleXmlValue("P_61", CBaseFormularz.eXmlFormat.XmlNone)
    End If

    'P_62
    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_62", lNspace1))
    ' P_62 is written unconditionally here, unlike the nonzero check in GetAsPVXmlElement.
    lElement.InnerText = Me.GetPoleXmlValue("P_62", CBaseFormularz.eXmlFormat.XmlNone)

    'P_63
    If CType(Me.GetPole("P_63"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
      ' Flags are written only when Yes; the element text comes from GetPoleXmlValue rather than a
      ' literal "1".
      lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_63", lNspace1))
      lElement.InnerText = Me.GetPoleXmlValue("P_63", CBaseFormularz.eXmlFormat.XmlNone)
    End If

    'P_64
    If CType(Me.GetPole("P_64"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
      lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_64", lNspace1))
      lElement.InnerText = Me.GetPoleXmlValue("P_64", CBaseFormularz.eXmlFormat.XmlNone)
    End If

    'P_65
    If CType(Me.GetPole("P_65"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
      lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_65", lNspace1))
      lElement.InnerText = Me.GetPoleXmlValue("P_65", CBaseFormularz.eXmlFormat.XmlNone)
    End If

    'P_66
    If CType(Me.GetPole("P_66"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
      lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_66", lNspace1))
      lElement.InnerText = Me.GetPoleXmlValue("P_66", CBaseFormularz.eXmlFormat.XmlNone)
    End If

    'P_67
    If CType(Me.GetPole("P_67"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
      lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_67", lNspace1))
      lElement.InnerText = Me.GetPoleXmlValue("P_67", CBaseFormularz.eXmlFormat.XmlNone)
    End If

    'P_68
    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_68", lNspace1))
    ' P_68 and P_69 are always written here, even when both are 0.
    lElement.InnerText = Me.GetPoleXmlValue("P_68", CBaseFormularz.eXmlFormat.XmlNone)

    'P_69
    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_69", lNspace1))
    lElement.InnerText = Me.GetPoleXmlValue("P_69", CBaseFormularz.eXmlFormat.XmlNone)


    'P_ORDZU
    lElement = lElPozycjeSzczegolowe.AppendChild(retXmlDocument.CreateElement("P_ORDZU", lNspace1))
    ' P_ORDZU is always written, even with empty text.
    lElement.InnerText = Me.GetPoleXmlValue("P_ORDZU", CBaseFormularz.eXmlFormat.XmlNone)

    lElement = lElDeklaracja.AppendChild(retXmlDocument.CreateElement("Pouczenia", lNspace1))
    ' Pouczenia is appended under the root after PozycjeSzczegolowe, with no check of its value
    ' and no error item.
    lElement.InnerText = Me.GetPoleXmlValue("Pouczenia", CBaseFormularz.eXmlFormat.XmlNone)

    Return retXmlDocument
  End Function
  ''' <summary>
  ''' Registers the description text for each position symbol; PreparePola reads them back with
  ''' GetOpisPola to set each field's Opis, so the keys here must match the symbols used there
  ''' exactly.
  ''' </summary>
  Protected Overrides Sub FillCollOpisyPol()
    ' Each text repeats the on-screen label of the same position without its "P_nn." prefix.
    Me.AddOpisPola("P_10", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, zwolnionych od podatku")
    Me.AddOpisPola("P_11", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług poza terytorium kraju")
    Me.AddOpisPola("P_12", "Wysokość podstawy opodatkowania z tytułu świadczenia usług, o których mowa w art. 100 ust. 1 pkt 4 ustawy")
    Me.AddOpisPola("P_13", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 0%")
    Me.AddOpisPola("P_14", "Wysokość podstawy opodatkowania z tytułu dostawy towarów, o której mowa w art. 129 ustawy")
    Me.AddOpisPola("P_15", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    Me.AddOpisPola("P_16", "Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    Me.AddOpisPola("P_17", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    Me.AddOpisPola("P_18", "Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    Me.AddOpisPola("P_19", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    Me.AddOpisPola("P_20", "Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
    Me.AddOpisPola("P_21", "Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowej dostawy towarów")
    Me.AddOpisPola("P_22", "Wysokość podstawy opodatkowania z tytułu eksportu towarów")
    Me.AddOpisPola("P_23", "Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowego nabycia towarów")
    Me.AddOpisPola("P_24", "Wysokość podatku należnego z tytułu wewnątrzwspólnotowego nabycia towarów")
    Me.AddOpisPola("P_25", "Wysokość podstawy opodatkowania z tytułu importu towarów rozliczanego zgodnie z art. 33a ustawy")
    Me.AddOpisPola("P_26", "Wysokość podatku należnego z tytuł importu towarów rozliczanego zgodnie z art. 33a ustawy")
    Me.AddOpisPola("P_27", "Wysokość podstawy opodatkowania z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
    Me.AddOpisPola("P_28", "Wysokość podatku należnego z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
    Me.AddOpisPola("P_29", "Wysokość podstawy opodatkowania z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
    Me.AddOpisPola("P_30", "Wysokość podatku należnego z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
    Me.AddOpisPola("P_31", "Wysokość podstawy opodatkowania z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
    Me.AddOpisPola("P_32", "Wysokość podatku należnego z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
    Me.AddOpisPola("P_33", "Wysokość podatku należnego od towarów objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
    Me.AddOpisPola("P_34", "Wysokość zwrotu odliczonej lub zwróconej kwoty wydanej na zakup kas rejestrujących, o którym mowa w art. 111 ust. 6 ustawy")
    Me.AddOpisPola("P_35", "Wysokość podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazana w wysokości podatku należnego z tytułu określonego w P_24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
    Me.AddOpisPola("P_36", "Wysokość podatku od wewnątrzwspólnotowego nabycia towarów, o których mowa w art. 103 ust. 5aa ustawy, podlegająca wpłacie w terminach, o których mowa w art. 103 ust. 5a i 5b ustawy")
    ' The P_37 and P_38 texts list the same operands Przelicz sums, as does P_48 below, so
    ' changing a formula means updating these texts and the matching labels too.
    Me.AddOpisPola("P_37", "Łączna wysokość podstawy opodatkowania. Suma kwot z P_10, P_11, P_13, P_15, P_17, P_19, P_21, P_22, P_23, P_25, P_27, P_29, P_31")
    Me.AddOpisPola("P_38", "Łączna wysokość podatku należnego. Suma kwot z P_16, P_18, P_20, P_24, P_26, P_28, P_30, P_32, P_33, P_34 pomniejszona o kwotę z P_35 i P_36")
    Me.AddOpisPola("P_39", "Wysokość nadwyżki podatku naliczonego nad należnym z poprzedniej deklaracji")
    Me.AddOpisPola("P_40", "Wartość netto z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
    Me.AddOpisPola("P_41", "Wysokość podatku naliczonego z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
    Me.AddOpisPola("P_42", "Wartość netto z tytułu nabycia pozostałych towarów i usług")
    Me.AddOpisPola("P_43", "Wysokość podatku naliczonego z tytułu nabycia pozostałych towarów i usług")
    Me.AddOpisPola("P_44", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
    Me.AddOpisPola("P_45", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia pozostałych towarów i usług")
    Me.AddOpisPola("P_46", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy")
    Me.AddOpisPola("P_47", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy")
    Me.AddOpisPola("P_48", "Łączna wysokość podatku naliczonego do odliczenia. Suma kwot z P_39, P_41, P_43, P_44, P_45, P_46 i P_47")
    Me.AddOpisPola("P_49", "Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym pomniejszająca wysokość podatku należnego")
    Me.AddOpisPola("P_50", "Wysokość podatku objęta zaniechaniem poboru")
    Me.AddOpisPola("P_51", "Wysokość podatku podlegająca wpłacie do urzędu skarbowego")
    Me.AddOpisPola("P_52", "Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym przysługująca do zwrotu w danym okresie rozliczeniowym lub powiększająca wysokość podatku naliczonego do przeniesienia na następny okres rozliczeniowy")
    Me.AddOpisPola("P_53", "Wysokość nadwyżki podatku naliczonego nad należnym")
    Me.AddOpisPola("P_54", "Wysokość nadwyżki podatku naliczonego nad należnym do zwrotu na rachunek wskazany przez podatnika")
    ' For yes/no positions the descriptions say "1 - tak" while the checkbox labels say "v - tak";
    ' 1 is the value GetAsPVXmlElement writes for a Yes.
    Me.AddOpisPola("P_55", "Zwrot na rachunek VAT, o którym mowa w art. 87 ust. 6a ustawy: 1 - tak")
    Me.AddOpisPola("P_56", "Zwrot w terminie, o którym mowa w art. 87 ust. 6 ustawy: 1 - tak")
    Me.AddOpisPola("P_57", "Zwrot w terminie, o którym mowa w art. 87 ust. 2 ustawy: 1 - tak")
    Me.AddOpisPola("P_58", "Zwrot w terminie, o którym mowa w art. 87 ust. 5a zdanie pierwsze ustawy: 1 - tak")
    Me.AddOpisPola("P_59", "Zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych: 1 - tak")
    Me.AddOpisPola("P_60", "Wysokość zwrotu do zaliczenia na poczet przyszłych zobowiązań podatkowych")
    Me.AddOpisPola("P_61", "Rodzaj przyszłego zobowiązania podatkowego")
    Me.AddOpisPola("P_62", "Wysokość nadwyżki podatku naliczonego nad należnym do przeniesienia na następny okres rozliczeniowy")

    Me.AddOpisPola("P_63", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 119 ustawy: 1 - tak")
    Me.AddOpisPola("P_64", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 120 ust. 4 lub 5 ustawy: 1 - tak")
    Me.AddOpisPola("P_65", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 122 ustawy: 1 - tak")
    Me.AddOpisPola("P_66", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 136 ustawy: 1 - tak")
    Me.AddOpisPola("P_67", "Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy: 1 - tak")
    Me.AddOpisPola("P_68", "Wysokość korekty podstawy opodatkowania, o której mowa w art. 89a ust. 1 ustawy")
    Me.AddOpisPola("P_69", "Wysokość korekty podatku należnego, o której mowa w art. 89a ust. 1 ustawy")
    ' P_ORDZU is the last entry; there is none for Pouczenia or the header symbols.
    Me.AddOpisPola("P_ORDZU", "Uzasadnienie przyczyn złożenia korekty")


  End Sub


End Class
