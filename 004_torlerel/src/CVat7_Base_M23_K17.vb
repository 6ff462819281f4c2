''' <summary>
''' Builds and calculates a VAT declaration form in two variants, VAT-7 and VAT-7K, chosen by
''' mvarSubTyp. PreparePola lays out five tabs of labels, amount fields and tick boxes, each keyed
''' by a string symbol. Oblicz fills the amounts from the sales, purchase and other-document VAT
''' registers and then calls Przelicz. Przelicz derives the totals and applies the caps.
''' GetAsPVXmlElement writes the declaration XML from whatever values the fields hold, so the
''' exported amounts are the capped ones only if Przelicz ran after the last edit. Every method
''' after PreparePola reaches fields by symbol, so those symbols must exist first, and
''' OnChkBoxCheckedChanged keeps the P_60 and P_61 controls in step with the P_59 tick.
''' </summary>
Public MustInherit Class CVat7_Base_M23_K17
    Inherits CBaseFormularz

    ''' <summary>
    ''' The other two constructors reach the base class through this one, by Me.New, so the base
    ''' set-up always runs before Db is assigned or Fill is called.
    ''' </summary>
    Friend  Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' The database object is assigned after the parameterless constructor has finished.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb)
        ' Me.New has to be the first statement of a chained constructor in VB, so Db can only be
        ' assigned once the whole base construction has finished.
        Me.New
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' Fill runs only for a positive id; zero or a negative id leaves an empty new form.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New
        ' Fill runs inside this constructor, so it completes before the body of any derived-class
        ' constructor. A derived class cannot use its own constructor body to prepare state that
        ' Fill needs.
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' XML file export is switched off for this form.
    ''' </summary>
    Public Overrides Function AllowExportAsXmlFile() As Boolean
        ' The answer is a fixed False. It does not depend on the subtype, the period or any field
        ' value, so neither variant of the form offers XML file export through this switch.
        Return False
    End Function

    ''' <summary>
    ''' This form supplies no report object and returns Nothing.
    ''' </summary>
    Friend Overrides Function ReportObject() As CBaseReport
        ' Callers get Nothing for both subtypes. Any printing path that goes through ReportObject
        ' has to expect a missing report object for this form.
        Return Nothing
    End Function

    ''' <summary>
    ''' Restricts report rows to field symbols that begin with "P_". Labels (L_...), header fields
    ''' and Pouczenia fall outside the filter, while P_ORDZU and the P_ tick fields fall inside.
    ''' </summary>
    Public Overrides Function GetDefaultReportWhereItemsPola() As System.Collections.Specialized.StringCollection
        ' A new collection is built on every call, so a caller that adds its own conditions to the
        ' result does not change what the next call returns.
        Dim lCollRet As New System.Collections.Specialized.StringCollection
        ' The condition is raw SQL text over tbPolaFormularzy.Symbol. LEFT(...,2) compares the
        ' first two characters, so 'P_360' and 'P_ORDZU' pass and 'L_P_10' or 'NIP' do not. The
        ' table and column names must match the query that receives this collection.
        lCollRet.Add("LEFT(tbPolaFormularzy.Symbol,2) = 'P_'")
        Return lCollRet
    End Function

    ''' <summary>
    ''' Builds five tabs in display order: header, tax due, input tax, settlement and additional
    ''' information. Every symbol created here is looked up by name in Przelicz, Oblicz and
    ''' GetAsPVXmlElement, and several lookups are cast straight to a field type. A renamed symbol,
    ''' or a changed field type, breaks those methods.
    ''' </summary>
    Friend Overrides Function PreparePola() As CRet
        ' lRet is returned exactly as created. Nothing in the layout adds an info item or marks it
        ' as failed, so callers always get the default result from this method.
        Dim lRet As New CRet

        ' Left indent used only for the text values on the header tab. The amount fields on the
        ' later tabs use the 850 column instead.
        Dim L_LeftMargin As Int16 = 40
        Dim L_PoleWidthOpis As Int16 = 600
        ' The value 850 is used twice: as the SpaceLeft of every amount field, and, less the 80
        ' below, as the width of every description label. The label therefore ends exactly where
        ' its amount field begins.
        Dim L_PoleWidthPolePodsum_1 As Int16 = 850
        Dim L_PoleWidthPolePodsum_2 As Int16 = 80
        ' Every description label uses this height. The exceptions are the long P_59 request text
        ' and the first Pouczenia paragraph, which are set to 60.
        Dim L_PoleHeightOpisDoPola As Int16 = 30

        ' The same three variables are reused for every tab, section and field. Each object is
        ' added to its parent collection before the variable is pointed at the next one, so the
        ' parent keeps the reference.
        Dim lZakladka As CZakladkaFormularza = Nothing
        Dim lSekcja As CSekcjaFormularza = Nothing
        Dim lPole As CBasePoleFormularza = Nothing

        ' Tab 1 holds only read-only header text. None of its field symbols begin with P_, so the
        ' report filter in GetDefaultReportWhereItemsPola leaves all of them out.
        lZakladka = New CZakladkaFormularza(Me)
        lZakladka.Symbol = "NAGLOWEK"
        lZakladka.Nazwa = "Nagłówek"
        ' Clearing the variable before New does not touch the section already added. Each previous
        ' section stays inside its tab's Sekcje collection.
        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_KODFD"
        lSekcja.Nazwa = "Kod formularza deklaracji"
        ' Labels and values go into Pola in the order they are added, and that order is how they
        ' appear. Each L_ label is followed by the value field it describes.
        lPole = New CPoleFormularzaLabel("L_KodFormularzaDekl", "Kod formularza deklaracji: ")
        lSekcja.Pola.Add(lPole)
        ' The on-screen form code depends on the subtype: VAT-7 for Vat_7_23 and VAT-7K for
        ' Vat_7_K_17. It must stay in step with the XML header.
        Select Case mvarSubTyp
            Case eSubTyp.Vat_7_23
                lPole = New CPoleFormularzaTextLabel("KodFormularzaDekl", "VAT-7")
            Case eSubTyp.Vat_7_K_17
                lPole = New CPoleFormularzaTextLabel("KodFormularzaDekl", "VAT-7K")
            Case Else
        End Select

        lPole.SpaceLeft = L_LeftMargin
        ' The width 120 is shared by every header text value: form code, system code, tax code,
        ' obligation type, schema version and variant.
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_KODSYSTEMOWY", "Kod systemowy")
        lSekcja.Pola.Add(lPole)
        ' kodSystemowy takes its text from SubTypAsString, the same call that feeds the
        ' kodSystemowy XML attribute, so the screen and the XML header show the same system code.
        lPole = New CPoleFormularzaTextLabel("kodSystemowy", SubTypAsString())
        lPole.SpaceLeft = L_LeftMargin
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_KODPODATKU", "Kod podatku")
        lSekcja.Pola.Add(lPole)
        ' The literals "VAT" here and "Z" below are repeated as the kodPodatku and
        ' rodzajZobowiazania attributes in GetAsPVXmlElement. Changing one without the other would
        ' make the screen and the file disagree.
        lPole = New CPoleFormularzaTextLabel("kodPodatku", "VAT")
        lPole.SpaceLeft = L_LeftMargin
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_rodzajZobowiazania", "Rodzaj zobowiazania")
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaTextLabel("rodzajZobowiazania", "Z")
        lPole.SpaceLeft = L_LeftMargin
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        lPole = New CPoleFormularzaLabel("L_wersjaSchemy", "Wersja schemy")
        lSekcja.Pola.Add(lPole)
        ' The schema version shown here is the same literal written to the XML header; both must
        ' be changed together.
        lPole = New CPoleFormularzaTextLabel("wersjaSchemy", "1-0E")
        lPole.SpaceLeft = L_LeftMargin
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        ' The first header section closes here with five label/value pairs. The form variant gets
        ' a section of its own below.
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_WariantFormularzaDekl"
        lSekcja.Nazwa = "Wariant formularza deklaracji"
        lPole = New CPoleFormularzaLabel("L_WariantFormularzaDekl", "Wariant formularza deklaracji: ")
        lSekcja.Pola.Add(lPole)

        ' SubTypAsInt supplies the variant number. The same call writes WariantFormularzaDekl in
        ' the XML header, so both follow the subtype.
        lPole = New CPoleFormularzaTextLabel("WariantFormularzaDekl", SubTypAsInt())
        lPole.SpaceLeft = L_LeftMargin
        lPole.Width = 120
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)
        ' The header tab is added to Me.Zakladki first, ahead of the four tabs built below.
        Me.Zakladki.Add(lZakladka)

        ' Tab 2 holds the tax-due fields P_10 to P_38. Where the form pairs a base with its tax,
        ' the two share one section, and Oblicz fills both from the same register query.
        lZakladka = New CZakladkaFormularza(Me)
        lZakladka.Symbol = "P_10_P_38"
        lZakladka.Nazwa = "Podatek należny"

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        ' Section names are empty here and in every later section. Only the two header sections
        ' and the tabs carry names.
        lSekcja.Symbol = "S_P_10"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_10", "P_10. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, zwolnionych od podatku")
        ' AutoSize is switched off so that the fixed Width and Height set on the next lines decide
        ' the label's size rather than the length of its text.
        lPole.AutoSize = False
        ' The description label is 850 - 80 = 770 wide. The amount field is placed at 850 on the
        ' same row, because NewRow is False, so it sits just after the label.
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' Amounts are whole numbers shown in groups of three; for example, 1234567 is displayed as
        ' "1 234 567".
        lPole = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
        ' GetOpisPola looks up the text stored under the same symbol in FillCollOpisyPol. A symbol
        ' with no entry there gets whatever GetOpisPola returns for an unknown key.
        lPole.Opis = GetOpisPola("P_10")
        lPole.NewRow = False
        ' Every amount field on the four amount tabs uses this same SpaceLeft, so all amounts line
        ' up in one column.
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1

        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        ' P_11 and P_12 share a section because Oblicz fills P_12 as a part of P_11, and the XML
        ' writer writes them as a pair.
        lSekcja.Symbol = "S_P_11_P_12"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_11", "P_11. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług poza terytorium kraju")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_11 is the only field in this section included in P_37. P_12 is left out of that sum
        ' because its amount is already inside P_11.
        lPole = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_11")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_12", "P_12. Wysokość podstawy opodatkowania z tytułu świadczenia usług, o których mowa w art. 100 ust. 1 pkt 4 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_12", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_12")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        ' P_13 and P_14 are related in the same way as P_11 and P_12: P_14 is part of P_13, and
        ' only P_13 enters the P_37 total.
        lSekcja.Symbol = "S_P_13_P_14"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_13", "P_13. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 0%")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_13 receives domestic taxed sales queried with the pair 0, 0, plus the art. 129 base.
        ' The XML writes P_13 and P_14 together whenever either of them is non-zero.
        lPole = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_13")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_14", "P_14. Wysokość podstawy opodatkowania z tytułu dostawy towarów, o której mowa w art. 129 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_14")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        ' From here on, each paired section holds a base field with an odd number and its tax
        ' field with the next even number. This matches the paired tests in GetAsPVXmlElement.
        lSekcja.Symbol = "S_P_15_P_16"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_15", "P_15. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_15 and P_16 are filled from four subject types queried with the pair 5, 5. Only P_15
        ' enters P_37, and only P_16 enters P_38.
        lPole = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_15")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_16", "P_16. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_16")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_17_P_18"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_17", "P_17. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_17 and P_18 are filled from the same four subject types as P_15 and P_16, but queried
        ' with the pair 7, 8.
        lPole = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_17")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_18", "P_18. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_18")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_19_P_20"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_19", "P_19. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_19 and P_20 use the same four subject types again, this time with the pair 22, 23.
        ' P_19 enters P_37 and P_20 enters P_38.
        lPole = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_19")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_20", "P_20. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_20")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        ' P_21 and P_22 are base-only fields. Oblicz keeps only the base output of their queries,
        ' and the XML writer tests each of them on its own.
        lSekcja.Symbol = "S_P_21"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_21", "P_21. Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowej dostawy towarów")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_21 is filled from intra-community supplies of goods with the Any rate type, so every
        ' rate counts toward it. It is one of the thirteen fields added into P_37.
        lPole = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_21")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_22"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_22", "P_22. Wysokość podstawy opodatkowania z tytułu eksportu towarów")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_22 is filled from export sales in the same way as P_21, base only, and is added into
        ' P_37.
        lPole = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_22")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_23_P_24"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_23", "P_23. Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowego nabycia towarów")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_23 and P_24 come from a single register query, base and VAT respectively, so the pair
        ' is always filled from the same set of documents.
        lPole = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_23")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_24", "P_24. Wysokość podatku należnego z tytułu wewnątrzwspólnotowego nabycia towarów")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_24 is added into P_38. The P_35 label refers to it, and P_35 is then subtracted from
        ' P_38 in Przelicz.
        lPole = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_24")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_25_P_28"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_25", "P_25. Wysokość podstawy opodatkowania z tytułu importu towarów rozliczanego zgodnie z art. 33a ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_25 and P_26 come from one import-of-goods query. P_25 is added to P_37 and P_26 to
        ' P_38.
        lPole = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_25")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_26", "P_26. Wysokość podatku należnego z tytuł importu towarów rozliczanego zgodnie z art. 33a ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_26")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_27_P_28"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_27", "P_27. Wysokość podstawy opodatkowania z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_27 and P_28 cover imported services outside art. 28b and are filled from one query,
        ' base and VAT.
        lPole = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_27")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_28", "P_28. Wysokość podatku należnego z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_28")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_29_P_30"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_29", "P_29. Wysokość podstawy opodatkowania z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_29 and P_30 cover imported services under art. 28b. Oblicz fills them from a subject
        ' type distinct from the one used for P_27 and P_28.
        lPole = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_29")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_30", "P_30. Wysokość podatku należnego z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_30")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_31_P_32"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_31", "P_31. Wysokość podstawy opodatkowania z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_31 and P_32 are the last pair on this tab. P_31 closes the list of thirteen bases
        ' added into P_37.
        lPole = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_31")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_32", "P_32. Wysokość podatku należnego z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_32")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        ' P_33 to P_36 and P_360 each sit in a section of their own. Oblicz fills P_33 to P_36
        ' with no 'FP' filter, and it never writes P_360.
        lSekcja.Symbol = "S_P_33"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_33", "P_33. Wysokość podatku należnego od towarów objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' Oblicz takes only the VAT output of its query for P_33, and Przelicz adds P_33 into
        ' P_38.
        lPole = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_33")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_34"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_34", "P_34. Wysokość zwrotu odliczonej lub zwróconej kwoty wydanej na zakup kas rejestrujących, o którym mowa w art. 111 ust. 6 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_34 is filled from the base output of its query, unlike P_33, P_35 and P_36, yet
        ' Przelicz still adds it into the tax total P_38.
        lPole = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_34")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_35"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_35", "P_35. Wysokość podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazana w wysokości podatku należnego z tytułu określonego w P_24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_35 is subtracted from P_38, not added. For example, P_24 = 500 with P_35 = 500 and no
        ' other tax gives P_38 = 0.
        lPole = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_35")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_36"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_36", "P_36. Wysokość podatku od wewnątrzwspólnotowego nabycia towarów, o których mowa w art. 103 ust. 5aa ustawy, podlegająca wpłacie w terminach, o których mowa w art. 103 ust. 5a i 5b ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_36 is subtracted from P_38 in the same way as P_35, and it comes from the VAT output
        ' of its own register query.
        lPole = New CPoleFormularzaDec("P_36", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_36")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        ' Oblicz does not touch P_360, so it holds only what the user types. Przelicz subtracts it
        ' from P_38 together with P_35 and P_36.
        lSekcja.Symbol = "S_P_360"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_360", "P_360. Wysokość podatku od niezwróconej kaucji pobranej za produkty w opakowaniach na napoje objęte systemem kaucyjnym, podlegająca wpłacie przez podmiot reprezentujący, o którym mowa w art. 17b ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' Like the other subtracted fields, P_360 is written to the XML only when it is non-zero.
        lPole = New CPoleFormularzaDec("P_360", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_360")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_37_P_38"
        lSekcja.Nazwa = ""
        ' The label lists the same thirteen fields that Przelicz adds into P_37. P_12 and P_14 are
        ' left out because Oblicz has already folded them into P_11 and P_13.
        lPole = New CPoleFormularzaLabel("L_P_37", "P_37. Łączna wysokość podstawy opodatkowania. Suma kwot z P_10, P_11, P_13, P_15, P_17, P_19, P_21, P_22, P_23, P_25, P_27, P_29, P_31")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_37 is written by Przelicz and read only by the XML writer; nothing later in the
        ' calculation depends on it.
        lPole = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_37")
        ' P_37 is computed in Przelicz, so the field is not editable. The same applies to P_38,
        ' P_48, P_51, P_53 and P_62.
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_38", "P_38. Łączna wysokość podatku należnego. Suma kwot z P_16, P_18, P_20, P_24, P_26, P_28, P_30, P_32, P_33, P_34 pomniejszona o kwotę z P_35, P_36 i P_360")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_38", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_38")
        ' P_38 is not clamped, so it can go negative when P_35, P_36 and P_360 together exceed the
        ' added tax fields. The P_49, P_50 and P_51 steps then treat it as no tax due.
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        Me.Zakladki.Add(lZakladka)

        ' Tab 3 collects the input-tax side, P_39 to P_48, which Przelicz sums into P_48.
        lZakladka = New CZakladkaFormularza(Me)
        lZakladka.Symbol = "S_P_39_P_48"
        lZakladka.Nazwa = "Podatek naliczony"

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_39"
        lSekcja.Nazwa = ""
        ' P_39 is not filled by Oblicz, so the surplus carried over from the previous declaration
        ' is typed by the user and goes straight into P_48.
        lPole = New CPoleFormularzaLabel("L_P_39", "P_39. Wysokość nadwyżki podatku naliczonego nad należnym z poprzedniej deklaracji")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_39 is written to the XML on its own test, only when it is non-zero, and it has no
        ' partner field.
        lPole = New CPoleFormularzaDec("P_39", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_39")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_40_P_41"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_40", "P_40. Wartość netto z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_40 and P_41 form a pair, net value and input tax. Only P_41 enters the P_48 sum.
        lPole = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_40")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_41", "P_41. Wysokość podatku naliczonego z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_41")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_42_P_43"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_42", "P_42. Wartość netto z tytułu nabycia pozostałych towarów i usług")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_42")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_43", "P_43. Wysokość podatku naliczonego z tytułu nabycia pozostałych towarów i usług")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_43", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_43")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_44"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_44", "P_44. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_44 stands alone in its section and is added into P_48 with P_45, P_46 and P_47.
        lPole = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_44")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_45"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_45", "P_45. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia pozostałych towarów i usług")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_45", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_45")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_46"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_46", "P_46. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_46")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_47"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_47", "P_47. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_47", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_47")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_48"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_48", "P_48. Łączna wysokość podatku naliczonego do odliczenia. Suma kwot z P_39, P_41, P_43, P_44, P_45, P_46 i P_47")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_48 includes P_39, so a carried-over surplus raises the deductible total before P_49 is
        ' capped against P_38 - P_48.
        lPole = New CPoleFormularzaDec("P_48", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_48")
        ' P_48 is computed and therefore disabled. Any value typed into it through other means is
        ' overwritten on the next Przelicz.
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        Me.Zakladki.Add(lZakladka)

        ' Tab 4 holds the settlement: the capped deductions P_49 and P_50, the payable amount
        ' P_51, the surplus P_53, and how that surplus splits into the refund P_54, the offset
        ' P_60 and the carry-forward P_62.
        lZakladka = New CZakladkaFormularza(Me)
        lZakladka.Symbol = "S_P_49_P_62"
        lZakladka.Nazwa = "Obliczenie zobowiązania / zwrotu"


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_49"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_49", "P_49. Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym pomniejszająca wysokość podatku należnego")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_49 is typed by the user and not filled by Oblicz. Przelicz limits it to P_38 - P_48
        ' and forces it to 0 when there is no positive remainder.
        lPole = New CPoleFormularzaDec("P_49", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_49")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_50"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_50", "P_50. Wysokość podatku objęta zaniechaniem poboru")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_50 is typed as well and is capped after P_49, against the part of P_38 - P_48 that
        ' P_49 leaves over.
        lPole = New CPoleFormularzaDec("P_50", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_50")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_51"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_51", "P_51. Wysokość podatku podlegająca wpłacie do urzędu skarbowego")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_51 is always overwritten by Przelicz with P_38 - P_48 - P_49 - P_50, or with 0 when
        ' P_48 is not below P_38. The XML always writes it.
        lPole = New CPoleFormularzaDec("P_51", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_51")
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_52"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_52", "P_52. Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym przysługująca do zwrotu w danym okresie rozliczeniowym lub powiększająca wysokość podatku naliczonego do przeniesienia na następny okres rozliczeniowy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_52 is typed. Przelicz raises it to 0 when it is negative, applies no upper limit, and
        ' then adds it into P_53.
        lPole = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_52")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_53"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_53", "P_53. Wysokość nadwyżki podatku naliczonego nad należnym")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_53 is computed from P_48 - P_38 + P_52. It is disabled because every Przelicz
        ' overwrites it.
        lPole = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_53")
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)


        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_54_P_58"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_54", "P_54. Wysokość nadwyżki podatku naliczonego nad należnym do zwrotu na rachunek wskazany przez podatnika")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_54 is typed but capped at P_53, and raised to 0 when negative. Whether it is above
        ' zero decides if the five refund options below are enabled.
        lPole = New CPoleFormularzaDec("P_54", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_54")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)

        ' The refund options share the group P_54. The XML writer exports only the first ticked
        ' one, in the order P_540, P_55, P_56, P_560, P_58.
        lPole = New CPoleFormularzaWybor1("P_540", CApp.YesNo.No, "P_540. Zwrot na rachunek rozliczeniowy podatnika w terminie 15 dni: v - tak", "")
        lPole.Opis = GetOpisPola("P_540")
        lPole.AutoSize = True
        ' All five refund options carry the same ChkGroup value, P_54, which names the amount
        ' field they belong to.
        lPole.ChkGroup = "P_54"
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaWybor1("P_55", CApp.YesNo.No, "P_55. Zwrot na rachunek VAT podatnika w terminie 25 dni: v - tak", "")
        lPole.Opis = GetOpisPola("P_55")
        lPole.AutoSize = True
        lPole.ChkGroup = "P_54"
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaWybor1("P_56", CApp.YesNo.No, "P_56. Zwrot na rachunek rozliczeniowy podatnika w terminie 25 dni (art. 87 ust. 6 ustawy): v - tak", "")
        lPole.Opis = GetOpisPola("P_56")
        lPole.AutoSize = True
        lPole.ChkGroup = "P_54"
        lSekcja.Pola.Add(lPole)

        ' P_560 sits between P_56 and P_58 in the group, and it keeps that place in the order the
        ' XML writer checks the options.
        lPole = New CPoleFormularzaWybor1("P_560", CApp.YesNo.No, "P_560. Zwrot na rachunek rozliczeniowy podatnika w terminie 40 dni: v - tak", "")
        lPole.Opis = GetOpisPola("P_560")
        lPole.AutoSize = True
        lPole.ChkGroup = "P_54"
        lSekcja.Pola.Add(lPole)

        ' P_58 is the last option checked by the XML writer, so it is exported only when none of
        ' the four options above it is ticked.
        lPole = New CPoleFormularzaWybor1("P_58", CApp.YesNo.No, "P_58. Zwrot na rachunek rozliczeniowy podatnika w terminie 180 dni: v - tak", "")
        lPole.Opis = GetOpisPola("P_58")
        lPole.AutoSize = True
        lPole.ChkGroup = "P_54"
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_59_P_61"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_59_P_61", "Podatnik wnosi o zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych, zgodnie z art. 76 § 1 i art. 76b § 1 ustawy z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz. U. z 2019 r. poz. 900, z późn. zm.), wraz z podaniem wysokości zaliczenia oraz rodzaju zobowiązania podatkowego")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        ' This label is twice the usual height, since it carries the longest text in the section.
        lPole.Height = 60
        lSekcja.Pola.Add(lPole)
        ' P_59 has no group. OnChkBoxCheckedChanged uses it to switch P_60 and P_61 on or off, and
        ' Przelicz clears P_60 while it is unticked.
        lPole = New CPoleFormularzaWybor1("P_59", CApp.YesNo.No, "P_59. Zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych: v - tak", "")
        ' P_59 is not reset by Oblicz, so a tick survives a recalculation. Przelicz still caps or
        ' clears P_60 according to this tick.
        lPole.Opis = GetOpisPola("P_59")
        lPole.AutoSize = True

        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_60", "P_60. Wysokość zwrotu do zaliczenia na poczet przyszłych zobowiązań podatkowych")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_60 is capped at P_54 and raised to 0 when negative while P_59 is ticked, and it is set
        ' to 0 while P_59 is not ticked.
        lPole = New CPoleFormularzaDec("P_60", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_60")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_61", "P_61. Rodzaj przyszłego zobowiązania podatkowego")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_61 is free text, not an amount. It gets no SpaceLeft, and the XML writer reads it
        ' through GetPoleValue as a string.
        lPole = New CPoleFormularzaText("P_61", "")
        lPole.Opis = GetOpisPola("P_61")
        ' The text entered for P_61 is limited to 255 characters; the same limit applies to
        ' P_ORDZU below.
        lPole.MaxLenght = 255
        lPole.Width = 700
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_62"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_62", "P_62. Wysokość nadwyżki podatku naliczonego nad należnym do przeniesienia na następny okres rozliczeniowy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_62 is always overwritten by Przelicz with P_53 - P_54, so the field is disabled like
        ' the other computed amounts.
        lPole = New CPoleFormularzaDec("P_62", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_62")
        lPole.Enabled = False
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        Me.Zakladki.Add(lZakladka)

        ' Tab 5 holds the additional flags, the art. 89a correction amounts, the reason for a
        ' correction and the acceptance of the instructions.
        lZakladka = New CZakladkaFormularza(Me)
        lZakladka.Symbol = "P_63_P_ORDZU"
        lZakladka.Nazwa = "Informacje dodatkowe / pouczenia"

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_63_P_66"
        lSekcja.Nazwa = ""
        ' P_63 to P_660 are independent tick boxes with no group. Each is reset to No by Oblicz
        ' and written to the XML as "1" only when ticked.
        lPole = New CPoleFormularzaWybor1("P_63", CApp.YesNo.No, "P_63. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 119 ustawy: v - tak", "")
        lPole.Opis = GetOpisPola("P_63")
        lPole.AutoSize = True
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaWybor1("P_64", CApp.YesNo.No, "P_64. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 120 ust. 4 lub 5 ustawy: v - tak", "")
        lPole.Opis = GetOpisPola("P_64")
        lPole.AutoSize = True
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaWybor1("P_65", CApp.YesNo.No, "P_65. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 122 ustawy: v - tak", "")
        lPole.Opis = GetOpisPola("P_65")
        lPole.AutoSize = True
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaWybor1("P_66", CApp.YesNo.No, "P_66. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 136 ustawy: v - tak", "")
        lPole.Opis = GetOpisPola("P_66")
        lPole.AutoSize = True
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaWybor1("P_660", CApp.YesNo.No, "P_660. Podatnik ułatwiał w okresie rozliczeniowym dokonanie czynności, o których mowa w art. 109b ust. 4 ustawy: v - tak", "")
        lPole.Opis = GetOpisPola("P_660")
        lPole.AutoSize = True
        lSekcja.Pola.Add(lPole)

        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_67"
        lSekcja.Nazwa = ""
        ' P_67 follows the same pattern: it is reset by Oblicz and exported only when ticked.
        lPole = New CPoleFormularzaWybor1("P_67", CApp.YesNo.No, "P_67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy: v - tak", "")
        lPole.Opis = GetOpisPola("P_67")
        lPole.AutoSize = True
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_68_P_69"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_68", "P_68. Wysokość korekty podstawy opodatkowania, o której mowa w art. 89a ust. 1 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_68 and P_69 are filled by Oblicz from the art. 89a ust. 1 correction type, and
        ' Przelicz replaces any positive value with 0.
        lPole = New CPoleFormularzaDec("P_68", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_68")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_P_69", "P_69. Wysokość korekty podatku należnego, o której mowa w art. 89a ust. 1 ustawy")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaDec("P_69", 0, "### ### ##0")
        lPole.Opis = GetOpisPola("P_69")
        lPole.NewRow = False
        lPole.SpaceLeft = L_PoleWidthPolePodsum_1
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_P_ORDZU"
        lSekcja.Nazwa = ""
        lPole = New CPoleFormularzaLabel("L_P_ORDZU", "P_ORDZU. Uzasadnienie przyczyn złożenia korekty")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        ' P_ORDZU starts empty and is never set by Oblicz. The XML writer includes it only when
        ' the user has typed a reason.
        lPole = New CPoleFormularzaText("P_ORDZU", "")
        lPole.Opis = GetOpisPola("P_ORDZU")
        lPole.MaxLenght = 255
        lPole.Width = 700
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)

        lSekcja = Nothing
        lSekcja = New CSekcjaFormularza(Me)
        lSekcja.Symbol = "S_Pouczenia"
        lSekcja.Nazwa = ""
        ' The description is left empty, so this field gets no text from FillCollOpisyPol; the XML
        ' writer reports an error while it is unticked.
        lPole = New CPoleFormularzaWybor1("Pouczenia", CApp.YesNo.No, "Potwierdzam zapoznanie się z treścią i akceptację poniższe pouczenia:", "")
        lPole.Opis = ""
        lPole.AutoSize = True
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_Pouczenia_01", "W przypadku niewpłacenia w obowiązującym terminie podatku podlegającego wpłacie do urzędu skarbowego lub wpłacenia go w niepełnej wysokości niniejsza deklaracja stanowi podstawę do wystawienia tytułu wykonawczego zgodnie z przepisami o postępowaniu egzekucyjnym w administracji.")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        ' The first instruction paragraph is twice the usual height, like the P_59 request text.
        lPole.Height = 60
        lSekcja.Pola.Add(lPole)
        lPole = New CPoleFormularzaLabel("L_Pouczenia_02", "Za podanie nieprawdy lub zatajenie prawdy i przez to narażenie podatku na uszczuplenie grozi odpowiedzialność przewidziana w przepisach Kodeksu karnego skarbowego.")
        lPole.AutoSize = False
        lPole.Width = L_PoleWidthPolePodsum_1 - L_PoleWidthPolePodsum_2
        lPole.Height = L_PoleHeightOpisDoPola
        lSekcja.Pola.Add(lPole)
        lZakladka.Sekcje.Add(lSekcja)
        ' The fifth and last tab is added. The symbols created across all five tabs are the ones
        ' the later methods look up.
        Me.Zakladki.Add(lZakladka)

        Return lRet
    End Function

    ''' <summary>
    ''' Ticking P_59 enables the P_60 and P_61 controls, and unticking disables them. The checks
    ''' cover a field or control that does not exist yet. On the assignment lines, the second = is a
    ''' comparison, so Enabled becomes True only for Yes.
    ''' </summary>
    Public Overrides Sub OnChkBoxCheckedChanged(ByVal lStrSymbol As String, ByVal lValue As CApp.YesNo)
        ' Only P_59 triggers a reaction. Any other symbol, including the refund options and P_63
        ' to P_67, falls through the Select with no effect.
        Select Case lStrSymbol
            Case "P_59"
                Dim lPole As CBasePoleFormularza = Nothing

                ' Each dependent field is fetched fresh by symbol, so the change applies to
                ' whichever control is attached to it at the time of the event.
                lPole = GetPole("P_60")
                If Not IsNothing(lPole) Then
                    If Not IsNothing(lPole.Ctrl) Then
                        ' Only the control's Enabled changes. The field's own Enabled and its
                        ' value are left alone; the P_60 amount is cleared separately by Przelicz
                        ' while P_59 is unticked.
                        lPole.Ctrl.Enabled = lValue = CApp.YesNo.Yes
                    End If
                End If
                lPole = GetPole("P_61")
                If Not IsNothing(lPole) Then
                    If Not IsNothing(lPole.Ctrl) Then
                        lPole.Ctrl.Enabled = lValue = CApp.YesNo.Yes
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Recomputes the totals P_37, P_38 and P_48, then applies the caps in a fixed order. P_49 is
    ''' capped before P_50, both before P_51, P_53 before P_54, P_54 before P_60 and P_62. Each step
    ''' reads fields written by the earlier steps, so moving a block changes the results. It is
    ''' called at the end of Oblicz and may also be called on its own.
    ''' </summary>
    Friend Overrides Function Przelicz() As CRet
        ' lRet is never given an error, so callers always get the default result, even when a cap
        ' has silently replaced a typed value.
        Dim lRet As New CRet
        Dim lSuma As Decimal = 0

        lSuma = 0
        ' Example: P_10 = 100, P_11 = 1400 and P_13 = 2300, with the other ten fields at zero,
        ' give P_37 = 3800. Every CType here expects a CPoleFormularzaDec field.
        lSuma += CType(GetPole("P_10"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_11"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_13"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_15"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_17"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_19"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_21"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_22"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_23"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_25"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_27"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_29"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_31"), CPoleFormularzaDec).Value
        ' P_37 is written before anything else and is not read again in this method; it only feeds
        ' the XML.
        SetPoleValue("P_37", lSuma)

        lSuma = 0
        ' Example: P_16 = 50, P_20 = 230, P_24 = 20 and P_35 = 20, with the rest at zero, give
        ' P_38 = 50 + 230 + 20 - 20 = 280.
        lSuma += CType(GetPole("P_16"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_18"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_20"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_24"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_26"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_28"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_30"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_32"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_33"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_34"), CPoleFormularzaDec).Value

        ' These three are subtracted after all the additions. The order does not change the sum,
        ' but it mirrors the P_38 label text.
        lSuma -= CType(GetPole("P_35"), CPoleFormularzaDec).Value
        lSuma -= CType(GetPole("P_36"), CPoleFormularzaDec).Value
        lSuma -= CType(GetPole("P_360"), CPoleFormularzaDec).Value

        ' P_38 is stored before the P_49 step, which reads it back from the field rather than from
        ' lSuma.
        SetPoleValue("P_38", lSuma)


        lSuma = 0
        ' Example: P_39 = 100, P_41 = 200 and P_43 = 400, with the rest at zero, give P_48 = 700.
        lSuma += CType(GetPole("P_39"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_41"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_43"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_44"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_45"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_46"), CPoleFormularzaDec).Value
        lSuma += CType(GetPole("P_47"), CPoleFormularzaDec).Value

        SetPoleValue("P_48", lSuma)

        ' pole Maksimum
        ' o wartość w poniższym polu nie może przekroczyć kwoty 
        ' wykazywanej w polu P_38 pomniejszonej o kwotę wykazywaną w polu P_48
        Dim lKwotaP_49 As Decimal = CType(GetPole("P_49"), CPoleFormularzaDec).Value
        ' P_38 and P_48 are read back from the fields just written, so the cap always uses this
        ' run's totals.
        Dim lPodatekNalezny = CType(GetPole("P_38"), CPoleFormularzaDec).Value
        Dim lPodatekNaliczony = CType(GetPole("P_48"), CPoleFormularzaDec).Value
        ' P_49 may not exceed P_38 - P_48, and it is forced to 0 when P_48 is equal to or greater
        ' than P_38. For example, with P_38 = 1000, P_48 = 700 and 500 entered in P_49, P_49
        ' becomes 300. An entry below the limit is left as typed, including a negative one.
        If lPodatekNalezny - lPodatekNaliczony > 0 Then
            If lKwotaP_49 > lPodatekNalezny - lPodatekNaliczony Then
                lKwotaP_49 = lPodatekNalezny - lPodatekNaliczony
                ' P_49 is written back only when the cap lowers it. A value already within the
                ' limit is left untouched.
                SetPoleValue("P_49", lKwotaP_49)
            End If
        Else
            SetPoleValue("P_49", 0)
        End If

        ' pole maksimum 
        ' o wartość P_50 nie może przekroczyć kwoty wykazywanej w P_38 pomniejszonej o kwotę 
        ' wykazywaną w P_48 oraz pomniejszonej o kwotę wykazywaną w P_49
        Dim lKwotaP_50 = CType(GetPole("P_50"), CPoleFormularzaDec).Value
        ' P_38, P_48 and P_49 are read again from the fields rather than reused from the step
        ' above. The else branch there sets P_49 to 0 without updating lKwotaP_49, so only a fresh
        ' read sees the zero.
        lPodatekNalezny = CType(GetPole("P_38"), CPoleFormularzaDec).Value
        ' Together with the two reads around it, this makes the P_50 cap use the values that are
        ' in the fields after the P_49 step.
        lPodatekNaliczony = CType(GetPole("P_48"), CPoleFormularzaDec).Value
        lKwotaP_49 = CType(GetPole("P_49"), CPoleFormularzaDec).Value
        ' P_50 is capped at P_38 - P_48 - P_49, using P_49 after its own cap. When that remainder
        ' is zero or less, P_50 becomes 0. For example, with P_38 = 1000, P_48 = 600, P_49 = 300
        ' and 250 entered in P_50, P_50 becomes 100. With P_48 = 700 instead, the remainder is 0
        ' and P_50 is cleared.
        If (lPodatekNalezny - lPodatekNaliczony - lKwotaP_49) > 0 Then
            ' The inner test compares with P_38 - (P_48 + P_49), the same number as the outer test
            ' written another way. A P_50 below that number, a negative one included, is left as
            ' typed.
            If lKwotaP_50 > (lPodatekNalezny - (lPodatekNaliczony + lKwotaP_49)) Then
                SetPoleValue("P_50", (lPodatekNalezny - (lPodatekNaliczony + lKwotaP_49)))
            End If
        Else
            SetPoleValue("P_50", 0)
        End If

        ' lSuma is used as scratch here. It first holds P_38 - P_48 only as a sign test, and it is
        ' rebuilt from zero inside the branch.
        lSuma = 0
        lSuma += CType(GetPole("P_38"), CPoleFormularzaDec).Value
        lSuma -= CType(GetPole("P_48"), CPoleFormularzaDec).Value
        ' P_51 is filled only when P_38 is greater than P_48. It then equals P_38 - P_48 - P_49 -
        ' P_50, all read after their caps. For example, with P_38 = 1000, P_48 = 600, P_49 = 100
        ' and P_50 = 50, P_51 is 250. When P_48 is equal to or greater than P_38, P_51 is 0.
        If lSuma > 0 Then
            ' wylaczanie kwoty pomocniczej
            lSuma = 0
            lSuma += CType(GetPole("P_38"), CPoleFormularzaDec).Value
            lSuma -= CType(GetPole("P_48"), CPoleFormularzaDec).Value
            lSuma -= CType(GetPole("P_49"), CPoleFormularzaDec).Value
            lSuma -= CType(GetPole("P_50"), CPoleFormularzaDec).Value
            ' Both caps are taken against the same P_38 - P_48, so the value written here is never
            ' below zero. For example, P_38 = 1000, P_48 = 600 and P_49 = 400 force P_50 to 0, and
            ' P_51 comes out at 0.
            SetPoleValue("P_51", lSuma)
        Else
            SetPoleValue("P_51", 0)
        End If

        ' A positive P_52 is left as typed. No upper limit is applied to it anywhere in this
        ' method.
        If CType(GetPole("P_52"), CPoleFormularzaDec).Value < 0 Then ' od wersji 1-7E jeżeli kwota jest ujemna, należy ją wpisać jako zero w tym polu
            SetPoleValue("P_52", 0)
        End If

        ' lSuma is rebuilt from zero for P_53. The branch value below is computed again from the
        ' fields, not taken from this test.
        lSuma = 0
        lSuma += CType(GetPole("P_48"), CPoleFormularzaDec).Value
        lSuma -= CType(GetPole("P_38"), CPoleFormularzaDec).Value
        ' This uses >= while the P_51 test above uses >. When P_38 equals P_48, P_51 is 0 and P_53
        ' equals P_52 alone. Otherwise P_53 = P_48 - P_38 + P_52. For example, with P_48 = 900,
        ' P_38 = 700 and P_52 = 50, P_53 is 250. P_52 has already been raised to zero if it was
        ' negative, so P_53 is never below zero.
        If lSuma >= 0 Then
            ' wylaczanie kwoty pomocniczej
            lSuma = 0
            lSuma += CType(GetPole("P_48"), CPoleFormularzaDec).Value
            lSuma -= CType(GetPole("P_38"), CPoleFormularzaDec).Value
            lSuma += CType(GetPole("P_52"), CPoleFormularzaDec).Value
            SetPoleValue("P_53", lSuma)
        Else
            SetPoleValue("P_53", 0)
        End If

        ' pole Maksimum 
        ' o wartość w polu P_54 nie może przekroczyć kwoty P_53
        If CType(GetPole("P_54"), CPoleFormularzaDec).Value > CType(GetPole("P_53"), CPoleFormularzaDec).Value Then
            ' Example: with P_53 = 250 and 400 typed into P_54, P_54 becomes 250. A typed value at
            ' or below P_53 is kept.
            SetPoleValue("P_54", CType(GetPole("P_53"), CPoleFormularzaDec).Value)
        End If

        ' A negative typed P_54 passes the cap above untouched and is raised to 0 here, so after
        ' these two steps P_54 lies between 0 and P_53.
        If CType(GetPole("P_54"), CPoleFormularzaDec).Value < 0 Then ' od wersji 1-7E jeżeli kwota jest ujemna, należy ją wpisać jako zero w tym polu
            SetPoleValue("P_54", 0)
        End If

        ' wylaczenie pól podrzędnych kwotory zwrotu
        GetPole("P_540").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        ' These lines set the field's Enabled, not the control's. With P_54 at 0 the refund
        ' options are disabled, but their tick values are not cleared here.
        GetPole("P_55").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_56").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_560").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_58").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0

        ' pola z blokadami zalezny od checkboxow
        If CType(GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
            ' Example: P_54 = 250 with 300 typed into P_60 gives P_60 = 250. The negative check
            ' follows, so a negative entry ends at 0.
            If CType(GetPole("P_60"), CPoleFormularzaDec).Value > CType(GetPole("P_54"), CPoleFormularzaDec).Value Then SetPoleValue("P_60", CType(GetPole("P_54"), CPoleFormularzaDec).Value)
            If CType(GetPole("P_60"), CPoleFormularzaDec).Value < 0 Then SetPoleValue("P_60", 0)
        Else
            ' While P_59 is unticked, P_60 is always 0 after Przelicz, whatever was typed into it.
            SetPoleValue("P_60", 0)
        End If


        ' pole Maksimum 
        ' e wartość w poniższym polu nie może przekroczyć kwoty P_53 pomniejszonej 
        ' o pozycję P_54
        lSuma = 0
        ' Example: P_53 = 250 and P_54 = 100 give P_62 = 150. Since P_54 lies between 0 and P_53
        ' at this point, P_62 is never negative. P_60 does not enter this formula.
        lSuma += CType(GetPole("P_53"), CPoleFormularzaDec).Value
        lSuma -= CType(GetPole("P_54"), CPoleFormularzaDec).Value

        ' P_62 is written without a condition, so it is refreshed on every Przelicz, even when it
        ' comes out at 0.
        SetPoleValue("P_62", lSuma)

        ' P_68 and P_69 may hold only zero or negative amounts; any positive value, whether typed
        ' or filled by Oblicz, is replaced by 0.
        If CType(GetPole("P_68"), CPoleFormularzaDec).Value > 0 Then SetPoleValue("P_68", 0)
        ' The test is only for a positive value, so zero and negative amounts in P_68 and P_69
        ' pass through unchanged.
        If CType(GetPole("P_69"), CPoleFormularzaDec).Value > 0 Then SetPoleValue("P_69", 0)

        ' No step reports a problem. Every out-of-range entry has been overwritten in its field
        ' rather than flagged in lRet.
        Return lRet
    End Function

    ''' <summary>
    ''' Fills the form from the sales, purchase and other VAT registers, resets the option flags and
    ''' finally recalculates. Fields not named here keep their current values.
    ''' </summary>
    Friend Overrides Function Oblicz() As CRet
        ' lRet is returned unchanged. Any problem inside the register queries would have to
        ' surface through those calls, not through this result.
        Dim lRet As New CRet


        ' lKwota_20 and lKwota_21 are scratch ByRef outputs for base and VAT, reused by many
        ' queries. Their names do not tie them to P_20 or P_21.
        Dim lKwota_20 As Decimal = 0
        Dim lKwota_21 As Decimal = 0
        Dim lNettoTemp As Decimal = 0
        Dim lVatTemp As Decimal = 0


        ' NIP, MIESIAC and ROK are refreshed on every run from the configuration and from OkresDo,
        ' the end of the period.
        SetPoleValue("NIP", ObjApp.Config.FirmaNip)
        SetPoleValue("MIESIAC", OkresDo.Miesiac)
        SetPoleValue("ROK", OkresDo.Rok)

        ' The same configured tax office text is written, upper-cased, into both US and KODUS.
        SetPoleValue("US", UCase(ObjApp.Config.FirmaUrzadSkarbowy))
        ' Both tax-office fields are upper-cased with UCase, so they hold capitals whatever case
        ' the configuration stores.
        SetPoleValue("KODUS", UCase(ObjApp.Config.FirmaUrzadSkarbowy))


        Dim lCollFakultatywnePowody As New System.Collections.Specialized.StringCollection

        lCollFakultatywnePowody = New System.Collections.Specialized.StringCollection
        ' Only the sales register queries for P_10 to P_32 receive this filter, so documents whose
        ' JPK_TypDokumentu is 'FP' are left out of those fields. From P_33 onward, and for
        ' P_68/P_69, Nothing is passed, so such documents are not excluded there.
        lCollFakultatywnePowody.Add("tbDokumentyVat.JPK_TypDokumentu <> 'FP'")

        ' Only the base output is used for P_10. The VAT output lands in lKwota_21 and is
        ' overwritten by the next query.
        GetWrSprzDokumentyVat(lKwota_20, lKwota_21, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, lCollFakultatywnePowody)
        ' Format with "0" turns the register sum into a whole number before it is stored, so all
        ' amounts on the form are whole. For example, 1234.56 becomes 1235.
        SetPoleValue("P_10", Format(lKwota_20, "0"))

        ' The Any rate type means every rate of sales abroad counts toward P_11.
        GetWrSprzDokumentyVat(lKwota_20, lKwota_21, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, lCollFakultatywnePowody)
        ' The abroad base is copied out before the next query reuses lKwota_20 and overwrites it.
        Dim lTemp11 As Decimal = lKwota_20

        GetWrSprzDokumentyVat(lKwota_20, lKwota_21, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, lCollFakultatywnePowody)
        ' P_11 is the abroad base plus the art. 100 base, and P_12 repeats the art. 100 base
        ' alone, so P_12 is part of P_11. For example, with an abroad base of 1000 and an art. 100
        ' base of 400, P_11 is 1400 and P_12 is 400.
        SetPoleValue("P_11", Format(lKwota_20 + lTemp11, "0"))
        SetPoleValue("P_12", Format(lKwota_20, "0"))

        ' Domestic taxed sales with the pair 0, 0 form the first part of P_13. The rate-specific
        ' domestic groups for P_15 to P_20 follow below.
        GetWrSprzDokumentyVat(lKwota_20, lKwota_21, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, lCollFakultatywnePowody)
        Dim lTemp13 As Decimal = lKwota_20

        GetWrSprzDokumentyVat(lKwota_20, lKwota_21, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowArt129, 0, 0, lCollFakultatywnePowody)
        Dim lTemp14 As Decimal = lKwota_20

        ' P_13 includes the art. 129 base, and P_14 repeats that base alone. For example, a 0%
        ' domestic base of 2000 and an art. 129 base of 300 give P_13 = 2300 and P_14 = 300.
        SetPoleValue("P_13", Format(lTemp13 + lTemp14, "0"))
        SetPoleValue("P_14", Format(lTemp14, "0"))

        ' LTemp15 and LTemp16 are running base and VAT totals. They are reused for each rate group
        ' and later for P_40 to P_43, which is why they are cleared between groups.
        Dim LTemp15 As Decimal = 0
        Dim LTemp16 As Decimal = 0


        ' Each rate group adds four subject types, domestic sales plus three art. 89a correction
        ' types, into the net and VAT accumulators. The pair 5, 5 here, like 7, 8 and 22, 23
        ' below, matches the rates named in the field labels.
        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 5, 5, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp
        ' Example: a 5% domestic base of 1000, with the three correction queries giving -100, 0
        ' and 0, makes P_15 = 900. The VAT totals are built the same way into P_16.
        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 5, 5, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp

        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, 5, 5, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp
        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, 5, 5, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp

        ' P_15 and P_16 are both rounded only after all four queries have been summed, so the
        ' rounding is applied once to each total.
        SetPoleValue("P_15", Format(LTemp15, "0"))

        SetPoleValue("P_16", Format(LTemp16, "0"))


        ' The accumulators are reused for the next rate group. Without this reset, the 5% totals
        ' would be carried into P_17 and P_18, and likewise into P_19 and P_20 further down.
        LTemp15 = 0
        LTemp16 = 0


        ' The 7, 8 group repeats the four subject types used for 5%. Its totals go to P_17 and
        ' P_18.
        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp
        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 7, 8, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp

        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, 7, 8, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp
        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, 7, 8, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp

        SetPoleValue("P_17", Format(LTemp15, "0"))
        SetPoleValue("P_18", Format(LTemp16, "0"))


        LTemp15 = 0
        LTemp16 = 0

        ' The 22, 23 group uses the same four subject types. Its totals go to P_19 and P_20.
        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp
        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 22, 23, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp

        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, 22, 23, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp
        GetWrSprzDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, 22, 23, lCollFakultatywnePowody)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp

        SetPoleValue("P_19", Format(LTemp15, "0"))
        SetPoleValue("P_20", Format(LTemp16, "0"))

        Dim lKwotaP_21 As Decimal = 0
        ' The VAT figure lands in lKwota_21 and is not used; P_21 and P_22 take only the base.
        GetWrSprzDokumentyVat(lKwotaP_21, lKwota_21, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, lCollFakultatywnePowody)
        ' P_21 takes only the base output of the intra-community supply query.
        SetPoleValue("P_21", Format(lKwotaP_21, "0"))

        Dim lKwotaP_22 As Decimal = 0
        ' lKwota_21 again only receives the discarded VAT output, this time from the export query.
        GetWrSprzDokumentyVat(lKwotaP_22, lKwota_21, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, lCollFakultatywnePowody)
        SetPoleValue("P_22", Format(lKwotaP_22, "0"))

        Dim lKwotaP_23 As Decimal = 0
        Dim lVatP_24 As Decimal = 0
        ' Base and VAT for P_23 and P_24 come from one query, so the two stay consistent with each
        ' other. The same holds for P_25/P_26, P_27/P_28, P_29/P_30 and P_31/P_32 below.
        GetWrSprzDokumentyVat(lKwotaP_23, lVatP_24, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, lCollFakultatywnePowody)
        SetPoleValue("P_23", Format(lKwotaP_23, "0"))
        SetPoleValue("P_24", Format(lVatP_24, "0"))

        Dim lKwotaP_25 As Decimal = 0
        Dim lVatP_26 As Decimal = 0
        ' All the pair queries from P_23 to P_32 pass the 'FP' filter and the -1, -1 pair.
        GetWrSprzDokumentyVat(lKwotaP_25, lVatP_26, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, lCollFakultatywnePowody)
        SetPoleValue("P_25", Format(lKwotaP_25, "0"))
        SetPoleValue("P_26", Format(lVatP_26, "0"))

        Dim lKwotaP_27 As Decimal = 0
        Dim lVatP_28 As Decimal = 0
        GetWrSprzDokumentyVat(lKwotaP_27, lVatP_28, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, lCollFakultatywnePowody)
        SetPoleValue("P_27", Format(lKwotaP_27, "0"))
        SetPoleValue("P_28", Format(lVatP_28, "0"))

        Dim lKwotaP_29 As Decimal = 0
        Dim lVatP_30 As Decimal = 0
        GetWrSprzDokumentyVat(lKwotaP_29, lVatP_30, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, lCollFakultatywnePowody)
        SetPoleValue("P_29", Format(lKwotaP_29, "0"))
        SetPoleValue("P_30", Format(lVatP_30, "0"))

        Dim lKwotaP_31 As Decimal = 0
        Dim lVatP_32 As Decimal = 0
        GetWrSprzDokumentyVat(lKwotaP_31, lVatP_32, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, lCollFakultatywnePowody)
        SetPoleValue("P_31", Format(lKwotaP_31, "0"))
        SetPoleValue("P_32", Format(lVatP_32, "0"))

        Dim lVatP_33 As Decimal = 0
        ' Only the VAT part feeds P_33. The base lands in lKwota_20, which is not read again.
        GetWrSprzDokumentyVat(lKwota_20, lVatP_33, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)
        SetPoleValue("P_33", Format(lVatP_33, "0"))

        Dim lKwotaP_34 As Decimal = 0
        Dim lKwotaTemp As Decimal = 0
        ' P_34 takes the base output. The VAT output goes to lKwotaTemp, which is set to 0 before
        ' its next use.
        GetWrSprzDokumentyVat(lKwotaP_34, lKwotaTemp, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)
        SetPoleValue("P_34", Format(lKwotaP_34, "0"))

        Dim lVatP_35 As Decimal = 0
        lKwotaTemp = 0
        ' Only the VAT part feeds P_35, and the same holds for P_36 below. In Przelicz both are
        ' subtracted from P_38.
        GetWrSprzDokumentyVat(lKwotaTemp, lVatP_35, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)
        SetPoleValue("P_35", Format(lVatP_35, "0"))

        Dim lVatP_36 As Decimal = 0
        lKwotaTemp = 0
        ' P_36 takes only the VAT output, like P_35, and is subtracted from P_38 in Przelicz.
        GetWrSprzDokumentyVat(lKwotaTemp, lVatP_36, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabTowArt103Ust5aa, -1, -1, Nothing)
        SetPoleValue("P_36", Format(lVatP_36, "0"))


        ' The accumulators still hold the 22/23% sales totals at this point. Without this reset
        ' those totals would be added into P_40 and P_41.
        LTemp15 = 0
        LTemp16 = 0
        lNettoTemp = 0
        lVatTemp = 0

        ' The two subject types are summed: net into P_40 and VAT into P_41. P_42 and P_43 are
        ' built the same way just below.
        GetWrZakDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp


        ' The purchase queries are given no filter collection, so the 'FP' condition applied to
        ' sales does not reach P_40 to P_43.
        GetWrZakDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp

        ' Example: fixed-asset purchases with net 1000 and VAT 230 in one subject type and net
        ' 200, VAT 46 in the other give P_40 = 1200 and P_41 = 276.
        SetPoleValue("P_40", Format(LTemp15, "0"))
        SetPoleValue("P_41", Format(LTemp16, "0"))


        LTemp15 = 0
        LTemp16 = 0
        lNettoTemp = 0
        lVatTemp = 0


        ' P_42 and P_43 use the same two-type sum as P_40 and P_41, but with the subject types for
        ' other purchases.
        GetWrZakDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp


        GetWrZakDokumentyVat(lNettoTemp, lVatTemp, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)
        LTemp15 += lNettoTemp
        LTemp16 += lVatTemp

        ' Only P_43 enters P_48 in Przelicz. P_42 is exported as the partner of P_43.
        SetPoleValue("P_42", Format(LTemp15, "0"))
        SetPoleValue("P_43", Format(LTemp16, "0"))


        Dim lVatP_44 As Decimal = 0
        lKwotaTemp = 0
        ' P_44 to P_47 come from the other-documents register and take only the VAT part of each
        ' query.
        GetWrInneDokumentyVat(lKwotaTemp, lVatP_44, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)
        SetPoleValue("P_44", Format(lVatP_44, "0"))

        Dim lVatP_45 As Decimal = 0
        lKwotaTemp = 0
        ' Each correction query gets its own result variable, and lKwotaTemp is zeroed before
        ' every reuse as the discard target.
        GetWrInneDokumentyVat(lKwotaTemp, lVatP_45, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)
        SetPoleValue("P_45", Format(lVatP_45, "0"))


        Dim lVatP_46 As Decimal = 0
        lKwotaTemp = 0
        ' P_46 and P_47 differ only in the art. 89b subject type. Both are added into P_48.
        GetWrInneDokumentyVat(lKwotaTemp, lVatP_46, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)
        SetPoleValue("P_46", Format(lVatP_46, "0"))


        Dim lVatP_47 As Decimal = 0
        lKwotaTemp = 0
        GetWrInneDokumentyVat(lKwotaTemp, lVatP_47, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)
        SetPoleValue("P_47", Format(lVatP_47, "0"))


        ' These flags are set back to No on every run, so the user has to tick them again. P_59,
        ' P_60, P_61, P_39, P_49, P_50, P_52, P_54 and P_ORDZU are not touched here, so typed
        ' values survive, subject to the caps in Przelicz.
        SetPoleValue("P_540", 0) 'powod mogl sie zmienic
        ' Setting 0 clears each tick; the comparison in the XML writer against CApp.YesNo.Yes then
        ' fails for these options until the user ticks one again.
        SetPoleValue("P_55", 0) 'powod mogl sie zmienic
        SetPoleValue("P_56", 0) 'powod mogl sie zmienic
        SetPoleValue("P_560", 0) 'powod mogl sie zmienic
        SetPoleValue("P_58", 0) 'powod mogl sie zmienic
        SetPoleValue("P_63", 0) 'powod mogl sie zmienic
        SetPoleValue("P_64", 0) 'powod mogl sie zmienic
        SetPoleValue("P_65", 0) 'powod mogl sie zmienic
        SetPoleValue("P_66", 0) 'powod mogl sie zmienic
        SetPoleValue("P_660", 0) 'powod mogl sie zmienic
        SetPoleValue("P_67", 0) 'powod mogl sie zmienic


        Dim lKwotaP_68 As Decimal = 0
        Dim lKwotaP_69 As Decimal = 0
        ' The same art. 89a correction type also feeds the P_15 to P_20 groups. Here it is queried
        ' again with Nothing as the filter, so 'FP' documents are included. Przelicz then zeroes
        ' any positive result.
        GetWrSprzDokumentyVat(lKwotaP_68, lKwotaP_69, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, -1, -1, Nothing)
        ' P_68 and P_69 come from one query, base and VAT, so they are zeroed or kept
        ' independently by Przelicz but filled together here.
        SetPoleValue("P_68", Format(lKwotaP_68, "0"))
        SetPoleValue("P_69", Format(lKwotaP_69, "0"))

        ' Acceptance is reset on every run; the XML writer adds an error when it is not ticked.
        SetPoleValue("Pouczenia", 0)

        ' Przelicz runs last so that the totals and caps are based on the amounts just read from
        ' the registers.
        Przelicz()
        ' lRet is returned without checking Przelicz's result, which is in any case always the
        ' default.
        Return lRet
    End Function

    ''' <summary>
    ''' Builds the Deklaracja element with Naglowek, PozycjeSzczegolowe and Pouczenia in that order.
    ''' Most amounts are written only when non-zero. Paired base and tax fields are written together
    ''' when either of them is non-zero, so a pair is never split. P_37, P_38, P_51 and Pouczenia
    ''' are always written, even when zero.
    ''' </summary>
    Public Overrides Function GetAsPVXmlElement(ByRef lObjRetXmlElement As PVXML.CBaseXmlElement) As CRet
        ' lRet starts as the default result. An unticked Pouczenia adds an error item to it, and
        ' an exception replaces it with a failed CRet.
        Dim lRet As New CRet
        ' Every element is created with the namespace prefix "tns".
        Dim lNameSpace As String = "tns"
        Dim lXmlElementSub As PVXML.CBaseXmlElement = Nothing
        ' Naglowek and PozycjeSzczegolowe are built as separate elements and attached to this root
        ' only after they are filled.
        Dim lXmlElement As New PVXML.CBaseXmlElement("Deklaracja", lNameSpace)
        Dim lXmlElementNaglow As New PVXML.CBaseXmlElement("Naglowek", lNameSpace)
        Dim lXmlElementPozycjeSzczegolowe As New PVXML.CBaseXmlElement("PozycjeSzczegolowe", lNameSpace)


        ' Anything thrown inside, such as a failed cast on a field, is caught below and turned
        ' into the message of the returned CRet.
        Try

            'Naglowek
            '--------------------------------------------------------
            lXmlElementSub = New PVXML.CXmlElementString("KodFormularzaDekl", lNameSpace)
            ' The header values must match those shown on the NAGLOWEK tab in PreparePola; a
            ' change to the code, variant or schema version has to be made in both places.
            Select Case mvarSubTyp
                Case eSubTyp.Vat_7_23
                    lXmlElementSub.Value = "VAT-7"
                Case eSubTyp.Vat_7_K_17
                    lXmlElementSub.Value = "VAT-7K"
                Case Else
            End Select
            ' The attribute order here is the order they are added to Attribs.
            lXmlElementSub.Attribs.Add(New PVXML.CXmlElementAttrib("kodPodatku", "VAT"))
            lXmlElementSub.Attribs.Add(New PVXML.CXmlElementAttrib("kodSystemowy", SubTypAsString()))
            lXmlElementSub.Attribs.Add(New PVXML.CXmlElementAttrib("rodzajZobowiazania", "Z"))
            lXmlElementSub.Attribs.Add(New PVXML.CXmlElementAttrib("wersjaSchemy", "1-0E"))
            ' lXmlElementSub always holds the most recently built element; the Catch block uses it
            ' to name the element in the error message.
            lXmlElementNaglow.AppendChild(lXmlElementSub)

            lXmlElementSub = New PVXML.CXmlElementInt("WariantFormularzaDekl", lNameSpace)
            lXmlElementSub.Value = SubTypAsInt()
            lXmlElementNaglow.AppendChild(lXmlElementSub)

            ' Kwartal is written only for a quarterly period; a monthly declaration carries no
            ' period element here.
            If Me.TypOkresu = CBaseFormularz.eTypOkresu.Kwartal Then
                lXmlElementSub = New PVXML.CXmlElementInt("Kwartal", lNameSpace)
                ' OkresDo supplies the quarter here, just as it supplies the month and year in
                ' Oblicz.
                lXmlElementSub.Value = OkresDo.Kwartal
                lXmlElementNaglow.AppendChild(lXmlElementSub)
            End If
            ' The header is attached to the root before any position is written, so it comes first
            ' among the root's children.
            lXmlElement.Elements.Add(lXmlElementNaglow)




            ' Presence is tested on the decimal value, and the element receives the integer value.
            ' A zero P_10 writes no element at all.
            If GetPoleValueDec("P_10") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_10", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_10")
            End If

            ' Pair test: P_11 = 0 with P_12 = 400 still writes both elements, so P_11 appears with
            ' the value 0.
            If GetPoleValueDec("P_11") <> 0 Or GetPoleValueDec("P_12") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_11", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_11")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_12", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_12")
            End If
            ' The same pair rule applies to P_13 and P_14, and to each base/tax pair down to P_31
            ' and P_32.
            If GetPoleValueDec("P_13") <> 0 Or GetPoleValueDec("P_14") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_13", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_13")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_14", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_14")
            End If

            If GetPoleValueDec("P_15") <> 0 Or GetPoleValueDec("P_16") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_15", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_15")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_16", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_16")
            End If

            If GetPoleValueDec("P_17") <> 0 Or GetPoleValueDec("P_18") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_17", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_17")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_18", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_18")
            End If

            If GetPoleValueDec("P_19") <> 0 Or GetPoleValueDec("P_20") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_19", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_19")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_20", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_20")
            End If

            ' P_21 and P_22 have no tax partner and are tested on their own.
            If GetPoleValueDec("P_21") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_21", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_21")
            End If

            ' A zero export base writes nothing here, unlike P_37 and P_38 further down.
            If GetPoleValueDec("P_22") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_22", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_22")
            End If

            ' P_24 is exported together with P_23 even when only one of them is non-zero.
            If GetPoleValueDec("P_23") <> 0 Or GetPoleValueDec("P_24") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_23", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_23")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_24", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_24")
            End If
            If GetPoleValueDec("P_25") <> 0 Or GetPoleValueDec("P_26") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_25", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_25")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_26", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_26")
            End If
            If GetPoleValueDec("P_27") <> 0 Or GetPoleValueDec("P_28") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_27", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_27")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_28", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_28")
            End If
            If GetPoleValueDec("P_29") <> 0 Or GetPoleValueDec("P_30") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_29", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_29")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_30", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_30")
            End If

            If GetPoleValueDec("P_31") <> 0 Or GetPoleValueDec("P_32") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_31", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_31")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_32", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_32")
            End If

            ' P_33 to P_36 and P_360 are each written alone, only when non-zero.
            If GetPoleValueDec("P_33") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_33", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_33")
            End If

            If GetPoleValueDec("P_34") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_34", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_34")
            End If

            ' P_35 can be non-zero while P_24 is zero, and each is then tested separately: P_35 by
            ' itself, P_24 through its pair with P_23.
            If GetPoleValueDec("P_35") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_35", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_35")
            End If
            If GetPoleValueDec("P_36") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_36", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_36")
            End If
            If GetPoleValueDec("P_360") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_360", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_360")
            End If

            ' Example: an empty form skips P_10 to P_360 yet still writes P_37 = 0 and P_38 = 0
            ' here.
            lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_37", lNameSpace))
            lXmlElementSub.Value = GetPoleValueInt("P_37")

            ' P_38 may be negative after Przelicz, and it is written with its sign.
            lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_38", lNameSpace))
            lXmlElementSub.Value = GetPoleValueInt("P_38")


            ' From P_39 to P_50 the single-field rule applies again, with only P_40/P_41 and
            ' P_42/P_43 written as pairs.
            If GetPoleValueDec("P_39") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_39", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_39")
            End If
            ' P_40 and P_41 are written together when either is non-zero, in the same way as the
            ' tax-due pairs.
            If GetPoleValueDec("P_40") <> 0 Or GetPoleValueDec("P_41") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_40", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_40")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_41", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_41")
            End If
            If GetPoleValueDec("P_42") <> 0 Or GetPoleValueDec("P_43") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_42", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_42")
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_43", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_43")
            End If
            If GetPoleValueDec("P_44") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_44", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_44")
            End If
            If GetPoleValueDec("P_45") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_45", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_45")
            End If
            If GetPoleValueDec("P_46") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_46", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_46")
            End If
            If GetPoleValueDec("P_47") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_47", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_47")
            End If

            ' P_48 is optional here, although P_37 and P_38 are not. A zero input-tax total writes
            ' no element.
            If GetPoleValueDec("P_48") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_48", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_48")
            End If

            ' P_49 and P_50 are written after their caps, since the values come from the fields
            ' Przelicz last set.
            If GetPoleValueDec("P_49") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_49", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_49")
            End If

            If GetPoleValueDec("P_50") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_50", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_50")
            End If

            ' Example: with P_48 above P_38, Przelicz sets P_51 to 0, and this still writes P_51 =
            ' 0.
            lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_51", lNameSpace))
            lXmlElementSub.Value = GetPoleValueInt("P_51")

            ' P_52 can be written only as a positive value, because Przelicz raises negatives to 0
            ' and zero is skipped.
            If GetPoleValueDec("P_52") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_52", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_52")
            End If

            ' P_53 is skipped when it is 0, for example when P_38 exceeds P_48 and P_52 is 0.
            If GetPoleValueDec("P_53") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_53", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_53")
            End If

            ' Unlike the Dec tests above, this uses GetPoleValueInt. After Przelicz, P_54 lies
            ' between 0 and P_53, so the branch runs only for a positive refund.
            If GetPoleValueInt("P_54") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_54", lNameSpace))
                ' The refund option, and P_59 to P_61, are appended right after P_54, so their
                ' place in the element order depends on this branch.
                lXmlElementSub.Value = GetPoleValueInt("P_54")

                ' Only the first ticked option is written, checked in the order P_540, P_55, P_56,
                ' P_560, P_58. Ticks further down the list are dropped silently.
                If CType(GetPole("P_540"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_540", lNameSpace))
                    lXmlElementSub.Value = "1"
                ElseIf CType(GetPole("P_55"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_55", lNameSpace))
                    lXmlElementSub.Value = "1"
                ElseIf CType(GetPole("P_56"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_56", lNameSpace))
                    lXmlElementSub.Value = "1"
                ElseIf CType(GetPole("P_560"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_560", lNameSpace))
                    lXmlElementSub.Value = "1"

                ElseIf CType(GetPole("P_58"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_58", lNameSpace))
                    lXmlElementSub.Value = "1"

                End If

                ' P_59, P_60 and P_61 are written only inside the P_54 branch. With P_54 at zero,
                ' a ticked P_59 and its amount and text are left out of the XML.
                If CType(GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_59", lNameSpace))
                    lXmlElementSub.Value = "1"

                    lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_60", lNameSpace))
                    ' P_60 is written even when it is 0, as long as P_59 is ticked and P_54 is
                    ' positive.
                    lXmlElementSub.Value = GetPoleValueInt("P_60")

                    lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_61", lNameSpace))
                    ' P_61 is copied as text through GetPoleValue, and entry is limited to 255
                    ' characters. An empty P_61 is still written when P_59 is ticked.
                    lXmlElementSub.Value = GetPoleValue("P_61")
                End If
            End If

            ' P_62 follows the refund block, so a full output has P_54, the refund option, P_59 to
            ' P_61 and then P_62.
            If GetPoleValueInt("P_62") <> 0 Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_62", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_62")
            End If

            ' Each flag from P_63 to P_67 writes "1" when ticked and nothing otherwise. Oblicz
            ' resets them, so they appear only if ticked after the last calculation.
            If CType(GetPole("P_63"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_63", lNameSpace))
                lXmlElementSub.Value = "1"
            End If

            If CType(GetPole("P_64"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_64", lNameSpace))
                lXmlElementSub.Value = "1"
            End If

            If CType(GetPole("P_65"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_65", lNameSpace))
                lXmlElementSub.Value = "1"
            End If

            If CType(GetPole("P_66"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_66", lNameSpace))
                lXmlElementSub.Value = "1"
            End If

            If CType(GetPole("P_660"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_660", lNameSpace))
                lXmlElementSub.Value = "1"
            End If

            ' P_67 is the last flag written before the art. 89a correction pair.
            If CType(GetPole("P_67"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_67", lNameSpace))
                lXmlElementSub.Value = "1"
            End If

            ' P_68 and P_69 are written as a pair when either is non-zero. After Przelicz both are
            ' zero or negative.
            If GetPoleValueInt("P_68") <> 0 Or GetPoleValueInt("P_69") <> 0 Then

                ' Both values are written with their sign, so a correction appears in the XML as a
                ' negative amount or 0.
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_68", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_68")

                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_69", lNameSpace))
                lXmlElementSub.Value = GetPoleValueInt("P_69")

            End If


            ' P_ORDZU is written only when its text is not empty.
            If GetPoleValue("P_ORDZU") <> "" Then
                ' The text is written as typed, up to the 255 characters the field allows.
                lXmlElementSub = lXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_ORDZU", lNameSpace))
                lXmlElementSub.Value = GetPoleValue("P_ORDZU")
            End If


            ' Adding the positions here, before Pouczenia is appended below, puts
            ' PozycjeSzczegolowe ahead of Pouczenia under the root.
            lXmlElement.Elements.Add(lXmlElementPozycjeSzczegolowe)

            ' Pouczenia is always written, as 1 or 0. When it is 0, the XML is still produced and
            ' returned, and the error travels only in the returned CRet.
            lXmlElementSub = lXmlElement.AppendChild(New PVXML.CXmlElementInt("Pouczenia", lNameSpace))
            ' Pouczenia is appended directly to the root, not to PozycjeSzczegolowe, so it sits
            ' beside the positions rather than inside them.
            If CType(GetPole("Pouczenia"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lXmlElementSub.Value = 1 'wymagany przez MF
            Else
                lXmlElementSub.Value = 0 'wymagany przez MF
                lRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "W deklaracji brak akceptacji pola 'Pouczenia' ")

            End If


        Catch ex As Exception
            ' The message names the last element built before the throw. That may be the element
            ' that failed, or the one before it when the failure was in a condition.
            Dim lStrMsg As String = "Wystąpił problem podczas generowania deklaracji XML."
            If Not IsNothing(lXmlElementSub) Then
                lStrMsg &= " Element: '" & lXmlElementSub.Name & "'."
            End If
            ' The failed CRet replaces lRet entirely, so the caller receives only this message and
            ' the exception text.
            lRet = New CRet(False, lStrMsg & vbCrLf & ex.Message)
        End Try


        Dim lXml As String = lXmlElement.XMLString()
        ' The out parameter is set even after an exception. It then holds only the elements
        ' appended before the failure.
        lObjRetXmlElement = lXmlElement
        ' With an exception, lRet is the failed CRet built in the Catch block; otherwise it is the
        ' default result, possibly carrying the Pouczenia error.
        Return lRet
    End Function

    ''' <summary>
    ''' PreparePola reads these texts by symbol through GetOpisPola, so every key here must match a
    ''' field symbol there. The descriptions say "1 - tak", which is the value the XML writes, while
    ''' the on-screen labels say "v - tak".
    ''' </summary>
    Protected Overrides Sub FillCollOpisyPol()

        ' Keys P_10 to P_36 follow the tax-due tab. Each text repeats its on-screen label without
        ' the leading symbol.
        AddOpisPola("P_10", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, zwolnionych od podatku")
        AddOpisPola("P_11", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług poza terytorium kraju")
        AddOpisPola("P_12", "Wysokość podstawy opodatkowania z tytułu świadczenia usług, o których mowa w art. 100 ust. 1 pkt 4 ustawy")
        AddOpisPola("P_13", "Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 0%")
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
        ' The P_35 text names P_24, as its label does, which is the field it is measured against.
        AddOpisPola("P_35", "Wysokość podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazana w wysokości podatku należnego z tytułu określonego w P_24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        AddOpisPola("P_36", "Wysokość podatku od wewnątrzwspólnotowego nabycia towarów, o których mowa w art. 103 ust. 5aa ustawy, podlegająca wpłacie w terminach, o których mowa w art. 103 ust. 5a i 5b ustawy")
        AddOpisPola("P_360", "Wysokość podatku od niezwróconej kaucji pobranej za produkty w opakowaniach na napoje objęte systemem kaucyjnym, podlegająca wpłacie przez podmiot reprezentujący, o którym mowa w art. 17b ustawy")

        ' These two texts list exactly the fields that Przelicz adds into P_37 and adds or
        ' subtracts for P_38.
        AddOpisPola("P_37", "Łączna wysokość podstawy opodatkowania. Suma kwot z P_10, P_11, P_13, P_15, P_17, P_19, P_21, P_22, P_23, P_25, P_27, P_29, P_31")
        AddOpisPola("P_38", "Łączna wysokość podatku należnego. Suma kwot z P_16, P_18, P_20, P_24, P_26, P_28, P_30, P_32, P_33, P_34 pomniejszona o kwotę z P_35, P_36 i P_360")

        ' P_39 to P_62 cover the input-tax and settlement tabs, including the five refund options
        ' and P_59 to P_61.
        AddOpisPola("P_39", "Wysokość nadwyżki podatku naliczonego nad należnym z poprzedniej deklaracji")
        AddOpisPola("P_40", "Wartość netto z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        AddOpisPola("P_41", "Wysokość podatku naliczonego z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        AddOpisPola("P_42", "Wartość netto z tytułu nabycia pozostałych towarów i usług")
        AddOpisPola("P_43", "Wysokość podatku naliczonego z tytułu nabycia pozostałych towarów i usług")
        AddOpisPola("P_44", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        AddOpisPola("P_45", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia pozostałych towarów i usług")
        AddOpisPola("P_46", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy")
        AddOpisPola("P_47", "Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy")
        AddOpisPola("P_48", "Łączna wysokość podatku naliczonego do odliczenia. Suma kwot z P_39, P_41, P_43, P_44, P_45, P_46 i P_47")
        AddOpisPola("P_49", "Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym pomniejszająca wysokość podatku należnego")
        AddOpisPola("P_50", "Wysokość podatku objęta zaniechaniem poboru")
        AddOpisPola("P_51", "Wysokość podatku podlegająca wpłacie do urzędu skarbowego")
        AddOpisPola("P_52", "Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym przysługująca do zwrotu w danym okresie rozliczeniowym lub powiększająca wysokość podatku naliczonego do przeniesienia na następny okres rozliczeniowy")
        AddOpisPola("P_53", "Wysokość nadwyżki podatku naliczonego nad należnym")
        AddOpisPola("P_54", "Wysokość nadwyżki podatku naliczonego nad należnym do zwrotu na rachunek wskazany przez podatnika")
        AddOpisPola("P_540", "Zwrot na rachunek rozliczeniowy podatnika w terminie 15 dni: 1 - tak")
        AddOpisPola("P_55", "Zwrot na rachunek VAT podatnika w terminie 25 dni: 1 - tak")
        AddOpisPola("P_56", "Zwrot na rachunek rozliczeniowy podatnika w terminie 25 dni (art. 87 ust. 6 ustawy): 1 - tak")
        AddOpisPola("P_560", "Zwrot na rachunek rozliczeniowy podatnika w terminie 40 dni: 1 - tak")
        AddOpisPola("P_58", "Zwrot na rachunek rozliczeniowy podatnika w terminie 180 dni: 1 - tak")
        ' This text becomes the Opis of the P_59 tick box. The long label above that box in
        ' PreparePola carries its own wording.
        AddOpisPola("P_59", "Podatnik wnosi o zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych, zgodnie z art. 76 § 1 i art. 76b § 1 ustawy z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2021 r. poz. 1540, z późn. zm.), wraz z podaniem wysokości zaliczenia oraz rodzaju zobowiązania podatkowego")
        AddOpisPola("P_60", "Wysokość zwrotu do zaliczenia na poczet przyszłych zobowiązań podatkowych")
        AddOpisPola("P_61", "Rodzaj przyszłego zobowiązania podatkowego")
        AddOpisPola("P_62", "Wysokość nadwyżki podatku naliczonego nad należnym do przeniesienia na następny okres rozliczeniowy")
        ' P_63 to P_67 describe the tick boxes on the last tab and end with "1 - tak", the value
        ' the XML writes for a tick.
        AddOpisPola("P_63", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 119 ustawy: 1 - tak")
        AddOpisPola("P_64", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 120 ust. 4 lub 5 ustawy: 1 - tak")
        AddOpisPola("P_65", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 122 ustawy: 1 - tak")
        AddOpisPola("P_66", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 136 ustawy: 1 - tak")
        AddOpisPola("P_660", "Podatnik ułatwiał w okresie rozliczeniowym dokonanie czynności, o których mowa w art. 109b ust. 4 ustawy: 1 - tak")
        AddOpisPola("P_67", "Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy: 1 - tak")
        ' P_68 and P_69 describe the correction amounts that Przelicz keeps at zero or below.
        AddOpisPola("P_68", "Wysokość korekty podstawy opodatkowania, o której mowa w art. 89a ust. 1 ustawy")
        AddOpisPola("P_69", "Wysokość korekty podatku należnego, o której mowa w art. 89a ust. 1 ustawy")
        ' P_ORDZU is the last key. Besides P_61 it is the only text field with an entry here.
        AddOpisPola("P_ORDZU", "Uzasadnienie przyczyn złożenia korekty")

    End Sub


End Class
