''' <summary>
''' Base for the VAT-7 and VAT-7K declarations. mvarSubTyp picks the form code shown in the header
''' and written to the XML. Layout, recalculation and XML output live here, shared by both subtypes.
''' </summary>
Public MustInherit Class CVat7_Base_M22_K16
    Inherits CBaseFormularz


#Region "Konstruktory"

    ''' <summary>
    ''' Does no work of its own, yet both other constructors chain to it through Me.New(), so
    ''' anything placed here runs before Db is stored or Fill is called. It is Friend on a
    ''' MustInherit class, so it can only run as part of a subclass constructor in the same
    ''' assembly. No field of this class is set here.
    ''' </summary>
    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Runs the parameterless constructor first, then keeps the given database object.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb)
        Me.New()
        ' Only the database object is kept. Unlike the id constructor, this one loads nothing, so
        ' no field receives stored data until Fill or Oblicz runs.
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' Fill runs only for a positive id; zero or a negative id leaves the form unfilled.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        ' Visual Basic requires Me.New() to be the first statement of a chained constructor, so
        ' the parameterless setup is complete before Fill reads or writes anything.
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Returns False for both subtypes, whatever the field values. The declaration XML is still
    ''' built by GetAsPVXmlElement. This method only reports the flag, so a subclass that needs True
    ''' has to override it again.
    ''' </summary>
    Public Overrides Function AllowExportAsXmlFile() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing for both subtypes, so this class supplies no report object of its own. Every
    ''' caller of ReportObject on these declarations receives Nothing.
    ''' </summary>
    Friend Overrides Function ReportObject() As CBaseReport
        Return Nothing
    End Function

    ''' <summary>
    ''' Restricts report items to symbols beginning with "P_". This drops the "L_" labels, the
    ''' header fields and "Pouczenia", whose second character is not "_".
    ''' </summary>
    Public Overrides Function GetDefaultReportWhereItemsPola() As Specialized.StringCollection
        ' A new collection is built on each call, so conditions one caller adds do not show up in
        ' the next call's result.
        Dim lColl As New Specialized.StringCollection

        ' The condition is an SQL fragment that compares only the first two characters of
        ' tbPolaFormularzy.Symbol. "P_10", "P_540" and "P_ORDZU" all pass, while "L_P_10", "NIP"
        ' and "KodFormularzaDekl" do not. A new field whose symbol does not start with "P_" will
        ' be missing from the default report selection.
        lColl.Add("LEFT(tbPolaFormularzy.Symbol,2) = 'P_'")

        Return lColl
    End Function

    ''' <summary>
    ''' Builds five tabs: header, output tax, input tax, liability or refund, and additional
    ''' information. Field symbols must stay in step with Przelicz, Oblicz, GetAsPVXmlElement and
    ''' FillCollOpisyPol, which all look fields up by these strings.
    ''' </summary>
    Friend Overrides Function PreparePola() As CRet
        ' Nothing adds an error to lRet, so PreparePola always reports success. A problem in the
        ' layout code shows up as an exception instead.
        Dim lRet As New CRet

        ' These three references are reused for every tab, section and field. Each one is
        ' reassigned with New before it is configured and added, so no object already placed in a
        ' collection is changed again through them.
        Dim lObjZakladka As CZakladkaFormularza = Nothing
        Dim lObjSekcja As CSekcjaFormularza = Nothing
        Dim lObjPole As CBasePoleFormularza = Nothing

        ' 40 is the left offset of every header value, and each one is paired with a width of 120.
        ' This puts the header texts much further left than the amounts on the later tabs, which
        ' sit at 850.
        Dim lReportUslugiPrzekazaniaObszarowychLesnoPaszowychSzer As Int16 = 40
        Dim lReportUslugiPrzekazaniaObszarowychLesnoPaszowychdlg As Int16 = 600
        ' 850 is both the left offset of each amount and the base of the label width. Labels get
        ' 850 - 80 = 770, so the amount sits on the same row just right of its label.
        Dim lReportPtDlg As Int16 = 850
        Dim lReportPozycjaSzer As Int16 = 80
        Dim lReportPozycjaSzer5 As Int16 = 25

        ' Tabs appear in the order they are added to Zakladki: this header tab, then output tax,
        ' input tax, the liability or refund calculation, and the additional information tab. Each
        ' tab gets all its sections before the tab itself is added.
        lObjZakladka = New CZakladkaFormularza(Me)
        lObjZakladka.Symbol = "NAGLOWEK"
        lObjZakladka.Nazwa = "Nagłówek"

        'sekcja kodFormularzaDeklaracji
        lObjSekcja = Nothing
        ' S_KODFD holds the fixed header data as label and value pairs. Every "L_" label is added
        ' directly before the value it names, and that order is the order they appear in.
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_KODFD"
        lObjSekcja.Nazwa = "Kod formularza deklaracji"

        ' Label fields carry only text. Przelicz and the XML code never read their "L_" symbols,
        ' and GetDefaultReportWhereItemsPola leaves them out of report items.
        lObjPole = New CPoleFormularzaLabel("L_KodFormularzaDekl", "Kod formularza deklaracji: ")
        lObjSekcja.Pola.Add(lObjPole)

        ' The form code follows the subtype with the same two cases used in GetAsPVXmlElement.
        Select Case mvarSubTyp
            Case eSubTyp.Vat_7_22
                ' The form code is fixed when the field is built, and Oblicz never writes
                ' KodFormularzaDekl. The header therefore always follows mvarSubTyp, not stored
                ' data.
                lObjPole = New CPoleFormularzaTextLabel("KodFormularzaDekl", "VAT-7")
            Case eSubTyp.Vat_7_K_16
                lObjPole = New CPoleFormularzaTextLabel("KodFormularzaDekl", "VAT-7K")
        End Select
        ' lObjPole is whichever of the two text fields the Select created. SpaceLeft 40 and Width
        ' 120 are the same values every header value on this tab uses.
        lObjPole.SpaceLeft = lReportUslugiPrzekazaniaObszarowychLesnoPaszowychSzer
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_KODSYSTEMOWY", "Kod systemowy")
        lObjSekcja.Pola.Add(lObjPole)

        ' This header text mirrors the kodSystemowy attribute written to the XML, and the next
        ' three fields mirror kodPodatku, rodzajZobowiazania and wersjaSchemy. A change here has
        ' to be made there too.
        lObjPole = New CPoleFormularzaTextLabel("kodSystemowy", SubTypAsString())
        lObjPole.SpaceLeft = lReportUslugiPrzekazaniaObszarowychLesnoPaszowychSzer
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_KODPODATKU", "Kod podatku")
        lObjSekcja.Pola.Add(lObjPole)

        ' "VAT" is the same literal GetAsPVXmlElement writes as the kodPodatku attribute, so the
        ' header shows exactly what is sent.
        lObjPole = New CPoleFormularzaTextLabel("kodPodatku", "VAT")
        lObjPole.SpaceLeft = lReportUslugiPrzekazaniaObszarowychLesnoPaszowychSzer
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_rodzajZobowiazania", "Rodzaj zobowiazania")
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaTextLabel("rodzajZobowiazania", "Z")
        lObjPole.SpaceLeft = lReportUslugiPrzekazaniaObszarowychLesnoPaszowychSzer
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_wersjaSchemy", "Wersja schemy")
        lObjSekcja.Pola.Add(lObjPole)

        ' "1-0E" repeats the literal given to the wersjaSchemy attribute in GetAsPVXmlElement. The
        ' two copies are separate strings and have to be changed together.
        lObjPole = New CPoleFormularzaTextLabel("wersjaSchemy", "1-0E")
        lObjPole.SpaceLeft = lReportUslugiPrzekazaniaObszarowychLesnoPaszowychSzer
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)

        'sekcja wariantFormularzaDekl
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_WariantFormularzaDekl"
        lObjSekcja.Nazwa = "Wariant formularza deklaracji"

        lObjPole = New CPoleFormularzaLabel("L_WariantFormularzaDekl", "Wariant formularza deklaracji: ")
        lObjSekcja.Pola.Add(lObjPole)

        ' The variant number comes from SubTypAsInt, the same source as the WariantFormularzaDekl
        ' element in the XML.
        lObjPole = New CPoleFormularzaTextLabel("WariantFormularzaDekl", SubTypAsInt())
        lObjPole.SpaceLeft = lReportUslugiPrzekazaniaObszarowychLesnoPaszowychSzer
        lObjPole.Width = 120
        lObjSekcja.Pola.Add(lObjPole)


        lObjZakladka.Sekcje.Add(lObjSekcja)
        ' The header tab is registered only after both of its sections, S_KODFD and
        ' S_WariantFormularzaDekl, have been added to it.
        Zakladki.Add(lObjZakladka)


        lObjZakladka = New CZakladkaFormularza(Me)
        lObjZakladka.Symbol = "P_10_P_38"
        lObjZakladka.Nazwa = "Podatek należny"

        lObjSekcja = Nothing
        ' Every amount section from here on follows one recipe. The section has an empty Nazwa.
        ' Each position has a label with AutoSize off, Width 770 and Height 30, followed by a
        ' CPoleFormularzaDec with NewRow False and SpaceLeft 850, so the label and its amount
        ' share one row. Positions that GetAsPVXmlElement writes as a pair, such as P_11 and P_12,
        ' share a section.
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_10"
        lObjSekcja.Nazwa = ""

        ' The label text matches the P_10 entry in FillCollOpisyPol word for word. They are
        ' independent strings, so editing one leaves the other as it was.
        lObjPole = New CPoleFormularzaLabel("L_P_10", "P_10. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, zwolnionych od podatku")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' The initial value is 0 and the pattern has no decimal part. This matches Oblicz rounding
        ' register sums to whole units.
        lObjPole = New CPoleFormularzaDec("P_10", 0, "### ### ##0")
        ' GetOpisPola looks up the description stored under this key by FillCollOpisyPol. The key
        ' passed here, the field symbol and that entry must be spelled identically, or the field
        ' gets no matching description.
        lObjPole.Opis = GetOpisPola("P_10")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_11_P_12"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_11", "P_11. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług poza terytorium kraju")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' Oblicz stores here the sales abroad plus the art. 100 ust. 1 pkt 4 amount that it also
        ' writes alone to P_12. P_11 therefore already contains the P_12 documents.
        lObjPole = New CPoleFormularzaDec("P_11", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_11")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_12", "P_12. Wysokość podstawy opodatkowania z tytułu świadczenia usług, o których mowa w art. 100 ust. 1 pkt 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_12 is shown on screen and written to the XML together with P_11, but Przelicz never
        ' adds it to P_37.
        lObjPole = New CPoleFormularzaDec("P_12", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_12")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_13_P_14"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_13", "P_13. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 0%")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' Oblicz fills P_13 with domestic 0% sales plus the art. 129 supplies, which it also
        ' writes alone to P_14. Only P_13 enters P_37.
        lObjPole = New CPoleFormularzaDec("P_13", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_13")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_14", "P_14. Wysokość podstawy opodatkowania z tytułu dostawy towarów, o której mowa w art. 129 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_14", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_14")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_15_P_16"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_15", "P_15. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_15 and P_16 are the base and the tax of the same 5% documents, and Oblicz fills both
        ' from one set of four register calls. Przelicz adds P_15 to P_37 and P_16 to P_38, so the
        ' pair feeds both totals.
        lObjPole = New CPoleFormularzaDec("P_15", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_15")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_16", "P_16. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 5%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_16", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_16")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_17_P_18"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_17", "P_17. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' This is the same scheme as P_15 and P_16 for the 7% or 8% rate. The base P_17 goes into
        ' P_37 and the tax P_18 into P_38.
        lObjPole = New CPoleFormularzaDec("P_17", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_17")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_18", "P_18. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 7% albo 8%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_18", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_18")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_19_P_20"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_19", "P_19. Wysokość podstawy opodatkowania z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' This is the same scheme again for 22% or 23%. P_19 feeds P_37 and P_20 feeds P_38.
        lObjPole = New CPoleFormularzaDec("P_19", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_19")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_20", "P_20. Wysokość podatku należnego z tytułu dostawy towarów oraz świadczenia usług na terytorium kraju, opodatkowanych stawką 22% albo 23%, oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_20", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_20")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_21"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_21", "P_21. Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowej dostawy towarów")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_21 is a base with no tax partner. Przelicz adds it to P_37, and the XML writes it on
        ' its own.
        lObjPole = New CPoleFormularzaDec("P_21", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_21")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_22"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_22", "P_22. Wysokość podstawy opodatkowania z tytułu eksportu towarów")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' Like P_21, P_22 is a base with no tax position and enters only P_37.
        lObjPole = New CPoleFormularzaDec("P_22", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_22")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_23_P_24"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_23", "P_23. Wysokość podstawy opodatkowania z tytułu wewnątrzwspólnotowego nabycia towarów")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' Oblicz fills P_23 and P_24 from a single register call, so the base and the tax always
        ' describe the same documents. P_23 feeds P_37 and P_24 feeds P_38.
        lObjPole = New CPoleFormularzaDec("P_23", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_23")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_24", "P_24. Wysokość podatku należnego z tytułu wewnątrzwspólnotowego nabycia towarów")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' Przelicz adds P_24 into P_38. P_35, whose label says it is shown in the amount of the
        ' P_24 tax, is subtracted in that same sum.
        lObjPole = New CPoleFormularzaDec("P_24", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_24")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_25_P_28"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_25", "P_25. Wysokość podstawy opodatkowania z tytułu importu towarów rozliczanego zgodnie z art. 33a ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_25 to P_32 follow the P_23 pattern. Each base and tax pair comes from one register
        ' call in Oblicz, each base is added to P_37, and each tax is added to P_38.
        lObjPole = New CPoleFormularzaDec("P_25", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_25")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_26", "P_26. Wysokość podatku należnego z tytuł importu towarów rozliczanego zgodnie z art. 33a ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_26", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_26")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_27_P_28"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_27", "P_27. Wysokość podstawy opodatkowania z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_27", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_27")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_28", "P_28. Wysokość podatku należnego z tytułu importu usług, z wyłączeniem usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_28", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_28")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_29_P_30"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_29", "P_29. Wysokość podstawy opodatkowania z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_29", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_29")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_30", "P_30. Wysokość podatku należnego z tytułu importu usług nabywanych od podatników podatku od wartości dodanej, do których stosuje się art. 28b ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_30", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_30")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_31_P_32"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_31", "P_31. Wysokość podstawy opodatkowania z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_31", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_31")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_32", "P_32. Wysokość podatku należnego z tytułu dostawy towarów, dla których podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 5 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_32", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_32")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_33"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_33", "P_33. Wysokość podatku należnego od towarów objętych spisem z natury, o którym mowa w art. 14 ust. 5 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_33 is a tax amount with no base position. Oblicz fills it without the 'FP' document
        ' filter, and Przelicz adds it to P_38.
        lObjPole = New CPoleFormularzaDec("P_33", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_33")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_34"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_34", "P_34. Wysokość zwrotu odliczonej lub zwróconej kwoty wydanej na zakup kas rejestrujących, o którym mowa w art. 111 ust. 6 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' Oblicz fills P_34 from the net output of its register category. Przelicz then adds it to
        ' the tax total P_38 like the other tax positions.
        lObjPole = New CPoleFormularzaDec("P_34", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_34")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_35"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_35", "P_35. Wysokość podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazana w wysokości podatku należnego z tytułu określonego w P_24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_35 and P_36 are filled from the tax output only, without the 'FP' filter. Because they
        ' are subtracted in P_38, large values here can make P_38 negative. With a non-negative
        ' P_48 that also leaves P_51 at 0.
        lObjPole = New CPoleFormularzaDec("P_35", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_35")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_36"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_36", "P_36. Wysokość podatku od wewnątrzwspólnotowego nabycia towarów, o których mowa w art. 103 ust. 5aa ustawy, podlegająca wpłacie w terminach, o których mowa w art. 103 ust. 5a i 5b ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_36", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_36")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_37_P_38"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_37", "P_37. Łączna wysokość podstawy opodatkowania. Suma kwot z P_10, P_11, P_13, P_15, P_17, P_19, P_21, P_22, P_23, P_25, P_27, P_29, P_31")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_37 is disabled because Przelicz always overwrites it. As its label lists, P_12 and
        ' P_14 are not part of the sum.
        lObjPole = New CPoleFormularzaDec("P_37", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_37")

        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg


        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_38", "P_38. Łączna wysokość podatku należnego. Suma kwot z P_16, P_18, P_20, P_24, P_26, P_28, P_30, P_32, P_33, P_34 pomniejszona o kwotę z P_35 i P_36")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_38", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_38")

        ' P_38 is computed in Przelicz, and P_35 and P_36 are subtracted from it.
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)
        Zakladki.Add(lObjZakladka)

        ' The third tab holds input tax: P_39 to P_47 and their total P_48, which Przelicz weighs
        ' against P_38.
        lObjZakladka = New CZakladkaFormularza(Me)
        lObjZakladka.Symbol = "S_P_39_P_48"
        lObjZakladka.Nazwa = "Podatek naliczony"

        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_39"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_39", "P_39. Wysokość nadwyżki podatku naliczonego nad należnym z poprzedniej deklaracji")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_39 is editable and Oblicz never resets it. A value typed once therefore survives every
        ' refill and keeps flowing into P_48.
        lObjPole = New CPoleFormularzaDec("P_39", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_39")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_40_P_41"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_40", "P_40. Wartość netto z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_40 and P_42 are net values only. They are shown and written to the XML, but Przelicz
        ' adds only the tax positions P_41 and P_43 into P_48.
        lObjPole = New CPoleFormularzaDec("P_40", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_40")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_41", "P_41. Wysokość podatku naliczonego z tytułu nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_41 is added into P_48. Oblicz fills it with the tax of two fixed-asset purchase
        ' categories added together.
        lObjPole = New CPoleFormularzaDec("P_41", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_41")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_42_P_43"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_42", "P_42. Wartość netto z tytułu nabycia pozostałych towarów i usług")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_42", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_42")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_43", "P_43. Wysokość podatku naliczonego z tytułu nabycia pozostałych towarów i usług")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_43", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_43")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_44"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_44", "P_44. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia towarów i usług zaliczanych u podatnika do środków trwałych")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_44 to P_47 each have their own section. Oblicz takes them from the other-documents
        ' register through the tax output alone, and each one is added into P_48.
        lObjPole = New CPoleFormularzaDec("P_44", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_44")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_45"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_45", "P_45. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego od nabycia pozostałych towarów i usług")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_45", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_45")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_46"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_46", "P_46. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_46", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_46")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_47"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_47", "P_47. Wysokość podatku naliczonego z tytułu korekty podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_47", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_47")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_48"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_48", "P_48. Łączna wysokość podatku naliczonego do odliczenia. Suma kwot z P_39, P_41, P_43, P_44, P_45, P_46 i P_47")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_48", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_48")

        ' P_48 is computed in Przelicz from P_39, P_41, P_43 and P_44 to P_47.
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)
        Zakladki.Add(lObjZakladka)

        ' The fourth tab holds the settlement. P_49 to P_53 decide between tax payable and
        ' surplus, and P_54 to P_62 split any surplus into refund, offset against future
        ' liabilities and carry-forward.
        lObjZakladka = New CZakladkaFormularza(Me)
        lObjZakladka.Symbol = "S_P_49_P_62"
        lObjZakladka.Nazwa = "Obliczenie zobowiązania / zwrotu"

        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_49"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_49", "P_49. Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym pomniejszająca wysokość podatku należnego")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_49 stays editable, and Przelicz caps it at P_38 - P_48.
        lObjPole = New CPoleFormularzaDec("P_49", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_49")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_50"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_50", "P_50. Wysokość podatku objęta zaniechaniem poboru")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_50 stays editable, and Przelicz caps it at P_38 - P_48 - P_49.
        lObjPole = New CPoleFormularzaDec("P_50", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_50")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_51"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_51", "P_51. Wysokość podatku podlegająca wpłacie do urzędu skarbowego")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_51", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_51")

        ' P_51 is computed in Przelicz and is 0 whenever P_48 is at least P_38.
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_52"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_52", "P_52. Kwota wydana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym przysługująca do zwrotu w danym okresie rozliczeniowym lub powiększająca wysokość podatku naliczonego do przeniesienia na następny okres rozliczeniowy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_52 stays editable, and Przelicz clears it when negative before adding it to P_53.
        lObjPole = New CPoleFormularzaDec("P_52", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_52")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_53"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_53", "P_53. Wysokość nadwyżki podatku naliczonego nad należnym")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_53", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_53")

        ' P_53 is computed in Przelicz and is 0 whenever P_38 exceeds P_48.
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_54_P_58"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_54", "P_54. Wysokość nadwyżki podatku naliczonego nad należnym do zwrotu na rachunek wskazany przez podatnika")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_54 stays editable, and Przelicz keeps it between 0 and P_53.
        lObjPole = New CPoleFormularzaDec("P_54", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_54")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        ' The six refund-term boxes share the group name "P_54". The XML writes only the first
        ' ticked one, in the order they are added here.
        lObjPole = New CPoleFormularzaWybor1("P_540", CApp.YesNo.No, "P_540. Zwrot na rachunek rozliczeniowy podatnika w terminie 15 dni: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_540")
        lObjPole.AutoSize = True
        lObjPole.ChkGroup = "P_54"
        lObjSekcja.Pola.Add(lObjPole)

        ' Every refund-term box starts as CApp.YesNo.No, and Oblicz clears it again on each
        ' refill. Przelicz enables these boxes only while P_54 is positive.
        lObjPole = New CPoleFormularzaWybor1("P_55", CApp.YesNo.No, "P_55. Zwrot na rachunek VAT podatnika w terminie 25 dni: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_55")
        lObjPole.AutoSize = True
        lObjPole.ChkGroup = "P_54"
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaWybor1("P_56", CApp.YesNo.No, "P_56. Zwrot na rachunek rozliczeniowy podatnika w terminie 25 dni (art. 87 ust. 6 ustawy): v - tak", "")
        lObjPole.Opis = GetOpisPola("P_56")
        lObjPole.AutoSize = True
        lObjPole.ChkGroup = "P_54"
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaWybor1("P_560", CApp.YesNo.No, "P_560. Zwrot na rachunek rozliczeniowy podatnika w terminie 40 dni: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_560")
        lObjPole.AutoSize = True
        lObjPole.ChkGroup = "P_54"
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaWybor1("P_57", CApp.YesNo.No, "P_57. Zwrot na rachunek rozliczeniowy podatnika w terminie 60 dni: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_57")
        lObjPole.AutoSize = True
        lObjPole.ChkGroup = "P_54"
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaWybor1("P_58", CApp.YesNo.No, "P_58. Zwrot na rachunek rozliczeniowy podatnika w terminie 180 dni: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_58")
        lObjPole.AutoSize = True
        lObjPole.ChkGroup = "P_54"
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_59_P_61"
        lObjSekcja.Nazwa = ""

        ' The longer legal text needs a double-height label, 60 instead of 30.
        lObjPole = New CPoleFormularzaLabel("L_P_59_P_61", "Podatnik wnosi o zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych, zgodnie z art. 76 § 1 i art. 76b § 1 ustawy z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz. U. z 2019 r. poz. 900, z późn. zm.), wraz z podaniem wysokości zaliczenia oraz rodzaju zobowiązania podatkowego")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer
        lObjPole.Height = 60
        lObjSekcja.Pola.Add(lObjPole)

        ' P_59 drives the enabled state of P_60 and P_61 through OnChkBoxCheckedChanged.
        lObjPole = New CPoleFormularzaWybor1("P_59", CApp.YesNo.No, "P_59. Zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_59")
        lObjPole.AutoSize = True
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_P_60", "P_60. Wysokość zwrotu do zaliczenia na poczet przyszłych zobowiązań podatkowych")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_60 is kept by Przelicz between 0 and P_54 and zeroed while P_59 is clear.
        lObjPole = New CPoleFormularzaDec("P_60", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_60")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_61", "P_61. Rodzaj przyszłego zobowiązania podatkowego")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_61 is the only free-text field on this tab. GetAsPVXmlElement writes its string
        ' unchanged, but only inside the branch where P_54 is non-zero and P_59 is ticked.
        lObjPole = New CPoleFormularzaText("P_61", "")
        lObjPole.Opis = GetOpisPola("P_61")

        ' The 255-character limit also bounds the P_61 string written to the XML.
        lObjPole.MaxLenght = 255
        lObjPole.Width = 700
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_62"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_62", "P_62. Wysokość nadwyżki podatku naliczonego nad należnym do przeniesienia na następny okres rozliczeniowy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaDec("P_62", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_62")

        ' P_62 is computed in Przelicz as P_53 - P_54 and is never negative.
        lObjPole.Enabled = False
        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)
        Zakladki.Add(lObjZakladka)

        ' The last tab holds the information boxes P_63 to P_67, the correction amounts P_68 and
        ' P_69, the correction reason P_ORDZU and the Pouczenia acceptance.
        lObjZakladka = New CZakladkaFormularza(Me)
        lObjZakladka.Symbol = "P_63_P_ORDZU"
        lObjZakladka.Nazwa = "Informacje dodatkowe / pouczenia"

        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_63_P_66"
        lObjSekcja.Nazwa = ""

        ' P_63 to P_660 have no ChkGroup, unlike the refund terms, so any number of them can be
        ' ticked at once. Each ticked box becomes its own XML element with the value "1".
        lObjPole = New CPoleFormularzaWybor1("P_63", CApp.YesNo.No, "P_63. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 119 ustawy: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_63")
        lObjPole.AutoSize = True
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaWybor1("P_64", CApp.YesNo.No, "P_64. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 120 ust. 4 lub 5 ustawy: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_64")
        lObjPole.AutoSize = True
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaWybor1("P_65", CApp.YesNo.No, "P_65. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 122 ustawy: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_65")
        lObjPole.AutoSize = True
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaWybor1("P_66", CApp.YesNo.No, "P_66. Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 136 ustawy: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_66")
        lObjPole.AutoSize = True
        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaWybor1("P_660", CApp.YesNo.No, "P_660. Podatnik ułatwiał w okresie rozliczeniowym dokonanie czynności, o których mowa w art. 109b ust. 4 ustawy: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_660")
        lObjPole.AutoSize = True
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)

        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_67"
        lObjSekcja.Nazwa = ""

        ' P_67 sits in a section of its own but behaves like P_63 to P_660. Oblicz clears it, and
        ' the XML writes "1" only while it is ticked.
        lObjPole = New CPoleFormularzaWybor1("P_67", CApp.YesNo.No, "P_67. Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy: v - tak", "")
        lObjPole.Opis = GetOpisPola("P_67")
        lObjPole.AutoSize = True
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_68_P_69"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_68", "P_68. Wysokość korekty podstawy opodatkowania, o której mowa w art. 89a ust. 1 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_68 and P_69 accept only zero or negative amounts, because Przelicz resets positive
        ' ones.
        lObjPole = New CPoleFormularzaDec("P_68", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_68")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)


        lObjPole = New CPoleFormularzaLabel("L_P_69", "P_69. Wysokość korekty podatku należnego, o której mowa w art. 89a ust. 1 ustawy")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        ' P_69 is the tax counterpart of P_68. Oblicz fills both from one register call, and
        ' GetAsPVXmlElement writes them as a pair.
        lObjPole = New CPoleFormularzaDec("P_69", 0, "### ### ##0")
        lObjPole.Opis = GetOpisPola("P_69")

        lObjPole.NewRow = False
        lObjPole.SpaceLeft = lReportPtDlg

        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)


        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_P_ORDZU"
        lObjSekcja.Nazwa = ""

        lObjPole = New CPoleFormularzaLabel("L_P_ORDZU", "P_ORDZU. Uzasadnienie przyczyn złożenia korekty")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer

        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)


        ' P_ORDZU has the same width and length limit as P_61. Neither Oblicz nor Przelicz touches
        ' it, so the text is kept through every recalculation.
        lObjPole = New CPoleFormularzaText("P_ORDZU", "")
        lObjPole.Opis = GetOpisPola("P_ORDZU")

        lObjPole.MaxLenght = 255
        lObjPole.Width = 700
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)

        'sekcja pouczenia 
        lObjSekcja = Nothing
        lObjSekcja = New CSekcjaFormularza(Me)
        lObjSekcja.Symbol = "S_Pouczenia"
        lObjSekcja.Nazwa = ""

        ' Not ticking this box still produces XML, but with Pouczenia = 0 and an error-type info
        ' item.
        lObjPole = New CPoleFormularzaWybor1("Pouczenia", CApp.YesNo.No, "Potwierdzam zapoznanie się z treścią i akceptację poniższe pouczenia:", "")
        ' FillCollOpisyPol registers no description for Pouczenia, so Opis is set to an empty
        ' string directly rather than through GetOpisPola.
        lObjPole.Opis = ""
        lObjPole.AutoSize = True
        lObjSekcja.Pola.Add(lObjPole)

        ' Both instruction texts are plain labels. Only the Pouczenia box above them has a value
        ' that reaches the XML. This label needs the double height of 60 for its long text.
        lObjPole = New CPoleFormularzaLabel("L_Pouczenia_01", "W przypadku niewpłacenia w obowiązującym terminie podatku podlegającego wpłacie do urzędu skarbowego lub wpłacenia go w niepełnej wysokości niniejsza deklaracja stanowi podstawę do wystawienia tytułu wykonawczego zgodnie z przepisami o postępowaniu egzekucyjnym w administracji.")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer
        lObjPole.Height = 60
        lObjSekcja.Pola.Add(lObjPole)

        lObjPole = New CPoleFormularzaLabel("L_Pouczenia_02", "Za podanie nieprawdy lub zatajenie prawdy i przez to narażenie podatku na uszczuplenie grozi odpowiedzialność przewidziana w przepisach Kodeksu karnego skarbowego.")
        lObjPole.AutoSize = False
        lObjPole.Width = lReportPtDlg - lReportPozycjaSzer
        lObjPole.Height = 30
        lObjSekcja.Pola.Add(lObjPole)

        lObjZakladka.Sekcje.Add(lObjSekcja)

        Zakladki.Add(lObjZakladka)

        Return lRet
    End Function


    ''' <summary>
    ''' Ticking P_59 enables P_60 and P_61, and clearing it disables them. Przelicz separately
    ''' zeroes P_60 when P_59 is not ticked.
    ''' </summary>
    Public Overrides Sub OnChkBoxCheckedChanged(lStrSymbol As String, lValue As CApp.YesNo)
        ' Only the symbol "P_59" is handled. A change to any other box, including the refund terms
        ' and P_63 to P_67, falls through the Select and has no effect here.
        Dim lObjPole As CBasePoleFormularza = Nothing
        Select Case lStrSymbol
            Case "P_59"
                lObjPole = GetPole("P_60")

                ' The field or its control may not exist yet, in which case the enabled state is
                ' simply not changed.
                If Not IsNothing(lObjPole) AndAlso Not IsNothing(lObjPole.Ctrl) Then
                    ' This sets the control's Enabled flag, whereas Przelicz sets the field's own
                    ' Enabled for the refund boxes. The comparison makes Yes enable and any other
                    ' value disable, so the two dependent controls always follow the current state
                    ' of P_59.
                    lObjPole.Ctrl.Enabled = lValue = CApp.YesNo.Yes
                End If

                lObjPole = GetPole("P_61")

                If Not IsNothing(lObjPole) AndAlso Not IsNothing(lObjPole.Ctrl) Then
                    lObjPole.Ctrl.Enabled = lValue = CApp.YesNo.Yes
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Recomputes every derived position from the values currently in the fields. Later steps read
    ''' fields that earlier steps have just written or capped, so the order of the blocks matters.
    ''' Each symbol read here must exist in PreparePola with the cast type; a missing or differently
    ''' typed field ends in an exception.
    ''' </summary>
    Friend Overrides Function Przelicz() As CRet
        ' lRet is returned untouched. The caller learns of problems only through exceptions, never
        ' through the returned CRet.
        Dim lRet As New CRet

        ' lSum and lVal are shared by every block. Each block sets its accumulator back to 0
        ' before it starts, so no partial total leaks into the next one.
        Dim lVal As Decimal = 0
        Dim lSum As Decimal = 0

        lSum = 0

        ' P_12 and P_14 are left out on purpose. Oblicz already folds them into P_11 and P_13, so
        ' adding them again would count them twice.
        lSum += CType(GetPole("P_10"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_11"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_13"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_15"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_17"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_19"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_21"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_22"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_23"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_25"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_27"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_29"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_31"), CPoleFormularzaDec).Value

        ' Example: P_10 = 100, P_11 = 50 (of which P_12 = 20), P_13 = 30 and everything else 0
        ' gives P_37 = 180. The 20 in P_12 is not added a second time.
        SetPoleValue("P_37", lSum)

        '---------------------------------------------------------
        lSum = 0

        ' Example: P_16 = 50, P_20 = 230, P_24 = 20 and the rest 0 gives 300 before P_35 and P_36
        ' are taken off.
        lSum += CType(GetPole("P_16"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_18"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_20"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_24"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_26"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_28"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_30"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_32"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_33"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_34"), CPoleFormularzaDec).Value
        ' P_35 and P_36 reduce output tax rather than add to it, as the P_38 label states. For
        ' example, 1000 of summed tax with P_35 = 150 and P_36 = 50 gives P_38 = 800.
        lSum -= CType(GetPole("P_35"), CPoleFormularzaDec).Value
        lSum -= CType(GetPole("P_36"), CPoleFormularzaDec).Value


        SetPoleValue("P_38", lSum)

        '--------------------------------------------------------------
        lSum = 0

        ' P_39 comes only from user input, since Oblicz never fills it. Whatever is typed there
        ' flows straight into P_48.
        lSum += CType(GetPole("P_39"), CPoleFormularzaDec).Value
        ' Example: P_39 = 100, P_41 = 200, P_43 = 400 and P_44 to P_47 = 0 give P_48 = 700. This
        ' is the P_48 used in the P_49 and P_50 examples below.
        lSum += CType(GetPole("P_41"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_43"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_44"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_45"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_46"), CPoleFormularzaDec).Value
        lSum += CType(GetPole("P_47"), CPoleFormularzaDec).Value

        ' P_48 has to be written here, because the P_49 block reads it back from the field instead
        ' of taking it from lSum.
        SetPoleValue("P_48", lSum)


        '-----------------------------------------
        Dim p_49 As Decimal = CType(GetPole("P_49"), CPoleFormularzaDec).Value
        ' P_49 is capped at the tax left after deductions, and zeroed when nothing is left. For
        ' example, P_38 = 1000, P_48 = 700 and P_49 = 500 gives P_49 = 300. With P_48 = 1200, P_49
        ' becomes 0.
        Dim p_38 As Decimal = CType(GetPole("P_38"), CPoleFormularzaDec).Value
        Dim p_48 As Decimal = CType(GetPole("P_48"), CPoleFormularzaDec).Value

        ' When the difference is positive and P_49 is at or below it, P_49 is left exactly as
        ' entered. The Else branch also covers equality, so P_38 = P_48 = 1000 gives P_49 = 0.
        If p_38 - p_48 > 0 Then
            If p_49 > p_38 - p_48 Then
                p_49 = p_38 - p_48

                ' The field is written only when the cap actually changes the value, so an amount
                ' within the limit is never rewritten.
                SetPoleValue("P_49", p_49)
            End If
        Else
            SetPoleValue("P_49", 0)
        End If
        '-----------------------------------------
        Dim p_50 As Decimal = CType(GetPole("P_50"), CPoleFormularzaDec).Value
        ' The three values are read again so that the P_49 just capped above is the one used for
        ' the P_50 limit.
        p_38 = CType(GetPole("P_38"), CPoleFormularzaDec).Value
        p_48 = CType(GetPole("P_48"), CPoleFormularzaDec).Value
        p_49 = CType(GetPole("P_49"), CPoleFormularzaDec).Value


        ' P_50 is capped at P_38 - P_48 - P_49 and zeroed when that is not positive. For example,
        ' 1000 - 700 - 100 leaves 200, so P_50 = 500 becomes 200. A value already under the cap is
        ' kept as entered.
        If p_38 - p_48 - p_49 > 0 Then
            ' The cap is written as P_38 - (P_48 + P_49), the same amount as the condition's P_38
            ' - P_48 - P_49.
            If p_50 > p_38 - (p_48 + p_49) Then
                SetPoleValue("P_50", p_38 - (p_48 + p_49))
            End If
        Else
            ' When P_49 already uses up all of P_38 - P_48, for example 1000 - 700 - 300 = 0,
            ' nothing is left for P_50 and it becomes 0.
            SetPoleValue("P_50", 0)
        End If
        '----------------------------------------------------------------------
        lVal = 0
        ' This first difference only decides the branch. P_51 itself is rebuilt below with P_49
        ' and P_50 taken off.
        lVal += CType(GetPole("P_38"), CPoleFormularzaDec).Value
        lVal -= CType(GetPole("P_48"), CPoleFormularzaDec).Value

        ' P_51 = P_38 - P_48 - P_49 - P_50 when tax due exceeds deductions, otherwise 0. For
        ' example, 1000 - 700 - 100 - 150 gives P_51 = 50.
        If lVal > 0 Then
            lVal = 0
            lVal += CType(GetPole("P_38"), CPoleFormularzaDec).Value
            lVal -= CType(GetPole("P_48"), CPoleFormularzaDec).Value
            lVal -= CType(GetPole("P_49"), CPoleFormularzaDec).Value
            lVal -= CType(GetPole("P_50"), CPoleFormularzaDec).Value

            ' With the two caps above, P_49 is at most P_38 - P_48 and P_50 is at most what is
            ' left after P_49. For non-negative entries, P_51 therefore cannot come out negative.
            SetPoleValue("P_51", lVal)
        Else
            ' When P_48 is at least P_38 there is nothing to pay. Any surplus is handled in P_53
            ' below.
            SetPoleValue("P_51", 0)
        End If

        ' A negative P_52 is cleared before it is added into P_53, so P_53 below cannot go
        ' negative.
        If CType(GetPole("P_52"), CPoleFormularzaDec).Value < 0 Then SetPoleValue("P_52", 0)

        lVal = 0
        ' This difference again only picks the branch. The test below is >= 0, so P_38 = P_48 is
        ' treated as a surplus case, whereas the P_51 test above used > 0 and sent equality to 0.
        lVal += CType(GetPole("P_48"), CPoleFormularzaDec).Value
        lVal -= CType(GetPole("P_38"), CPoleFormularzaDec).Value

        ' P_53 = P_48 - P_38 + P_52 when deductions are at least the tax due, otherwise 0. For
        ' example, 1200 - 1000 + 50 gives 250. When P_48 equals P_38, P_53 equals P_52. When P_38
        ' is larger, P_52 stays in its field but is not added anywhere.
        If lVal >= 0 Then
            lVal = 0
            lVal += CType(GetPole("P_48"), CPoleFormularzaDec).Value
            lVal -= CType(GetPole("P_38"), CPoleFormularzaDec).Value
            lVal += CType(GetPole("P_52"), CPoleFormularzaDec).Value

            ' P_53 is written before the P_54 checks because those compare against this new value,
            ' not the one the field held before.
            SetPoleValue("P_53", lVal)
        Else
            ' A P_53 of 0 here also forces P_54 to 0 through the cap below. That in turn disables
            ' all six refund-term boxes.
            SetPoleValue("P_53", 0)
        End If
        '------------------------------------------------------------

        If CType(GetPole("P_54"), CPoleFormularzaDec).Value > CType(GetPole("P_53"), CPoleFormularzaDec).Value Then
            ' The refund in P_54 cannot exceed the surplus in P_53. The cap is applied first and
            ' the zero floor second, so the result always lies between 0 and P_53.
            SetPoleValue("P_54", CType(GetPole("P_53"), CPoleFormularzaDec).Value)
        End If

        ' A negative P_54 becomes 0. Because P_53 is never negative here, this leaves 0 <= P_54 <=
        ' P_53.
        If CType(GetPole("P_54"), CPoleFormularzaDec).Value < 0 Then
            SetPoleValue("P_54", 0)
        End If

        ' The six refund-term boxes are usable only while a refund is claimed. With P_54 = 0 they
        ' are disabled but keep their ticked state.
        GetPole("P_540").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_55").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_56").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_560").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_57").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0
        GetPole("P_58").Enabled = CType(GetPole("P_54"), CPoleFormularzaDec).Value > 0

        ' P_60 is kept only while P_59 is ticked. It is capped at P_54 and floored at 0, and it is
        ' zeroed as soon as P_59 is cleared.
        If CType(GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
            If CType(GetPole("P_60"), CPoleFormularzaDec).Value > CType(GetPole("P_54"), CPoleFormularzaDec).Value Then
                ' The cap uses the P_54 just limited above, so 0 <= P_54 <= P_53 carries over to
                ' P_60. Example: P_54 = 100 with P_60 = 150 gives P_60 = 100.
                SetPoleValue("P_60", CType(GetPole("P_54"), CPoleFormularzaDec).Value)
            End If

            If CType(GetPole("P_60"), CPoleFormularzaDec).Value < 0 Then
                SetPoleValue("P_60", 0)
            End If
        Else
            ' Clearing P_59 throws the P_60 amount away on the next recalculation. Ticking P_59
            ' again does not bring it back.
            SetPoleValue("P_60", 0)
        End If

        ' Because 0 <= P_54 <= P_53 at this point, P_62 = P_53 - P_54 is never negative. For
        ' example, a surplus of 250 with a refund of 100 carries 150 forward.
        lVal = 0
        lVal += CType(GetPole("P_53"), CPoleFormularzaDec).Value
        lVal -= CType(GetPole("P_54"), CPoleFormularzaDec).Value

        ' P_62 is the last settlement field written, since it depends on the final P_53 and P_54.
        SetPoleValue("P_62", lVal)

        '----------------SP_PODST------------------------

        If CType(GetPole("P_68"), CPoleFormularzaDec).Value > 0 Then SetPoleValue("P_68", 0)

        ' P_68 and P_69 keep only zero or negative values. A positive amount is reset to 0, and
        ' the next line does the same for P_69.
        If CType(GetPole("P_69"), CPoleFormularzaDec).Value > 0 Then SetPoleValue("P_69", 0)

        ' The P_68 and P_69 checks run after the settlement and feed no total, so their place at
        ' the end does not affect P_37 to P_62.
        Return lRet
    End Function

    ''' <summary>
    ''' Fills the positions from the sales, purchase and other VAT registers for the period. It
    ''' resets the ticked choices and ends by calling Przelicz, so the totals and caps match the new
    ''' amounts. P_39, P_49, P_50, P_52, P_54, P_59 to P_61 and P_ORDZU are not filled here; they
    ''' keep what the user entered, and Przelicz then limits them.
    ''' </summary>
    Friend Overrides Function Oblicz() As CRet
        ' Like Przelicz, Oblicz never adds an error to lRet. The CRet returned by the final
        ' Przelicz call is discarded, so callers see only this lRet.
        Dim lRet As New CRet

        ' These four are output buffers shared by many register calls. Results that must survive
        ' the next call are copied into dedicated variables first.
        Dim lTmpVal As Decimal = Decimal.Zero
        Dim lTmpPodatek As Decimal = Decimal.Zero
        Dim lTmpNetto As Decimal = Decimal.Zero
        Dim lTmpVat As Decimal = Decimal.Zero



        ' Month and year are taken from OkresDo, the end of the period. The tax office value is
        ' upper-cased for both US and KODUS.
        SetPoleValue("NIP", ObjApp.Config.FirmaNip)
        SetPoleValue("MIESIAC", OkresDo.Miesiac)
        SetPoleValue("ROK", OkresDo.Rok)
        SetPoleValue("US", UCase(ObjApp.Config.FirmaUrzadSkarbowy))
        SetPoleValue("KODUS", UCase(ObjApp.Config.FirmaUrzadSkarbowy))
        '------------------------------------ p10 do p14 --------------------------------------------------

        Dim lColl As New Specialized.StringCollection


        ' This collection is passed unchanged to every sales call from P_10 to P_32. P_33 to P_36
        ' and P_68 pass Nothing instead, and the purchase and other-document calls take no filter
        ' argument at all.
        lColl = New Specialized.StringCollection
        ' This filter excludes documents with JPK_TypDokumentu 'FP' and applies only to P_10
        ' through P_32. From P_33 on, Nothing is passed instead.
        lColl.Add("tbDokumentyVat.JPK_TypDokumentu <> 'FP'") 'tylko zwykle dokumenty

        ' Register sums are rounded to whole units with Format "0" before being stored, so 1234.6
        ' becomes "1235".
        GetWrSprzDokumentyVat(lTmpVal, lTmpPodatek, CStawkaVat.eTypPtu.Zwolnione, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, lColl)

        ' P_10 takes exempt (Zwolnione) domestic sales with the rate pair 0, 0.
        SetPoleValue("P_10", Format(lTmpVal, "0"))

        '---------------- p11 -p12-------------------------
        Dim lRet11 As Decimal

        ' lTmpVal is reused by the next call, so the result for sales abroad is kept in lRet11
        ' first.
        GetWrSprzDokumentyVat(lTmpVal, lTmpPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazTowUslZagranica, 0, 0, lColl)
        lRet11 = lTmpVal

        ' Documents of this category are read with any rate type (eTypPtu.Any) and the rate pair
        ' -1, -1.
        GetWrSprzDokumentyVat(lTmpVal, lTmpPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, -1, -1, lColl)

        ' P_11 is sales abroad plus the art. 100 ust. 1 pkt 4 services, and that second part also
        ' goes alone to P_12. This is why Przelicz leaves P_12 out of P_37.
        SetPoleValue("P_11", Format(lTmpVal + lRet11, "0"))
        ' Rounding is applied after the addition. Example: 200.4 abroad and 100.4 under art. 100
        ' give P_11 = Format(300.8) = 301 and P_12 = 100. So P_11 is not always P_12 plus the
        ' remainder rounded on its own.
        SetPoleValue("P_12", Format(lTmpVal, "0"))

        '---------------- p13 - p14%------------------------
        Dim lRet13, lRet14 As Decimal
        ' P_13 is domestic 0% sales plus art. 129 supplies, and the art. 129 part also goes alone
        ' to P_14. This is why Przelicz leaves P_14 out of P_37.
        GetWrSprzDokumentyVat(lTmpVal, lTmpPodatek, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 0, 0, lColl)
        ' Domestic taxed sales at the rate pair 0, 0 are the 0% sales that go into P_13.
        lRet13 = lTmpVal

        GetWrSprzDokumentyVat(lTmpVal, lTmpPodatek, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowArt129, 0, 0, lColl)
        ' lRet14 keeps the art. 129 part so it can be used both inside P_13 and alone in P_14.
        lRet14 = lTmpVal

        SetPoleValue("P_13", Format(lRet13 + lRet14, "0"))
        SetPoleValue("P_14", Format(lRet14, "0"))

        '------------- p15 - p16 -----------------

        Dim lRetKod15, LRetWar16 As Decimal
        ' Both accumulators start at 0 because each of the four calls below only adds its share.
        lRetKod15 = 0
        LRetWar16 = 0

        ' Each rate bucket adds domestic sales and three art. 89a correction categories, matching
        ' the "oraz korekty dokonanej zgodnie z art. 89a ust. 1 i 4" wording in the labels. The
        ' numeric pair names the rate: 5/5 here, 7/8 for P_17 and 22/23 for P_19.
        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 5, 5, lColl)
        lRetKod15 += lTmpNetto
        LRetWar16 += lTmpVat

        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 5, 5, lColl)
        lRetKod15 += lTmpNetto
        LRetWar16 += lTmpVat

        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, 5, 5, lColl)
        lRetKod15 += lTmpNetto
        LRetWar16 += lTmpVat

        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, 5, 5, lColl)
        lRetKod15 += lTmpNetto
        LRetWar16 += lTmpVat

        ' The four shares are added first and rounded once. Example: nets 1000.4 and -200.3 with
        ' the other two at 0 give 800.1, stored as 800.
        SetPoleValue("P_15", Format(lRetKod15, "0"))
        SetPoleValue("P_16", Format(LRetWar16, "0"))

        '------------ p17 - p18 ---------------------

        Dim lRetKod17, LRetWar18 As Decimal
        lRetKod17 = 0
        LRetWar18 = 0

        ' This is the same four-category sum as P_15 and P_16, for the 7% or 8% bucket.
        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 7, 8, lColl)
        lRetKod17 += lTmpNetto
        LRetWar18 += lTmpVat

        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 7, 8, lColl)
        lRetKod17 += lTmpNetto
        LRetWar18 += lTmpVat

        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, 7, 8, lColl)
        lRetKod17 += lTmpNetto
        LRetWar18 += lTmpVat

        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, 7, 8, lColl)
        lRetKod17 += lTmpNetto
        LRetWar18 += lTmpVat

        SetPoleValue("P_17", Format(lRetKod17, "0"))
        SetPoleValue("P_18", Format(LRetWar18, "0"))

        '------------------- p19 - p20 --------------

        Dim lRetKod19, LRetWar20 As Decimal
        lRetKod19 = 0
        LRetWar20 = 0

        ' This is the same four-category sum, for the 22% or 23% bucket.
        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, 22, 23, lColl)
        lRetKod19 += lTmpNetto
        LRetWar20 += lTmpVat

        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, 22, 23, lColl)
        lRetKod19 += lTmpNetto
        LRetWar20 += lTmpVat

        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, 22, 23, lColl)
        lRetKod19 += lTmpNetto
        LRetWar20 += lTmpVat

        GetWrSprzDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4, 22, 23, lColl)
        lRetKod19 += lTmpNetto
        LRetWar20 += lTmpVat

        SetPoleValue("P_19", Format(lRetKod19, "0"))
        SetPoleValue("P_20", Format(LRetWar20, "0"))

        '------------------- p21 -----------------
        Dim lRetP21 As Decimal

        ' Categories whose labels name no rate pass -1, -1 for the rate pair.
        GetWrSprzDokumentyVat(lRetP21, lTmpPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotDostTow, -1, -1, lColl)

        ' Only the base goes into P_21. The tax output of the call lands in lTmpPodatek and is not
        ' used.
        SetPoleValue("P_21", Format(lRetP21, "0"))

        '--------------------p22-----------------------
        Dim lRetP22 As Decimal

        ' Export is handled like P_21: base only, any rate type and the rate pair -1, -1.
        GetWrSprzDokumentyVat(lRetP22, lTmpPodatek, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazEksport, -1, -1, lColl)

        SetPoleValue("P_22", Format(lRetP22, "0"))

        '------------------ p23 - p24 -------------------------
        Dim lRetP23, lRetP24 As Decimal

        ' One call yields both the base (first output) and the tax (second output), so P_23 and
        ' P_24 come from the same documents.
        GetWrSprzDokumentyVat(lRetP23, lRetP24, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewWspolnotNabycie, -1, -1, lColl)

        SetPoleValue("P_23", Format(lRetP23, "0"))
        SetPoleValue("P_24", Format(lRetP24, "0"))

        '------------------ p25 - p26 --------------------
        Dim lRetP25, lRetP26 As Decimal

        ' This follows the P_23 and P_24 pattern. The base and the tax of imports under art. 33a
        ' come from one call and fill the pair.
        GetWrSprzDokumentyVat(lRetP25, lRetP26, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportTowArt33a, -1, -1, lColl)

        SetPoleValue("P_25", Format(lRetP25, "0"))
        SetPoleValue("P_26", Format(lRetP26, "0"))

        '------------------ p27 - p28
        Dim lRetP27, lRetP28 As Decimal

        GetWrSprzDokumentyVat(lRetP27, lRetP28, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslZWylArt28b, -1, -1, lColl)

        SetPoleValue("P_27", Format(lRetP27, "0"))
        SetPoleValue("P_28", Format(lRetP28, "0"))

        '------------------p29 -p30
        Dim lRetP29, lRetP30 As Decimal

        GetWrSprzDokumentyVat(lRetP29, lRetP30, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazImportUslArt28b, -1, -1, lColl)

        SetPoleValue("P_29", Format(lRetP29, "0"))
        SetPoleValue("P_30", Format(lRetP30, "0"))

        '------------------ p31 - p32
        Dim lRetP31, lRetP32 As Decimal

        GetWrSprzDokumentyVat(lRetP31, lRetP32, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, -1, -1, lColl)

        SetPoleValue("P_31", Format(lRetP31, "0"))
        SetPoleValue("P_32", Format(lRetP32, "0"))

        '----------------- p33 -------------------------

        Dim lRetP33 As Decimal

        ' Only the tax output is used for P_33, and no document-type filter is applied.
        GetWrSprzDokumentyVat(lTmpVal, lRetP33, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, -1, -1, Nothing)

        ' The base output of this call lands in lTmpVal and is not used.
        SetPoleValue("P_33", Format(lRetP33, "0"))

        '---------------- p34 --------------------------

        Dim lRetP34 As Decimal

        ' Only the net output counts for P_34, while P_35 and P_36 below use only the tax output.
        ' The unused side is passed as Nothing.
        GetWrSprzDokumentyVat(lRetP34, Nothing, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, -1, -1, Nothing)

        SetPoleValue("P_34", Format(lRetP34, "0"))

        '---------------- p35
        Dim lRetP35 As Decimal

        ' Nothing is passed for the base argument because only the tax of this category is read.
        GetWrSprzDokumentyVat(Nothing, lRetP35, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, -1, -1, Nothing)

        SetPoleValue("P_35", Format(lRetP35, "0"))
        '---------------- p36
        Dim lRetP36 As Decimal

        GetWrSprzDokumentyVat(Nothing, lRetP36, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.SprzedazWewnWspNabTowArt103Ust5aa, -1, -1, Nothing)

        SetPoleValue("P_36", Format(lRetP36, "0"))

        '------------------- p40 - p41 -------------------------

        Dim lRet40, lRet41 As Decimal
        ' lRet40 and lRet41 start at 0 as declared Decimals. The two purchase categories for fixed
        ' assets are added together into P_40 and P_41.
        lTmpNetto = 0
        lTmpVat = 0

        ' Purchase calls take no document-type filter argument, so the 'FP' exclusion used for
        ' sales does not apply to P_40 to P_43.
        GetWrZakDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, -1, -1)

        lRet40 += lTmpNetto
        lRet41 += lTmpVat

        ' The second category's results are added on top of the first, so P_40 and P_41 cover both
        ' fixed-asset purchase categories.
        GetWrZakDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, -1, -1)

        lRet40 += lTmpNetto
        lRet41 += lTmpVat

        SetPoleValue("P_40", Format(lRet40, "0"))
        SetPoleValue("P_41", Format(lRet41, "0"))

        '------------------------- p42 - p43 -------------------------------------
        Dim lRet42, lRet43 As Decimal
        ' The buffers are zeroed again before the P_42 and P_43 calls. lRet42 and lRet43 start at
        ' 0 as newly declared Decimals.
        lTmpNetto = 0
        lTmpVat = 0

        GetWrZakDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzOp, -1, -1)

        lRet42 += lTmpNetto
        lRet43 += lTmpVat

        GetWrZakDokumentyVat(lTmpNetto, lTmpVat, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.ZakupZwZeSprzZwIOp, -1, -1)

        lRet42 += lTmpNetto
        lRet43 += lTmpVat

        SetPoleValue("P_42", Format(lRet42, "0"))
        SetPoleValue("P_43", Format(lRet43, "0"))

        ' --------------------------------------------------------------

        Dim lRet44 As Decimal

        ' P_44 to P_47 come from the other-documents register and use only the tax output.
        GetWrInneDokumentyVat(Nothing, lRet44, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_NabSrTrw, -1, -1)

        ' P_44 is stored rounded to whole units. Przelicz later adds it to P_48.
        SetPoleValue("P_44", Format(lRet44, "0"))

        '------------------------------------------------------------

        Dim lRet45 As Decimal

        GetWrInneDokumentyVat(Nothing, lRet45, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_PozNab, -1, -1)

        SetPoleValue("P_45", Format(lRet45, "0"))

        '-----------------------------------------------------------
        Dim lRet46 As Decimal

        GetWrInneDokumentyVat(Nothing, lRet46, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, -1, -1)

        SetPoleValue("P_46", Format(lRet46, "0"))

        '-----------------------------------------------------------------
        Dim lRet47 As Decimal

        GetWrInneDokumentyVat(Nothing, lRet47, CStawkaVat.eTypPtu.Any, CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, -1, -1)

        SetPoleValue("P_47", Format(lRet47, "0"))


        ' Refund-term and information boxes are cleared on every refill, so the user must tick
        ' them again after Oblicz runs.
        SetPoleValue("P_540", 0)
        SetPoleValue("P_55", 0)
        SetPoleValue("P_56", 0)
        SetPoleValue("P_560", 0)
        SetPoleValue("P_57", 0)
        SetPoleValue("P_58", 0)
        '--------------------------------------------------
        SetPoleValue("P_63", 0)
        SetPoleValue("P_64", 0)
        SetPoleValue("P_65", 0)
        SetPoleValue("P_66", 0)
        SetPoleValue("P_660", 0)
        SetPoleValue("P_67", 0)


        '-------------- korekta podstawyy
        Dim lRetKod68, lRetWar68 As Decimal
        ' Both start at 0 and are filled by the single call below.
        lRetKod68 = 0
        lRetWar68 = 0

        ' P_68 and P_69 come from art. 89a ust. 1 correction documents without the 'FP' filter.
        ' Przelicz afterwards zeroes any positive result.
        GetWrSprzDokumentyVat(lRetKod68, lRetWar68, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1, -1, -1, Nothing)

        ' The same SprzedazTowUslKorArt89aUst1 category already fed P_15 to P_20, there per rate
        ' and with the 'FP' filter. Here it is read for any rate and without the filter, so the
        ' same correction documents can appear in both places.
        SetPoleValue("P_68", Format(lRetKod68, "0"))
        SetPoleValue("P_69", Format(lRetWar68, "0"))
        '--------------------------------------------------
        SetPoleValue("Pouczenia", 0)
        '--------------------------------------------------

        Przelicz()

        ' This lRet was never changed, so Oblicz reports success whenever it returns normally.
        Return lRet
    End Function

    ''' <summary>
    ''' Builds Deklaracja with Naglowek, PozycjeSzczegolowe and Pouczenia, all with the "tns"
    ''' prefix. Most positions are written only when non-zero; paired positions are written together
    ''' when either is non-zero. P_37, P_38, P_51 and Pouczenia are always written. Any exception is
    ''' turned into a failed CRet rather than thrown.
    ''' </summary>
    Public Overrides Function GetAsPVXmlElement(ByRef lObjRetXmlElement As PVXML.CBaseXmlElement) As CRet

        Dim lRet As New CRet
        ' Every element below, the root included, uses this prefix. This method adds no namespace
        ' declaration.
        Dim lStrNamespacePrefix As String = "tns"
        Dim lPVXmlElementParent As PVXML.CBaseXmlElement
        Dim lPVXmlElementNaglowek As PVXML.CBaseXmlElement
        Dim lPVXmlElementPozycjeSzczegolowe As PVXML.CBaseXmlElement
        ' lPVXmlElement starts as Nothing so the Catch block can tell whether any element was
        ' created before the failure.
        Dim lPVXmlElement As PVXML.CBaseXmlElement = Nothing
        Dim lStrXml As String


        ' The three containers are created before the Try, so the root exists and can be returned
        ' even when building fails.
        lPVXmlElementParent = New PVXML.CBaseXmlElement("Deklaracja", lStrNamespacePrefix)
        lPVXmlElementNaglowek = New PVXML.CBaseXmlElement("Naglowek", lStrNamespacePrefix)
        lPVXmlElementPozycjeSzczegolowe = New PVXML.CBaseXmlElement("PozycjeSzczegolowe", lStrNamespacePrefix)

        '-------------------------- Naglowek ------------------------------------


        'kodFD
        Try

            ' The form code and the four attributes must match what PreparePola shows on the
            ' NAGLOWEK tab. Both places select on mvarSubTyp with the same two cases.
            lPVXmlElement = New PVXML.CXmlElementString("KodFormularzaDekl", lStrNamespacePrefix)

            Select Case mvarSubTyp
                Case eSubTyp.Vat_7_22
                    lPVXmlElement.Value = "VAT-7"
                Case eSubTyp.Vat_7_K_16
                    lPVXmlElement.Value = "VAT-7K"
            End Select

            ' Attribs receives the attributes in the order kodPodatku, kodSystemowy,
            ' rodzajZobowiazania, wersjaSchemy.
            lPVXmlElement.Attribs.Add(New PVXML.CXmlElementAttrib("kodPodatku", "VAT"))
            lPVXmlElement.Attribs.Add(New PVXML.CXmlElementAttrib("kodSystemowy", SubTypAsString()))
            lPVXmlElement.Attribs.Add(New PVXML.CXmlElementAttrib("rodzajZobowiazania", "Z"))
            lPVXmlElement.Attribs.Add(New PVXML.CXmlElementAttrib("wersjaSchemy", "1-0E"))

            lPVXmlElementNaglowek.AppendChild(lPVXmlElement)

            'WariantFormularzaDekl
            lPVXmlElement = New PVXML.CXmlElementInt("WariantFormularzaDekl", lStrNamespacePrefix)
            lPVXmlElement.Value = SubTypAsInt()
            lPVXmlElementNaglowek.AppendChild(lPVXmlElement)

            ' The Kwartal element is added only for a quarterly period. A monthly period adds
            ' nothing further to Naglowek here.
            If TypOkresu = eTypOkresu.Kwartal Then
                lPVXmlElement = New PVXML.CXmlElementInt("Kwartal", lStrNamespacePrefix)
                ' The quarter comes from OkresDo, the end of the period, just as the month and
                ' year do in Oblicz.
                lPVXmlElement.Value = OkresDo.Kwartal

                lPVXmlElementNaglowek.AppendChild(lPVXmlElement)
            End If


            ' Naglowek is added to the root first, so it comes before PozycjeSzczegolowe and
            ' Pouczenia.
            lPVXmlElementParent.Elements.Add(lPVXmlElementNaglowek)

            '-------------------------- Pozycje szczegoelowe ------------------------------------

            'p 10
            If GetPoleValueDec("P_10") <> 0 Then
                ' The test uses the decimal value, while the element receives the integer from
                ' GetPoleValueInt.
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_10", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_10")
            End If

            'p 11 i p 12

            If GetPoleValueDec("P_11") <> 0 Or GetPoleValueDec("P_12") <> 0 Then
                ' Pairs go out together, so P_12 is written, possibly as 0, whenever P_11 is
                ' non-zero, and the reverse also holds. The same applies to every pair below.
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_11", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_11")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_12", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_12")
            End If

            'p13 i p 14

            If GetPoleValueDec("P_13") <> 0 Or GetPoleValueDec("P_14") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_13", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_13")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_14", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_14")
            End If
            'p 15 i p 16

            If GetPoleValueDec("P_15") <> 0 Or GetPoleValueDec("P_16") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_15", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_15")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_16", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_16")
            End If

            'p 17 i p 18

            If GetPoleValueDec("P_17") <> 0 Or GetPoleValueDec("P_18") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_17", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_17")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_18", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_18")
            End If
            'p 19 i p 20

            If GetPoleValueDec("P_19") <> 0 Or GetPoleValueDec("P_20") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_19", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_19")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_20", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_20")
            End If

            'p21

            If GetPoleValueDec("P_21") <> 0 Then
                ' P_21 has no tax partner, so it is written on its own whenever it is non-zero.
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_21", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_21")
            End If

            'p22
            If GetPoleValueDec("P_22") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_22", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_22")
            End If

            ' p 23 i p 24

            If GetPoleValueDec("P_23") <> 0 Or GetPoleValueDec("P_24") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_23", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_23")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_24", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_24")
            End If

            ' p 25 i p 26

            If GetPoleValueDec("P_25") <> 0 Or GetPoleValueDec("P_26") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_25", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_25")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_26", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_26")
            End If

            ' p 27 i p 28

            If GetPoleValueDec("P_27") <> 0 Or GetPoleValueDec("P_28") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_27", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_27")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_28", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_28")
            End If
            ' p 29 i p 30

            If GetPoleValueDec("P_29") <> 0 Or GetPoleValueDec("P_30") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_29", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_29")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_30", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_30")
            End If
            ' p 31 i p 32

            If GetPoleValueDec("P_31") <> 0 Or GetPoleValueDec("P_32") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_31", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_31")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_32", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_32")
            End If

            'p 33
            If GetPoleValueDec("P_33") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_33", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_33")
            End If
            'p 34
            If GetPoleValueDec("P_34") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_34", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_34")
            End If
            'p 35
            If GetPoleValueDec("P_35") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_35", lStrNamespacePrefix))
                ' P_35 is written whenever it is non-zero, whatever its effect on P_38. The same
                ' holds for P_36 below.
                lPVXmlElement.Value = GetPoleValueInt("P_35")
            End If

            'p 36
            If GetPoleValueDec("P_36") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_36", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_36")
            End If

            'p 37
            lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_37", lStrNamespacePrefix))
            ' P_37 and P_38 are written even when zero, unlike the optional positions around them.
            ' P_51 below follows the same rule.
            lPVXmlElement.Value = GetPoleValueInt("P_37")
            'p 38
            lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_38", lStrNamespacePrefix))
            ' P_38 is written as computed. It is negative when P_35 and P_36 together exceed the
            ' summed tax.
            lPVXmlElement.Value = GetPoleValueInt("P_38")

            'p 39
            If GetPoleValueDec("P_39") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_39", lStrNamespacePrefix))
                ' P_39 holds only a user value, and a zero means no element is written.
                lPVXmlElement.Value = GetPoleValueInt("P_39")
            End If

            'p 40 i p 41
            If GetPoleValueDec("P_40") <> 0 Or GetPoleValueDec("P_41") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_40", lStrNamespacePrefix))
                ' P_40 is written together with P_41 even though only P_41 is added into P_48.
                lPVXmlElement.Value = GetPoleValueInt("P_40")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_41", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_41")
            End If

            'p 42 i p 43

            If GetPoleValueDec("P_42") <> 0 Or GetPoleValueDec("P_43") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_42", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_42")

                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_43", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_43")
            End If
            'p 44

            If GetPoleValueDec("P_44") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_44", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_44")
            End If

            'p 45

            If GetPoleValueDec("P_45") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_45", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_45")
            End If

            'p 46

            If GetPoleValueDec("P_46") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_46", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_46")
            End If

            'p 47

            If GetPoleValueDec("P_47") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_47", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_47")
            End If

            'p 48
            If GetPoleValueDec("P_48") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_48", lStrNamespacePrefix))
                ' Unlike P_37 and P_38, the input tax total P_48 is left out when it is zero.
                lPVXmlElement.Value = GetPoleValueInt("P_48")
            End If

            'p 49

            If GetPoleValueDec("P_49") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_49", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_49")
            End If

            'p 50

            If GetPoleValueDec("P_50") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_50", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_50")
            End If
            'p 51

            lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_51", lStrNamespacePrefix))
            ' P_51 is written even when it is zero, which is the case whenever the period ends
            ' with a surplus.
            lPVXmlElement.Value = GetPoleValueInt("P_51")

            'p 52

            If GetPoleValueDec("P_52") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_52", lStrNamespacePrefix))
                ' P_52 is written whenever it is non-zero, including when P_38 exceeds P_48, where
                ' Przelicz does not add it to P_53.
                lPVXmlElement.Value = GetPoleValueInt("P_52")
            End If

            'p 53

            If GetPoleValueDec("P_53") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_53", lStrNamespacePrefix))
                ' P_53 is left out when it is zero, which Przelicz produces whenever P_38 exceeds
                ' P_48.
                lPVXmlElement.Value = GetPoleValueInt("P_53")
            End If

            'p 54

            If Not GetPoleValueInt("P_54") = 0 Then
                ' P_54 and everything tied to it is written only for a non-zero refund. P_59, P_60
                ' and P_61 sit inside this branch, so a ticked P_59 with P_54 = 0 does not reach
                ' the XML.
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_54", lStrNamespacePrefix))
                ' The branch test above uses GetPoleValueInt, not the decimal value most other
                ' positions are tested with.
                lPVXmlElement.Value = GetPoleValueInt("P_54")

                ' Only one refund term is written, the first ticked one in the order P_540, P_55,
                ' P_56, P_560, P_57, P_58. Any later ticked boxes are ignored, and the value
                ' written is the string "1".
                If CType(GetPole("P_540"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    ' The refund terms are string elements holding "1", unlike the amount
                    ' positions, which are integer elements.
                    lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_540", lStrNamespacePrefix))
                    lPVXmlElement.Value = "1"
                Else
                    If CType(GetPole("P_55"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                        lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_55", lStrNamespacePrefix))
                        lPVXmlElement.Value = "1"
                    Else
                        If CType(GetPole("P_56"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                            lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_56", lStrNamespacePrefix))
                            lPVXmlElement.Value = "1"
                        Else
                            If CType(GetPole("P_560"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_560", lStrNamespacePrefix))
                                lPVXmlElement.Value = "1"
                            Else
                                If CType(GetPole("P_57"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                                    lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_57", lStrNamespacePrefix))
                                    lPVXmlElement.Value = "1"
                                Else
                                    If CType(GetPole("P_58"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                                        lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_58", lStrNamespacePrefix))
                                        lPVXmlElement.Value = "1"
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If
                ' When P_59 is ticked, P_60 and P_61 are written even if P_60 is 0 or P_61 is
                ' empty.
                If CType(GetPole("P_59"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                    lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_59", lStrNamespacePrefix))
                    ' P_59 is also the string "1". P_60 is an integer element holding the value
                    ' Przelicz capped to P_54.
                    lPVXmlElement.Value = "1"

                    lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_60", lStrNamespacePrefix))
                    lPVXmlElement.Value = GetPoleValueInt("P_60")

                    lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_61", lStrNamespacePrefix))
                    ' P_61 is read through GetPoleValue as text and written unchanged.
                    lPVXmlElement.Value = GetPoleValue("P_61")
                End If
            End If
            'p 62
            If GetPoleValueInt("P_62") <> 0 Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_62", lStrNamespacePrefix))
                ' P_62 is left out when it is zero, which happens when there is no surplus or all
                ' of it goes to P_54.
                lPVXmlElement.Value = GetPoleValueInt("P_62")
            End If

            'p 63
            If CType(GetPole("P_63"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_63", lStrNamespacePrefix))
                ' Each information box writes its own element only while it is ticked. An unticked
                ' box writes nothing at all.
                lPVXmlElement.Value = "1"
            End If
            'p 64
            If CType(GetPole("P_64"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_64", lStrNamespacePrefix))
                lPVXmlElement.Value = "1"
            End If
            'p 65
            If CType(GetPole("P_65"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_65", lStrNamespacePrefix))
                lPVXmlElement.Value = "1"
            End If
            'p 66
            If CType(GetPole("P_66"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_66", lStrNamespacePrefix))
                lPVXmlElement.Value = "1"
            End If

            'p 660
            If CType(GetPole("P_660"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_660", lStrNamespacePrefix))
                lPVXmlElement.Value = "1"
            End If

            'p 67
            If CType(GetPole("P_67"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_67", lStrNamespacePrefix))
                lPVXmlElement.Value = "1"
            End If


            ' After Przelicz, P_68 and P_69 are zero or negative, so this pair appears only when
            ' at least one correction is negative.
            If GetPoleValueInt("P_68") <> 0 Or GetPoleValueInt("P_69") <> 0 Then
                'P68
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_68", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_68")
                'P69
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementInt("P_69", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValueInt("P_69")
            End If

            'p_ordzu

            If GetPoleValue("P_ORDZU") <> "" Then
                ' P_ORDZU is written only when non-empty; the field allows at most 255 characters.
                lPVXmlElement = lPVXmlElementPozycjeSzczegolowe.AppendChild(New PVXML.CXmlElementString("P_ORDZU", lStrNamespacePrefix))
                lPVXmlElement.Value = GetPoleValue("P_ORDZU")
            End If

            ' PozycjeSzczegolowe is attached only after all positions have been appended, which
            ' keeps element order equal to the order of the code above.
            lPVXmlElementParent.Elements.Add(lPVXmlElementPozycjeSzczegolowe)

            'Pouczenia
            lPVXmlElement = lPVXmlElementParent.AppendChild(New PVXML.CXmlElementInt("Pouczenia", lStrNamespacePrefix))
            ' Pouczenia hangs off the root after PozycjeSzczegolowe. Without acceptance it is
            ' still written, with 0, and an error-type info item is added to lRet.
            If CType(GetPole("Pouczenia"), CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Then
                ' Pouczenia is an integer element: 1 when accepted, 0 otherwise.
                lPVXmlElement.Value = 1
            Else
                lPVXmlElement.Value = 0
                ' The info item has the type Blad, yet the method keeps going and still finishes
                ' the XML.
                lRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "W deklaracji brak akceptacji pola 'Pouczenia' ")
            End If

        Catch ex As Exception
            ' lPVXmlElement holds the most recently created element, so its name points at or just
            ' before the place that failed.
            Dim lStrException As String = "Wystąpił problem podczas generowania deklaracji XML."

            ' If the failure happens before any element was created, lPVXmlElement is still
            ' Nothing and the message names no element.
            If Not IsNothing(lPVXmlElement) Then
                lStrException += " Element: '" + lPVXmlElement.Name + "'."
            End If

            ' A new CRet replaces lRet, so any info item added earlier in the Try, such as the
            ' Pouczenia notice, does not reach the failure result.
            lRet = New CRet(False, lStrException + vbNewLine + ex.Message)
        End Try


        lStrXml = lPVXmlElementParent.XMLString

        ' The root is handed back even after an exception, possibly only partly built, so the
        ' caller has to check lRet before using it.
        lObjRetXmlElement = lPVXmlElementParent

        ' On success lRet may still carry the Pouczenia info item, so callers should inspect its
        ' items as well as its result.
        Return lRet

    End Function

    ''' <summary>
    ''' GetOpisPola in PreparePola looks descriptions up by these keys, so every described field
    ''' symbol needs an entry here. The refund and information descriptions say "1 - tak", matching
    ''' the "1" written to the XML.
    ''' </summary>
    Protected Overrides Sub FillCollOpisyPol()

        ' Each description repeats the text of the matching label in PreparePola. The two copies
        ' are independent strings, so changing one leaves the other as it was.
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
        AddOpisPola("P_35", "Wysokość podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazana w wysokości podatku należnego z tytułu określonego w P_24, podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy")
        AddOpisPola("P_36", "Wysokość podatku od wewnątrzwspólnotowego nabycia towarów, o których mowa w art. 103 ust. 5aa ustawy, podlegająca wpłacie w terminach, o których mowa w art. 103 ust. 5a i 5b ustawy")
        AddOpisPola("P_37", "Łączna wysokość podstawy opodatkowania. Suma kwot z P_10, P_11, P_13, P_15, P_17, P_19, P_21, P_22, P_23, P_25, P_27, P_29, P_31")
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
        AddOpisPola("P_57", "Zwrot na rachunek rozliczeniowy podatnika w terminie 60 dni: 1 - tak")
        AddOpisPola("P_58", "Zwrot na rachunek rozliczeniowy podatnika w terminie 180 dni: 1 - tak")
        ' The P_59 description is the long request text of the L_P_59_P_61 label, not the short
        ' caption of the P_59 box.
        AddOpisPola("P_59", "Podatnik wnosi o zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych, zgodnie z art. 76 § 1 i art. 76b § 1 ustawy z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2021 r. poz. 1540, z późn. zm.), wraz z podaniem wysokości zaliczenia oraz rodzaju zobowiązania podatkowego")
        AddOpisPola("P_60", "Wysokość zwrotu do zaliczenia na poczet przyszłych zobowiązań podatkowych")
        AddOpisPola("P_61", "Rodzaj przyszłego zobowiązania podatkowego")
        AddOpisPola("P_62", "Wysokość nadwyżki podatku naliczonego nad należnym do przeniesienia na następny okres rozliczeniowy")
        AddOpisPola("P_63", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 119 ustawy: 1 - tak")
        AddOpisPola("P_64", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 120 ust. 4 lub 5 ustawy: 1 - tak")
        AddOpisPola("P_65", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 122 ustawy: 1 - tak")
        AddOpisPola("P_66", "Podatnik wykonywał w okresie rozliczeniowym czynności, o których mowa w art. 136 ustawy: 1 - tak")
        AddOpisPola("P_660", "Podatnik ułatwiał w okresie rozliczeniowym dokonanie czynności, o których mowa w art. 109b ust. 4 ustawy: 1 - tak")
        AddOpisPola("P_67", "Podatnik korzysta z obniżenia zobowiązania podatkowego, o którym mowa w art. 108d ustawy: 1 - tak")
        AddOpisPola("P_68", "Wysokość korekty podstawy opodatkowania, o której mowa w art. 89a ust. 1 ustawy")
        AddOpisPola("P_69", "Wysokość korekty podatku należnego, o której mowa w art. 89a ust. 1 ustawy")
        ' Pouczenia has no entry, which matches the empty Opis that PreparePola sets for it
        ' directly.
        AddOpisPola("P_ORDZU", "Uzasadnienie przyczyn złożenia korekty")

    End Sub

End Class
