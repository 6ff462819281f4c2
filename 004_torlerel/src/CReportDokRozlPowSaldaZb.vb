''' <summary>
''' Collects everything needed to print the settlement documents of one period: the settlements
''' themselves, their documents, lines, meter readings and settlement components, all filtered by
''' mvarOkres.Id. Two further tables, tbKonta and tbSalda, hold payer accounts and balances up to
''' the print object's DataSalda. Depending on ObjApp.Ewidencja.TypEwidencji they are read either
''' from ledger tables or from off-ledger tables. In both cases they carry the same table and column
''' names, so one report layout serves both. Options from CPrintDokRozlPowZb then set formula fields
''' and a building selection formula applied by the report engine, not by SQL.
''' </summary>
Public Class CReportDokRozlPowSaldaZb
    Inherits CBaseReport

    ''' <summary>
    ''' Print options: balance date, whether to show balances, an optional text, an optional
    ''' building and the company Vat setting; must not be Nothing.
    ''' </summary>
    Protected mvarPrintDokRozlPowZb As CPrintDokRozlPowZb
    ''' <summary>
    ''' Period whose Id filters the five period-based tables.
    ''' </summary>
    Protected mvarOkres As COkres

    Public Sub New(ByVal lObjOkres As COkres, ByVal lObjPrintDokRozlPowZb As CPrintDokRozlPowZb)
        MyBase.New("DokRozlPowSaldaZb")
        mvarOkres = lObjOkres
        mvarPrintDokRozlPowZb = lObjPrintDokRozlPowZb
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCommand As CSqlCommand
        Dim lObjTable As CReportTable

        lObjSqlCommand = New CSqlCommand()
        lObjTable = New CReportTable("tbRozliczenia")

        lObjSqlCommand.Command = "SELECT Id, NazwaRozliczenia, Opis, IdTypuRozliczenia, NazwaTypuRozliczenia, Typ, IdOkresu, RokMiesiac, NazwaOkresu, DataRozliczenia, DataOd, DataDo"
        lObjSqlCommand.From = "FROM V_ROZLICZENIA"
        lObjSqlCommand.WhereItems.Add("IdOkresu = " & mvarOkres.Id)

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        lObjSqlCommand = New CSqlCommand()
        lObjTable = New CReportTable("tbDokumenty")

        ' All joins are inner, so a document is left out if its lokal, payer, lokal type,
        ' building, period, dictionary item or dictionary row is missing. SortSlownika and
        ' IdSlownika come from the dictionary that holds the payer.
        lObjSqlCommand.Command = "SELECT DR.Id, DR.IdOkresu, O.RokMiesiac, SL.Sort AS SortSlownika, SL.Id AS IdSlownika, O.Nazwa AS NazwaOkresu, DR.NrKolejny, DR.NrDokumentu, DR.DataDokumentu, DR.TerminPlatnosci, DR.Ksiegi, DR.IdRozliczenia, DR.DataOd, DR.DataDo, DR.IloscDni, DR.IdLokalu, TL.Nazwa AS NazwaTypuLokalu, B.Nazwa AS NazwaBudynku, B.Ulica AS UlicaBudynku, L.NrLokalu, PS.Sort AS SortPlatnika, DR.IdPlatnikaLokalu, PL.IdPlatnika, PL.IdWlasciciela, PS.Nazwa AS NazwaPlatnika, PS.Ulica AS UlicaPlatnika, PS.Poczta AS PlatnikaPoczta, PS.Vat AS VatPlatnika, DR.WrNetto, DR.WrVat, DR.WrBrutto, DR.WrZaliczkiNetto, DR.WrZaliczkiVat, DR.WrZaliczkiBrutto, DR.WrRoznicNetto, DR.WrRoznicVat, DR.WrRoznicBrutto, DR.WrRazemNetto, DR.WrRazemVat, DR.WrRazemBrutto, DR.InnaDataOdDo"
        lObjSqlCommand.From = "FROM tbDokumentyRozliczen DR INNER JOIN tbLokale L ON DR.IdLokalu = L.Id INNER JOIN tbPlatnicyLokali PL ON DR.IdPlatnikaLokalu = PL.Id INNER JOIN tbTypyLokali TL ON L.IdTypuLokalu = TL.Id INNER JOIN tbBudynki B ON L.IdBudynku = B.Id INNER JOIN tbOkresy O ON DR.IdOkresu = O.Id INNER JOIN tbPozycjeSlownikow PS ON PL.IdPlatnika = PS.Id INNER JOIN tbSlowniki SL ON SL.Id = PS.IdSlownika"
        lObjSqlCommand.WhereItems.Add("DR.IdOkresu = " & mvarOkres.Id)

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        lObjSqlCommand = New CSqlCommand()
        lObjTable = New CReportTable("tbPozycje")

        lObjSqlCommand.Command = "SELECT V_DOKUMENTY_ROZLICZEN_POZYCJE.Id, V_DOKUMENTY_ROZLICZEN_POZYCJE.OwnerId, V_DOKUMENTY_ROZLICZEN_POZYCJE.IdRozliczenia, V_DOKUMENTY_ROZLICZEN_POZYCJE.IdDokumentu, V_DOKUMENTY_ROZLICZEN_POZYCJE.IdSkladnika, V_DOKUMENTY_ROZLICZEN_POZYCJE.NazwaSkladnika, V_DOKUMENTY_ROZLICZEN_POZYCJE.SortSkladnika, V_DOKUMENTY_ROZLICZEN_POZYCJE.Pkwiu, V_DOKUMENTY_ROZLICZEN_POZYCJE.IdJm, V_DOKUMENTY_ROZLICZEN_POZYCJE.NazwaJm, V_DOKUMENTY_ROZLICZEN_POZYCJE.IdStawkiVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.NazwaStawkiVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.StawkaStawkiVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.Ilosc, V_DOKUMENTY_ROZLICZEN_POZYCJE.CenaNetto, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrNetto, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrBrutto, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrZaliczkiNetto, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrZaliczkiVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrZaliczkiBrutto, V_DOKUMENTY_ROZLICZEN_POZYCJE.IloscRoznic, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrRoznicNetto, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrRoznicVat, V_DOKUMENTY_ROZLICZEN_POZYCJE.WrRoznicBrutto"
        ' The lines view is filtered through its parent document, because the period condition is
        ' on V_DOKUMENTY_ROZLICZEN.
        lObjSqlCommand.From = "FROM V_DOKUMENTY_ROZLICZEN_POZYCJE INNER JOIN V_DOKUMENTY_ROZLICZEN ON V_DOKUMENTY_ROZLICZEN.Id = V_DOKUMENTY_ROZLICZEN_POZYCJE.IdDokumentu"
        lObjSqlCommand.WhereItems.Add("V_DOKUMENTY_ROZLICZEN.IdOkresu = " & mvarOkres.Id)

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        lObjSqlCommand = New CSqlCommand()
        lObjTable = New CReportTable("tbWskazaniaMiernikow")

        lObjSqlCommand.Command = "SELECT V_WSKAZANIA_MIERNIKOW.Id, V_WSKAZANIA_MIERNIKOW.IdDokumentuRozliczenia, V_WSKAZANIA_MIERNIKOW.IdRozliczenia, V_WSKAZANIA_MIERNIKOW.IdMiernika, V_WSKAZANIA_MIERNIKOW.IdTypuMiernika, V_WSKAZANIA_MIERNIKOW.SymbolTypuMiernika, V_WSKAZANIA_MIERNIKOW.NazwaTypuMiernika, V_WSKAZANIA_MIERNIKOW.NrMiernika, V_WSKAZANIA_MIERNIKOW.IdJm, V_WSKAZANIA_MIERNIKOW.NazwaJm, V_WSKAZANIA_MIERNIKOW.StanPoprzedni, V_WSKAZANIA_MIERNIKOW.StanAktualny, V_WSKAZANIA_MIERNIKOW.Wskaznik, V_WSKAZANIA_MIERNIKOW.Ilosc"
        ' Meter readings are tied to the period in the same way, through the document they belong
        ' to.
        lObjSqlCommand.From = "FROM V_WSKAZANIA_MIERNIKOW INNER JOIN V_DOKUMENTY_ROZLICZEN ON V_DOKUMENTY_ROZLICZEN.Id = V_WSKAZANIA_MIERNIKOW.IdDokumentuRozliczenia"
        lObjSqlCommand.WhereItems.Add("V_DOKUMENTY_ROZLICZEN.IdOkresu = " & mvarOkres.Id)

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        lObjSqlCommand = New CSqlCommand()
        lObjTable = New CReportTable("tbSkladnikiRozliczen")

        lObjSqlCommand.Command = "SELECT SR.Id, SR.IdRozliczenia, SR.IdSkladnika, SR.NazwaPozycji, SR.NazwaRoznicUjemnych, SR.NazwaRoznicDodatnich"
        ' Components of every settlement in the period, found by joining back to tbRozliczenia for
        ' its IdOkresu.
        lObjSqlCommand.From = "FROM tbRozliczenia R INNER JOIN tbSkladnikiRozliczen SR ON SR.IdRozliczenia = R.Id"
        lObjSqlCommand.WhereItems.Add("R.IdOkresu = " & mvarOkres.Id)

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        ' Ksiegi reads tbKonta and tbZapisy; any other type reads tbKontaPozaksiegowe and
        ' tbZapisyPozaksiegowe. Either way the result is tbKonta (IdPlatnika, NrKontaValue,
        ' NazwaKonta) and tbSalda (IdPozycjiSlownika, NrKontaValue, Saldo).
        Select Case ObjApp.Ewidencja.TypEwidencji
            Case CEwidencja.eTypEwidencji.Ksiegi
                lObjSqlCommand = New CSqlCommand()
                lObjTable = New CReportTable("tbKonta")

                ' NrKontaValue joins the account's value and the dictionary item's value as
                ' strings. NazwaKonta is the account's own name when there is no parent or the
                ' parent has the same name; otherwise it is parent then own. For parent A and
                ' account B that gives "A,  B", with two spaces. DISTINCT removes repeated rows.
                lObjSqlCommand.Command = "SELECT DISTINCT tbPozycjeSlownikow.Id AS IdPlatnika, tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, " &
                    "LTRIM(CASE WHEN tbKonta_1.Nazwa IS NULL THEN tbKonta.Nazwa ELSE CASE WHEN tbKonta_1.Nazwa = tbKonta.Nazwa THEN tbKonta.Nazwa ELSE tbKonta_1.Nazwa + ',  ' + tbKonta.Nazwa END END) AS NazwaKonta"
                ' tbSlowniki is joined to tbPozycjeSlownikow first, and that result is then
                ' matched to tbKonta by IdSlownika. Every settlement account of a dictionary is
                ' thus paired with every item in that dictionary.
                lObjSqlCommand.From = "FROM  tbKonta INNER JOIN " &
                    "tbSlowniki INNER JOIN " &
                    "tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika LEFT OUTER JOIN " &
                    "tbKonta AS tbKonta_1 ON tbKonta.IdParent = tbKonta_1.Id"
                ' Only items of Wlasciciele dictionaries, and only accounts flagged Rozrachunkowe,
                ' reach the report.
                lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                lObjSqlCommand.WhereItems.Add("tbKonta.Rozrachunkowe = " & CApp.YesNo.Yes)
                lObjSqlCommand.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"

                lObjTable.SqlCommand = lObjSqlCommand
                Me.Tables.Add(lObjTable)

                lObjSqlCommand = New CSqlCommand()
                lObjTable = New CReportTable("tbSalda")

                ' Saldo is credits minus debits, with NULL amounts counted as 0. For example, rows
                ' Ma 100/Wn NULL and Ma NULL/Wn 30 on one account give 100 - 30 = 70.
                lObjSqlCommand.Command = "SELECT tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue, " &
                    "SUM(ISNULL(tbZapisy.KwotaMa, 0) - ISNULL(tbZapisy.KwotaWn, 0)) AS Saldo"
                lObjSqlCommand.From = "FROM  tbZapisy INNER JOIN " &
                    "tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id INNER JOIN " &
                    "tbPozycjeSlownikow ON tbZapisy.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN " &
                    "tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
                lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                lObjSqlCommand.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDokumentu")
                ' The value PVMaxDate returns for DataSalda is passed as a parameter and used as
                ' an inclusive upper bound on the document date.
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokRozlPowZb.DataSalda)))
                lObjSqlCommand.GroupBy = "GROUP BY tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue"
                lObjSqlCommand.OrderBy = "ORDER BY tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue"

                lObjTable.SqlCommand = lObjSqlCommand
                Me.Tables.Add(lObjTable)
            Case Else
                lObjSqlCommand = New CSqlCommand()
                lObjTable = New CReportTable("tbKonta")

                ' Off-ledger accounts have no parent name to prepend; GROUP BY here collapses
                ' duplicates the way DISTINCT does in the ledger branch.
                lObjSqlCommand.Command = "SELECT tbPozycjeSlownikow.Id AS IdPlatnika, tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, tbKontaPozaksiegowe.Nazwa AS NazwaKonta"
                lObjSqlCommand.From = "FROM  tbKontaPozaksiegowe INNER JOIN " &
                    "tbSlowniki INNER JOIN " &
                    "tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika ON tbKontaPozaksiegowe.IdSlownika = tbPozycjeSlownikow.IdSlownika"
                lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                lObjSqlCommand.WhereItems.Add("tbKontaPozaksiegowe.Rozrachunkowe = " & CApp.YesNo.Yes)
                lObjSqlCommand.GroupBy = "GROUP BY tbPozycjeSlownikow.Id, tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue, tbKontaPozaksiegowe.Nazwa"
                lObjSqlCommand.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"

                lObjTable.SqlCommand = lObjSqlCommand
                Me.Tables.Add(lObjTable)

                lObjSqlCommand = New CSqlCommand()
                lObjTable = New CReportTable("tbSalda")

                ' Off-ledger entries carry a single signed Kwota, so the balance is a plain sum;
                ' SUM skips NULL amounts.
                lObjSqlCommand.Command = "SELECT tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.NrKontaValue, " &
                    "SUM(tbZapisyPozaksiegowe.Kwota) AS Saldo"
                lObjSqlCommand.From = "FROM  tbZapisyPozaksiegowe INNER JOIN " &
                    "tbDokumentyPozaksiegowe ON tbZapisyPozaksiegowe.IdDokumentu = tbDokumentyPozaksiegowe.Id INNER JOIN " &
                    "tbPozycjeSlownikow ON tbZapisyPozaksiegowe.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN " &
                    "tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
                lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                lObjSqlCommand.WhereItems.Add("tbDokumentyPozaksiegowe.DataDokumentu <= @DataDokumentu")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokRozlPowZb.DataSalda)))
                lObjSqlCommand.GroupBy = "GROUP BY tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.NrKontaValue"
                lObjSqlCommand.OrderBy = "ORDER BY tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.NrKontaValue"

                lObjTable.SqlCommand = lObjSqlCommand
                Me.Tables.Add(lObjTable)
        End Select

        Me.AddFormulaFields(eFieldsType.UserName)
        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Tytul)

        ' The balance date goes in as text in yyyy-MM-dd form, independent of the report's own
        ' date formatting.
        Me.FormulaFields.Add(New CReportFormulaField("DataSaldaAsText", Format(mvarPrintDokRozlPowZb.DataSalda, "yyyy-MM-dd"), CReportFormulaField.FieldType.Text))
        ' Only PrintSalda = Yes shows balances; any other value gives False. tbSalda is queried
        ' either way.
        If mvarPrintDokRozlPowZb.PrintSalda = CApp.YesNo.Yes Then
            Me.FormulaFields.Add(New CReportFormulaField("ShowSaldo", True, CReportFormulaField.FieldType.Boolean))
        Else
            Me.FormulaFields.Add(New CReportFormulaField("ShowSaldo", False, CReportFormulaField.FieldType.Boolean))
        End If
        ' A Tekst with Id 0 or below counts as none. The field is still added, empty, so the
        ' report always finds it.
        If mvarPrintDokRozlPowZb.Tekst.Id > 0 Then
            Me.FormulaFields.Add(New CReportFormulaField("Tekst", mvarPrintDokRozlPowZb.Tekst.Tresc))
        Else
            Me.FormulaFields.Add(New CReportFormulaField("Tekst", ""))
        End If
        ' Building filtering happens in the report engine on NazwaBudynku, so every building's
        ' rows are still fetched. Single quotes are doubled to keep the formula string intact, so
        ' O'Neil becomes 'O''Neil'.
        If Not IsNothing(mvarPrintDokRozlPowZb.Budynek) Then
            Me.SelectionFormula = "{tbDokumenty.NazwaBudynku} = '" & Replace(mvarPrintDokRozlPowZb.Budynek.Nazwa, "'", "''") & "'"
        Else
            Me.SelectionFormula = ""
        End If

        ' Passed as a decimal field so the report can compute with it rather than treat it as
        ' text.
        Me.FormulaFields.Add(New CReportFormulaField("FirmaVat", mvarPrintDokRozlPowZb.GlobalConfig.FirmaVat, CReportFormulaField.FieldType.Decimal))

        Me.AddTextField(eTextFieldsType.Licencja)
        Me.AddTextField(eTextFieldsType.Wersja)
    End Sub

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Informacja o rozliczeniach"
        End Get
    End Property

End Class
