''' <summary>
''' Gathers the data for a settlement summary report covering one period. PrepareReportTables first
''' defines five tables filtered by the period id: settlements, settlement documents, their items,
''' meter readings and settlement components. It then takes payer accounts and balances either from
''' the general ledger or from the off-book ledger, according to the register type, and gives both
''' variants the same table and column names. Next it adds formula fields for user, header, title,
''' balance date, balance visibility and optional text, plus an optional building selection formula.
''' The constructor stores the period and print options that are read there, so both must be set.
''' </summary>
Public Class CBaseReportDokRozlZb
  Inherits CBaseReport

  ''' <summary>
  ''' Print options read during table preparation: the balance cut-off date, the PrintSalda switch,
  ''' an optional text and an optional building.
  ''' </summary>
  Protected mvarPrintDokRozlPowZb As CPrintDokRozlPowZb
  ''' <summary>
  ''' Only its Id is used, to restrict every period-bound table to this period.
  ''' </summary>
  Protected mvarOkres As COkres

  Protected Overrides ReadOnly Property Tytul() As String
    Get
      Tytul = "Informacja o rozliczeniach"
    End Get
  End Property

  ''' <summary>
  ''' The report name goes to the base class, and derived reports pass their own name, so this one
  ''' query set serves several layouts.
  ''' </summary>
  Public Sub New(ByVal lStrReportName As String, ByVal lObjOkres As COkres, ByVal lObjPrintDokRozlPowZb As CPrintDokRozlPowZb)
    MyBase.New(lStrReportName)
    mvarOkres = lObjOkres
    mvarPrintDokRozlPowZb = lObjPrintDokRozlPowZb
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjReportTable As CReportTable
    Dim lObjSqlCommand As CSqlCommand

    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbRozliczenia")
    ' Settlement headers for the period; the documents, items and meter readings below carry
    ' IdRozliczenia pointing back to these rows.
    lObjSqlCommand.Command = "SELECT Id, NazwaRozliczenia, Opis, IdTypuRozliczenia, NazwaTypuRozliczenia, Typ, IdOkresu, RokMiesiac, NazwaOkresu, DataRozliczenia, DataOd, DataDo"
    lObjSqlCommand.From = "FROM V_ROZLICZENIA"
    lObjSqlCommand.WhereItems.Add("IdOkresu = " & mvarOkres.Id)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)


    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbDokumenty")
    lObjSqlCommand.Command = "SELECT Id, IdOkresu, RokMiesiac, NazwaOkresu, NrKolejny, NrDokumentu, DataDokumentu, TerminPlatnosci, Ksiegi, IdRozliczenia, DataOd, DataDo, IloscDni, IdLokalu, NazwaTypuLokalu, " & _
                             "NazwaBudynku, UlicaBudynku, NrLokalu, IdPlatnikaLokalu, " & _
                             "IdPlatnika, IdWlasciciela, NazwaPlatnika, UlicaPlatnika, PlatnikaPoczta, " & _
                             "WrNetto, WrVat, WrBrutto, " & _
                             "WrZaliczkiNetto, WrZaliczkiVat, WrZaliczkiBrutto, " & _
                             "WrRoznicNetto, WrRoznicVat, WrRoznicBrutto, " & _
                             "WrRazemNetto, WrRazemVat, WrRazemBrutto"
    lObjSqlCommand.From = "FROM V_DOKUMENTY_ROZLICZEN"
    lObjSqlCommand.WhereItems.Add("IdOkresu = " & mvarOkres.Id)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)

    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbPozycje")
    ' Every column is qualified with the view name because the join below brings in
    ' V_DOKUMENTY_ROZLICZEN, which shares names such as Id and IdRozliczenia; an unqualified name
    ' would be ambiguous.
    lObjSqlCommand.Command = "SELECT V_DOKUMENTY_ROZLICZEN_POZYCJE.Id, V_DOKUMENTY_ROZLICZEN_POZYCJE.OwnerId, V_DOKUMENTY_ROZLICZEN_POZYCJE.IdRozliczenia, V_DOKUMENTY_ROZLICZEN_POZYCJE.IdDokumentu, " & _
                             "V_DOKUMENTY_ROZLICZEN_POZYCJE.IdSkladnika, V_DOKUMENTY_ROZLICZEN_POZYCJE.NazwaSkladnika, V_DOKUMENTY_ROZLICZEN_POZYCJE.SortSkladnika, V_DOKUMENTY_ROZLICZEN_POZYCJE.Pkwiu, " & _
                             "V_DOKUMENTY_ROZLICZEN_POZYCJE.IdJm, V_DOKUMENTY_ROZLICZEN_POZYCJE.NazwaJm, V_DOKUMENTY_ROZLICZEN_POZYCJE.IdStawkiVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.NazwaStawkiVat, " & _
                             "V_DOKUMENTY_ROZLICZEN_POZYCJE.StawkaStawkiVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.Ilosc, V_DOKUMENTY_ROZLICZEN_POZYCJE.CenaNetto, " & _
                             "V_DOKUMENTY_ROZLICZEN_POZYCJE.WrNetto, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrBrutto, " & _
                             "V_DOKUMENTY_ROZLICZEN_POZYCJE.WrZaliczkiNetto, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrZaliczkiVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrZaliczkiBrutto, " & _
                             "V_DOKUMENTY_ROZLICZEN_POZYCJE.IloscRoznic, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrRoznicNetto, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrRoznicVat, " & _
                             "V_DOKUMENTY_ROZLICZEN_POZYCJE.WrRoznicBrutto"
    ' The items view is joined to the documents view only to reach IdOkresu, so an item is kept
    ' just when its document belongs to the period.
    lObjSqlCommand.From = "FROM V_DOKUMENTY_ROZLICZEN_POZYCJE INNER JOIN V_DOKUMENTY_ROZLICZEN ON V_DOKUMENTY_ROZLICZEN.Id = V_DOKUMENTY_ROZLICZEN_POZYCJE.IdDokumentu"
    lObjSqlCommand.WhereItems.Add("V_DOKUMENTY_ROZLICZEN.IdOkresu = " & mvarOkres.Id)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)

    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbWskazaniaMiernikow")
    lObjSqlCommand.Command = "SELECT V_WSKAZANIA_MIERNIKOW.Id, V_WSKAZANIA_MIERNIKOW.IdDokumentuRozliczenia, V_WSKAZANIA_MIERNIKOW.IdRozliczenia, " & _
                             "V_WSKAZANIA_MIERNIKOW.IdMiernika, V_WSKAZANIA_MIERNIKOW.IdTypuMiernika, V_WSKAZANIA_MIERNIKOW.SymbolTypuMiernika, V_WSKAZANIA_MIERNIKOW.NazwaTypuMiernika, " & _
                             "V_WSKAZANIA_MIERNIKOW.NrMiernika, V_WSKAZANIA_MIERNIKOW.IdJm, V_WSKAZANIA_MIERNIKOW.NazwaJm, " & _
                             "V_WSKAZANIA_MIERNIKOW.StanPoprzedni, V_WSKAZANIA_MIERNIKOW.StanAktualny, V_WSKAZANIA_MIERNIKOW.Wskaznik, V_WSKAZANIA_MIERNIKOW.Ilosc"
    ' Same pattern as the items: readings are tied to the period through the document they belong
    ' to, via IdDokumentuRozliczenia.
    lObjSqlCommand.From = "FROM V_WSKAZANIA_MIERNIKOW INNER JOIN V_DOKUMENTY_ROZLICZEN ON V_DOKUMENTY_ROZLICZEN.Id = V_WSKAZANIA_MIERNIKOW.IdDokumentuRozliczenia"
    lObjSqlCommand.WhereItems.Add("V_DOKUMENTY_ROZLICZEN.IdOkresu = " & mvarOkres.Id)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)

    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbSkladnikiRozliczen")
    lObjSqlCommand.Command = "SELECT tbSkladnikiRozliczen.Id, tbSkladnikiRozliczen.IdRozliczenia, tbSkladnikiRozliczen.IdSkladnika, tbSkladnikiRozliczen.NazwaRoznicUjemnych, tbSkladnikiRozliczen.NazwaRoznicDodatnich"
    ' Built on base tables rather than views; each component is linked to the period through its
    ' settlement.
    lObjSqlCommand.From = "FROM tbRozliczenia INNER JOIN tbSkladnikiRozliczen ON tbSkladnikiRozliczen.IdRozliczenia = tbRozliczenia.Id "
    lObjSqlCommand.WhereItems.Add("tbRozliczenia.IdOkresu = " & mvarOkres.Id)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)

    ' Both branches add tables named tbKonta and tbSalda with matching columns (IdPlatnika,
    ' NrKontaValue, NazwaKonta and IdPozycjiSlownika, NrKontaValue, Saldo), so the report layout
    ' does not depend on which register is in use.
    Select Case ObjApp.Ewidencja.TypEwidencji
      Case CEwidencja.eTypEwidencji.Ksiegi
        lObjSqlCommand = New CSqlCommand()
        lObjReportTable = New CReportTable("tbKonta")
        ' Each payer's account number combines the account's NrKontaValue with the dictionary
        ' entry's NrKontaValue using +; the name comes from the parent account when there is one,
        ' otherwise from the account itself.
        lObjSqlCommand.Command = "SELECT tbPozycjeSlownikow.Id AS IdPlatnika, tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, ISNULL(tbKonta_1.Nazwa, tbKonta.Nazwa) AS NazwaKonta"
        ' The nested join pairs every account tied to a dictionary with every entry of that
        ' dictionary; the left join to the parent account keeps accounts that have no parent.
        lObjSqlCommand.From = "FROM  tbKonta INNER JOIN " & _
                                     "tbSlowniki INNER JOIN " & _
                                     "tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika LEFT OUTER JOIN " & _
                                     "tbKonta AS tbKonta_1 ON tbKonta.IdParent = tbKonta_1.Id"
        ' Restricted to contractor dictionaries and to settlement accounts flagged Rozrachunkowe =
        ' Yes.
        lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CType(CSlownik.eTypSlownika.Kontrahenci, Integer))
        lObjSqlCommand.WhereItems.Add("tbKonta.Rozrachunkowe = " & CType(CApp.YesNo.Yes, Integer))
        ' Grouping by all three selected expressions collapses duplicate rows to one per payer,
        ' account number and name.
        lObjSqlCommand.GroupBy = "GROUP BY tbPozycjeSlownikow.Id, tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue, ISNULL(tbKonta_1.Nazwa, tbKonta.Nazwa)"
        lObjSqlCommand.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"
        lObjReportTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjReportTable)

        lObjSqlCommand = New CSqlCommand()
        lObjReportTable = New CReportTable("tbSalda")
        ' The balance is credit minus debit, with a missing amount counted as 0; for example
        ' credits of 100 and debits of 30 give a Saldo of 70.
        lObjSqlCommand.Command = "SELECT tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue, SUM(ISNULL(tbZapisy.KwotaMa, 0) - ISNULL(tbZapisy.KwotaWn, 0)) AS Saldo"
        lObjSqlCommand.From = "FROM  tbZapisy INNER JOIN " & _
                                    "tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id INNER JOIN " & _
                                    "tbPozycjeSlownikow ON tbZapisy.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN " & _
                                    "tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
        lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CType(CSlownik.eTypSlownika.Kontrahenci, Integer))
        ' The cut-off is passed as a parameter holding DataSalda after PVMaxDate; only entries on
        ' documents dated no later than that value are summed.
        lObjSqlCommand.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDokumentu")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokRozlPowZb.DataSalda)))
        lObjSqlCommand.GroupBy = "GROUP BY tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue"
        lObjSqlCommand.OrderBy = "ORDER BY tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue"
        lObjReportTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjReportTable)
      Case Else
        lObjSqlCommand = New CSqlCommand()
        lObjReportTable = New CReportTable("tbKonta")
        ' Off-book accounts have no parent lookup, so the name is always the account's own.
        lObjSqlCommand.Command = "SELECT tbPozycjeSlownikow.Id AS IdPlatnika, tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, tbKontaPozaksiegowe.Nazwa AS NazwaKonta"
        lObjSqlCommand.From = "FROM  tbKontaPozaksiegowe INNER JOIN " & _
                                     "tbSlowniki INNER JOIN " & _
                                     "tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika ON tbKontaPozaksiegowe.IdSlownika = tbPozycjeSlownikow.IdSlownika"
        lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CType(CSlownik.eTypSlownika.Kontrahenci, Integer))
        lObjSqlCommand.WhereItems.Add("tbKontaPozaksiegowe.Rozrachunkowe = " & CType(CApp.YesNo.Yes, Integer))
        lObjSqlCommand.GroupBy = "GROUP BY tbPozycjeSlownikow.Id, tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue, tbKontaPozaksiegowe.Nazwa"
        lObjSqlCommand.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"
        lObjReportTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjReportTable)

        lObjSqlCommand = New CSqlCommand()
        lObjReportTable = New CReportTable("tbSalda")
        ' Off-book entries have a single amount column, so the balance is a plain sum of Kwota
        ' rather than credit minus debit; SUM skips NULL amounts.
        lObjSqlCommand.Command = "SELECT tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.NrKontaValue, SUM(tbZapisyPozaksiegowe.Kwota) AS Saldo"
        lObjSqlCommand.From = "FROM  tbZapisyPozaksiegowe INNER JOIN " & _
                                    "tbDokumentyPozaksiegowe ON tbZapisyPozaksiegowe.IdDokumentu = tbDokumentyPozaksiegowe.Id INNER JOIN " & _
                                    "tbPozycjeSlownikow ON tbZapisyPozaksiegowe.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN " & _
                                    "tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
        lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CType(CSlownik.eTypSlownika.Kontrahenci, Integer))
        lObjSqlCommand.WhereItems.Add("tbDokumentyPozaksiegowe.DataDokumentu <= @DataDokumentu")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokRozlPowZb.DataSalda)))
        lObjSqlCommand.GroupBy = "GROUP BY tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.NrKontaValue"
        lObjSqlCommand.OrderBy = "ORDER BY tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.NrKontaValue"
        lObjReportTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjReportTable)
    End Select

    AddFormulaFields(eFieldsType.UserName)
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)

    ' The balance date is passed as text in year-month-day form, independent of the current
    ' culture's date pattern.
    FormulaFields.Add(New CReportFormulaField("DataSaldaAsText", Format(mvarPrintDokRozlPowZb.DataSalda, "yyyy-MM-dd"), CReportFormulaField.FieldType.Text))

    ' ShowSaldo is True only when PrintSalda equals Yes; any other value gives False.
    If mvarPrintDokRozlPowZb.PrintSalda = CApp.YesNo.Yes Then
      FormulaFields.Add(New CReportFormulaField("ShowSaldo", True, CReportFormulaField.FieldType.Boolean))
    Else
      FormulaFields.Add(New CReportFormulaField("ShowSaldo", False, CReportFormulaField.FieldType.Boolean))
    End If

    ' A text id of 0 or less means no text was chosen, and then no Tekst field is added at all.
    If mvarPrintDokRozlPowZb.Tekst.Id > 0 Then
      FormulaFields.Add(New CReportFormulaField("Tekst", mvarPrintDokRozlPowZb.Tekst.Tresc))
    End If

    If Not IsNothing(mvarPrintDokRozlPowZb.Budynek) Then
      ' The building filter is applied by the report engine to the fetched rows, not in SQL, and
      ' matches by building name; apostrophes are doubled so a name containing one stays a valid
      ' quoted literal.
      SelectionFormula = "{tbDokumenty.NazwaBudynku} = '" & Replace(mvarPrintDokRozlPowZb.Budynek.Nazwa, "'", "''") & "'"
    End If

    AddTextField(CBaseReport.eTextFieldsType.Licencja)
    AddTextField(CBaseReport.eTextFieldsType.Wersja)
  End Sub

  ''' <summary>
  ''' Always True here, and none of the derived reports shown overrides it.
  ''' </summary>
  Public Overloads Overrides Function IsDataSetReport() As Boolean
    IsDataSetReport = True
  End Function
End Class
