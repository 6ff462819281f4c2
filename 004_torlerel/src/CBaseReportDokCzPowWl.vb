''' <summary>
''' Builds a dataset report of rent documents by registering a series of named report tables, each
''' holding its own SQL command, plus formula and text fields for the report layout. The constructor
''' only stores a filter, a print-options object and an optional owner id. PrepareReportTables then
''' does all the work, reading that shared state for every query. When the owner id is positive it
''' replaces the filter on the document, item and settlement tables, while the bank-account table
''' always uses the filter. A balances flag in the print options decides which ledger tables feed
''' the account and balance tables.
''' </summary>
Public Class CBaseReportDokCzPowWl
    Inherits CBaseReport

    ''' <summary>
    ''' Filter used whenever no owner id is given; it also supplies the criteria text and, through
    ''' OkresKsiegowy, the period condition for the settlement tables, so it must be set even when
    ''' an owner id is passed.
    ''' </summary>
    Private mvarFiltr As CFiltrDokumentyCzynszowe = Nothing
    ''' <summary>
    ''' Zero, the default, means "use the filter"; any positive value narrows the document, item and
    ''' settlement queries to that single owner instead of the filter.
    ''' </summary>
    Private mvarIdWlasciciela As Integer = 0
    ''' <summary>
    ''' Print options read throughout report preparation: delivery method, payer/owner choice, text,
    ''' VAT flag, balances flag and date, date range and title; it is protected, so derived reports
    ''' can read it too.
    ''' </summary>
    Protected mvarPrintDokCzPowWl As CPrintDokCzPowWl = Nothing

    ''' <summary>
    ''' Only stores its arguments; no SQL is built until PrepareReportTables runs, so changes to the
    ''' filter or print options made before then still take effect.
    ''' </summary>
    Public Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lObjPrintDokCzPowWl As CPrintDokCzPowWl, Optional ByVal lIdWlasciciela As Integer = 0)
        MyBase.New(lStrReportName)

        mvarFiltr = lObjFiltr
        mvarIdWlasciciela = lIdWlasciciela

        mvarPrintDokCzPowWl = lObjPrintDokCzPowWl
    End Sub

    ''' <summary>
    ''' Each table gets a fresh CSqlCommand before it is configured, so WHERE items, parameters and
    ''' grouping from the previous table never leak into the next one.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
        Dim lObjCmd As New CSqlCommand
        Dim lObjReportTable As CReportTable

        lObjReportTable = New CReportTable("tbDokumenty")

        lObjCmd.Command = "SELECT Id, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, NrKolejny, DataDokumentu, NrDokumentu, " & _
                          "Tresc, TerminPlatnosci, IdSposobuZaplaty, NazwaSposobuZaplaty, DataOd, DataDo, IdTekstu, " & _
                          "IdLokalu, NrLokalu, IdTypuLokalu, NazwaTypuLokalu, IdBudynku, NazwaBudynku, UlicaBudynku, PocztaBudynku, IdOsiedla, NazwaOsiedla, IdNieruchomosci, " & _
                          "NazwaNieruchomosci, IdPlatnika, NazwaPlatnika, MiejscowoscPlatnika, UlicaPlatnika, PocztaPlatnika, NipPlatnika, " & _
                          "IdWlasciciela, NazwaWlasciciela, MiejscowoscWlasciciela, UlicaWlasciciela, PocztaWlasciciela, NipWlasciciela, VatOd, Powierzchnia, PowierzchniaDod, PowierzchniaDod2"
        lObjCmd.From = "FROM V_DOKUMENTY_CZYNSZOWE"

        ' Only the Druk and Email delivery methods add a condition on EmailSendOplatyPlatnik; any
        ' other value leaves the documents unrestricted by delivery method.
        Select Case Me.mvarPrintDokCzPowWl.SposobDostarczenia
            Case CPrintDokCzPowWl.eSposobDostarczenia.Druk
                lObjCmd.WhereItems.Add("EmailSendOplatyPlatnik = " & CApp.YesNo.No)
            Case CPrintDokCzPowWl.eSposobDostarczenia.Email
                lObjCmd.WhereItems.Add("EmailSendOplatyPlatnik = " & CApp.YesNo.Yes)
        End Select

        ' The owner id and the filter are alternatives, not combined: with an id such as 15, only
        ' "IdWlasciciela = 15" is added and the filter's conditions are skipped.
        If (mvarIdWlasciciela > 0) Then
            lObjCmd.WhereItems.Add("IdWlasciciela = " & mvarIdWlasciciela)
        Else
            mvarFiltr.UpdateSqlCommand(lObjCmd)
        End If
        lObjReportTable.SqlCommand = lObjCmd

        Tables.Add(lObjReportTable)

        lObjCmd = New CSqlCommand

        lObjReportTable = New CReportTable("tbPozycje")

        ' The item query repeats only the owner/filter rule below; the delivery-method condition
        ' is applied to the document table alone.
        lObjCmd.Command = "SELECT Id, IdDokumentuCzynszowego, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, IdLokalu, IdPlatnika, IdWlasciciela, DataDokumentu, Ksiegi, " & _
                          "IdBudynku, IdTypuLokalu, IdOsiedla, IdNieruchomosci, IdSkladnika, SortSkladnika, NazwaSkladnika, Pkwiu, IdZestawuSkladnikow, NazwaZestawuSkladnikow, " & _
                          "SortZestawuSkladnikow, Ilosc, IdJm, NazwaJm, CenaNetto, CenaBrutto, IdStawkiVat, NazwaStawkiVat, Stawka, WrNetto, WrVat, WrBrutto"
        lObjCmd.From = "FROM V_DOKUMENTY_CZYNSZOWE_POZYCJE"

        If (mvarIdWlasciciela > 0) Then
            lObjCmd.WhereItems.Add("IdWlasciciela = " & mvarIdWlasciciela)
        Else
            mvarFiltr.UpdateSqlCommand(lObjCmd)
        End If
        lObjReportTable.SqlCommand = lObjCmd

        Tables.Add(lObjReportTable)

        lObjCmd = New CSqlCommand

        lObjReportTable = New CReportTable("tbRozliczeniaWskazaniaMiernikow")

        ' Meter readings reach a rent document through tbDokCzRefItems, then the referenced
        ' settlement document, its readings, the meter and the meter type, giving one row per
        ' reading per linked document.
        lObjCmd.Command = "SELECT V_DOKUMENTY_CZYNSZOWE.Id AS IdDokumentuCzynszowego, tbDokumentyRozliczen.Id AS IdDokumentuRozliczenia, V_DOKUMENTY_CZYNSZOWE.NrDokumentu AS NrDokumentuCzynszowego, " & _
                         "tbDokumentyRozliczen.NrDokumentu AS NrDokumentuRozliczenia, tbTypyMiernikow.Symbol, tbTypyMiernikow.Nazwa, tbMierniki.NrMiernika, tbWskazaniaMiernikow.StanPoprzedni, " & _
                         "tbWskazaniaMiernikow.StanAktualny, tbWskazaniaMiernikow.Ilosc, tbDokCzRefItems.IdRefType"

        lObjCmd.From = "FROM  tbDokCzRefItems INNER JOIN " & _
                        "tbDokumentyRozliczen ON tbDokCzRefItems.IdRef = tbDokumentyRozliczen.Id INNER JOIN " & _
                        "tbWskazaniaMiernikow ON tbDokumentyRozliczen.Id = tbWskazaniaMiernikow.IdDokumentuRozliczenia INNER JOIN " & _
                        "tbMierniki ON tbWskazaniaMiernikow.IdMiernika = tbMierniki.Id INNER JOIN " & _
                        "tbTypyMiernikow ON tbMierniki.IdTypuMiernika = tbTypyMiernikow.Id INNER JOIN " & _
                        "V_DOKUMENTY_CZYNSZOWE ON tbDokCzRefItems.IdDokumentu = V_DOKUMENTY_CZYNSZOWE.Id"

        ' Keeps only references of the settlement-document type, so other reference kinds stored
        ' in tbDokCzRefItems do not join in.
        lObjCmd.WhereItems.Add("tbDokCzRefItems.IdRefType = " & CGlobalRefItem.ERefType.DokumentRozliczenia)

        If (mvarIdWlasciciela > 0) Then
            lObjCmd.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.IdWlasciciela = " & mvarIdWlasciciela)
        Else
            ' Without an owner id only the accounting-period part of the filter is applied here,
            ' not the full filter used for documents and items.
            mvarFiltr.OkresKsiegowy.UpdateSqlCommand(lObjCmd)
        End If

        lObjReportTable.SqlCommand = lObjCmd

        Tables.Add(lObjReportTable)

        'pozycje
        lObjCmd = New CSqlCommand

        lObjReportTable = New CReportTable("tbRozliczeniaPozycje")

        ' WrWynik is the summed gross value minus advances plus differences; for example WrBrutto
        ' 120, WrZaliczkiBrutto 100 and WrRoznicBrutto 5 give 25.
        lObjCmd.Command = "SELECT V_DOKUMENTY_CZYNSZOWE.Id AS IdDokumentuCzynszowego, tbDokumentyRozliczen.Id AS IdDokumentuRozliczenia, V_DOKUMENTY_CZYNSZOWE.NrDokumentu AS NrDokumentuCzynszowego, " & _
                    "tbDokumentyRozliczen.NrDokumentu AS NrDokumentuRozliczenia, tbPozycjeDokumentowRozliczen.IdSkladnika, tbSkladniki.Nazwa AS NazwaSkladnika, tbJm.Nazwa AS NazwaJm, " & _
                    "SUM(tbPozycjeDokumentowRozliczen.Ilosc) AS Ilosc, tbPozycjeDokumentowRozliczen.CenaNetto, SUM(tbPozycjeDokumentowRozliczen.WrBrutto) AS WrBrutto, " & _
                    "SUM(tbPozycjeDokumentowRozliczen.WrZaliczkiBrutto) AS WrZaliczkiBrutto, SUM(tbPozycjeDokumentowRozliczen.IloscRoznic) AS IloscRoznic, SUM(tbPozycjeDokumentowRozliczen.WrRoznicBrutto) AS WrRoznicBrutto, " & _
                    "SUM(tbPozycjeDokumentowRozliczen.WrBrutto - tbPozycjeDokumentowRozliczen.WrZaliczkiBrutto + tbPozycjeDokumentowRozliczen.WrRoznicBrutto) AS WrWynik"

        lObjCmd.From = "FROM  tbDokCzRefItems INNER JOIN " & _
                        "tbDokumentyRozliczen ON tbDokCzRefItems.IdRef = tbDokumentyRozliczen.Id INNER JOIN " & _
                        "V_DOKUMENTY_CZYNSZOWE ON tbDokCzRefItems.IdDokumentu = V_DOKUMENTY_CZYNSZOWE.Id INNER JOIN " & _
                        "tbPozycjeDokumentowRozliczen ON tbDokumentyRozliczen.Id = tbPozycjeDokumentowRozliczen.IdDokumentuRozliczenia INNER JOIN " & _
                        "tbSkladniki ON tbPozycjeDokumentowRozliczen.IdSkladnika = tbSkladniki.Id INNER JOIN " & _
                        "tbJm ON tbPozycjeDokumentowRozliczen.IdJm = tbJm.Id"

        ' Rows are merged only when document, settlement, component, unit and net price all match,
        ' so the same component at two different net prices stays as two separate rows.
        lObjCmd.GroupBy = "GROUP BY V_DOKUMENTY_CZYNSZOWE.Id, tbDokumentyRozliczen.Id, V_DOKUMENTY_CZYNSZOWE.NrDokumentu, tbDokumentyRozliczen.NrDokumentu, tbPozycjeDokumentowRozliczen.IdSkladnika, " & _
                        "tbSkladniki.Nazwa, tbJm.Nazwa, tbPozycjeDokumentowRozliczen.CenaNetto"

        ' The same reference-type restriction as the meter table, so both settlement tables come
        ' from the same set of links.
        lObjCmd.WhereItems.Add("tbDokCzRefItems.IdRefType = " & CGlobalRefItem.ERefType.DokumentRozliczenia)

        If (mvarIdWlasciciela > 0) Then
            lObjCmd.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.IdWlasciciela = " & mvarIdWlasciciela)
        Else
            mvarFiltr.OkresKsiegowy.UpdateSqlCommand(lObjCmd)
        End If

        lObjReportTable.SqlCommand = lObjCmd

        Tables.Add(lObjReportTable)

        lObjCmd = New CSqlCommand

        lObjReportTable = New CReportTable("tbRachunkiBankowe")

        ' Lists bank accounts for each document, for either its payer or its owner, as chosen
        ' below.
        lObjCmd.Command = "SELECT V_DOKUMENTY_CZYNSZOWE.Id AS IdDokumentu, tbRachunkiBankowe.NazwaBanku, tbRachunkiBankowePozycjiSlownika.NrRachunku, tbRachunkiBankowe.Nazwa"

        ' The RIGHT OUTER and LEFT OUTER joins keep every document whose payer or owner entry
        ' exists, with null account columns when it has no account; a value other than Platnik or
        ' Wlasciciel leaves From unset.
        Select Case Me.mvarPrintDokCzPowWl.PlatnikWlasciciel
            Case CPrintDokCzPowWl.ePlatnikWlasciciel.Platnik
                lObjCmd.From = "FROM tbRachunkiBankowePozycjiSlownika RIGHT OUTER JOIN " & _
                                "tbPozycjeSlownikow INNER JOIN " & _
                                "V_DOKUMENTY_CZYNSZOWE ON tbPozycjeSlownikow.Id = V_DOKUMENTY_CZYNSZOWE.IdPlatnika ON " & _
                                "tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN " & _
                                "tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id"

            Case CPrintDokCzPowWl.ePlatnikWlasciciel.Wlasciciel
                lObjCmd.From = "FROM tbRachunkiBankowePozycjiSlownika RIGHT OUTER JOIN " & _
                                "tbPozycjeSlownikow INNER JOIN " & _
                                "V_DOKUMENTY_CZYNSZOWE ON tbPozycjeSlownikow.Id = V_DOKUMENTY_CZYNSZOWE.IdWlasciciela ON " & _
                                "tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN " & _
                                "tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id"
        End Select

        ' Applied regardless of the owner id, unlike the tables above.
        mvarFiltr.UpdateSqlCommand(lObjCmd)

        lObjReportTable.SqlCommand = lObjCmd

        Tables.Add(lObjReportTable)

        lObjCmd = New CSqlCommand

        lObjReportTable = New CReportTable("tbTeksty")

        ' All texts are loaded without a condition.
        lObjCmd.Command = "SELECT Id, Tresc"
        lObjCmd.From = "FROM tbTeksty"

        lObjReportTable.SqlCommand = lObjCmd

        Tables.Add(lObjReportTable)

        ' The Tekst formula is added only when the chosen text has a positive Id.
        If (mvarPrintDokCzPowWl.Tekst.Id > 0) Then
            FormulaFields.Add(New CReportFormulaField("Tekst", mvarPrintDokCzPowWl.Tekst.Tresc))
        End If

        ' VAT is passed to the report as a decimal 1 or 0; any other value adds no Vat field.
        Select Case mvarPrintDokCzPowWl.Vat
            Case CApp.YesNo.Yes
                FormulaFields.Add(New CReportFormulaField("Vat", 1, CReportFormulaField.FieldType.Decimal))
            Case CApp.YesNo.No
                FormulaFields.Add(New CReportFormulaField("Vat", 0, CReportFormulaField.FieldType.Decimal))
        End Select

        ' With balances on, the report receives PrintSalda 1 and the balance date, and the account
        ' and balance tables are built for owner-type dictionaries.
        If (mvarPrintDokCzPowWl.Salda = CApp.YesNo.Yes) Then
            FormulaFields.Add(New CReportFormulaField("PrintSalda", 1, CReportFormulaField.FieldType.Decimal))
            FormulaFields.Add(New CReportFormulaField("DataSalda", mvarPrintDokCzPowWl.DataSalda, CReportFormulaField.FieldType.Other))

            ' The Ksiegi type reads the bookkeeping tables tbKonta and tbZapisy; every other type
            ' reads the off-book tbKontaPozaksiegowe and tbZapisyPozaksiegowe.
            Select Case ObjApp.Ewidencja.TypEwidencji
                Case CEwidencja.eTypEwidencji.Ksiegi
                    lObjCmd = New CSqlCommand()
                    lObjReportTable = New CReportTable("tbKonta")
                    ' The account number joins the account's NrKontaValue with the dictionary
                    ' entry's own NrKontaValue, and the name comes from the parent account when
                    ' there is one, otherwise from the account itself.
                    lObjCmd.Command = "SELECT tbPozycjeSlownikow.Id AS IdPlatnika, tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, ISNULL(tbKonta_1.Nazwa, tbKonta.Nazwa) AS NazwaKonta"
                    lObjCmd.From = "FROM  tbKonta INNER JOIN tbSlowniki INNER JOIN tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.IdParent = tbKonta_1.Id"
                    lObjCmd.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                    lObjCmd.WhereItems.Add("tbKonta.Rozrachunkowe = " & CApp.YesNo.Yes)
                    lObjCmd.GroupBy = "GROUP BY tbPozycjeSlownikow.Id, tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue, ISNULL(tbKonta_1.Nazwa, tbKonta.Nazwa)"
                    lObjCmd.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"
                    lObjReportTable.SqlCommand = lObjCmd
                    Tables.Add(lObjReportTable)

                    lObjCmd = New CSqlCommand()
                    lObjReportTable = New CReportTable("tbSalda")
                    ' The balance is credits minus debits with nulls treated as zero; for example
                    ' KwotaMa 300 and KwotaWn 450 give -150.
                    lObjCmd.Command = "SELECT tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue, SUM(ISNULL(tbZapisy.KwotaMa, 0) - ISNULL(tbZapisy.KwotaWn, 0)) AS Saldo"
                    lObjCmd.From = "FROM  tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id INNER JOIN tbPozycjeSlownikow ON tbZapisy.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
                    lObjCmd.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                    lObjCmd.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDokumentu")
                    ' The cutoff date goes in as a parameter produced by PVMaxDate from DataSalda,
                    ' rather than being concatenated into the SQL text.
                    lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokCzPowWl.DataSalda)))
                    lObjCmd.GroupBy = "GROUP BY tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue"
                    lObjCmd.OrderBy = "ORDER BY tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue"
                    lObjReportTable.SqlCommand = lObjCmd
                    Tables.Add(lObjReportTable)
                Case Else
                    lObjCmd = New CSqlCommand()
                    lObjReportTable = New CReportTable("tbKonta")
                    ' Same shape as the bookkeeping account query, but without the parent-account
                    ' name lookup.
                    lObjCmd.Command = "SELECT tbPozycjeSlownikow.Id AS IdPlatnika, tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, tbKontaPozaksiegowe.Nazwa AS NazwaKonta"
                    lObjCmd.From = "FROM  tbKontaPozaksiegowe INNER JOIN tbSlowniki INNER JOIN tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika ON tbKontaPozaksiegowe.IdSlownika = tbPozycjeSlownikow.IdSlownika"
                    lObjCmd.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                    lObjCmd.WhereItems.Add("tbKontaPozaksiegowe.Rozrachunkowe = " & CApp.YesNo.Yes)
                    lObjCmd.GroupBy = "GROUP BY tbPozycjeSlownikow.Id, tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue, tbKontaPozaksiegowe.Nazwa"
                    lObjCmd.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"
                    lObjReportTable.SqlCommand = lObjCmd
                    Tables.Add(lObjReportTable)

                    lObjCmd = New CSqlCommand()
                    lObjReportTable = New CReportTable("tbSalda")
                    ' Off-book entries carry a single signed Kwota, so the balance is a plain sum.
                    lObjCmd.Command = "SELECT tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.NrKontaValue, SUM(tbZapisyPozaksiegowe.Kwota) AS Saldo"
                    lObjCmd.From = "FROM  tbZapisyPozaksiegowe INNER JOIN tbDokumentyPozaksiegowe ON tbZapisyPozaksiegowe.IdDokumentu = tbDokumentyPozaksiegowe.Id INNER JOIN tbPozycjeSlownikow ON tbZapisyPozaksiegowe.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
                    lObjCmd.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                    lObjCmd.WhereItems.Add("tbDokumentyPozaksiegowe.DataDokumentu <= @DataDokumentu")
                    lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokCzPowWl.DataSalda)))
                    lObjCmd.GroupBy = "GROUP BY tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.NrKontaValue"
                    lObjCmd.OrderBy = "ORDER BY tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.NrKontaValue"
                    lObjReportTable.SqlCommand = lObjCmd
                    Tables.Add(lObjReportTable)
            End Select
        Else
            ' With balances off, PrintSalda is 0, yet tbKonta and tbSalda are still registered
            ' with the same shape, using dictionary type -1 in place of the owner type.
            FormulaFields.Add(New CReportFormulaField("PrintSalda", 0, CReportFormulaField.FieldType.Decimal))

            lObjCmd = New CSqlCommand()
            lObjReportTable = New CReportTable("tbKonta")
            lObjCmd.Command = "SELECT tbPozycjeSlownikow.Id AS IdPlatnika, tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, ISNULL(tbKonta_1.Nazwa, tbKonta.Nazwa) AS NazwaKonta"
            lObjCmd.From = "FROM  tbKonta INNER JOIN tbSlowniki INNER JOIN tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.IdParent = tbKonta_1.Id"
            lObjCmd.WhereItems.Add("tbSlowniki.Typ = -1")
            lObjCmd.WhereItems.Add("tbKonta.Rozrachunkowe = " & CApp.YesNo.Yes)
            lObjCmd.GroupBy = "GROUP BY tbPozycjeSlownikow.Id, tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue, ISNULL(tbKonta_1.Nazwa, tbKonta.Nazwa)"
            lObjCmd.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"
            lObjReportTable.SqlCommand = lObjCmd
            Tables.Add(lObjReportTable)

            lObjCmd = New CSqlCommand()
            lObjReportTable = New CReportTable("tbSalda")
            lObjCmd.Command = "SELECT tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue, SUM(ISNULL(tbZapisy.KwotaMa, 0) - ISNULL(tbZapisy.KwotaWn, 0)) AS Saldo"
            lObjCmd.From = "FROM  tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id INNER JOIN tbPozycjeSlownikow ON tbZapisy.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
            lObjCmd.WhereItems.Add("tbSlowniki.Typ = -1")
            lObjCmd.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDokumentu")
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokCzPowWl.DataSalda)))
            lObjCmd.GroupBy = "GROUP BY tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue"
            lObjCmd.OrderBy = "ORDER BY tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue"
            lObjReportTable.SqlCommand = lObjCmd
            Tables.Add(lObjReportTable)
        End If

        ' Lookup tables built by the base helper with an empty second argument.
        Tables.Add(GetDefaultReportTable("tbOsiedla", ""))
        Tables.Add(GetDefaultReportTable("tbBudynki", ""))
        Tables.Add(GetDefaultReportTable("tbZestawySkladnikow", ""))

        ' The date range is passed as text in yyyy-MM-dd form, for example 2-digit month and day
        ' with a 4-digit year.
        FormulaFields.Add(New CReportFormulaField("lStrDataOd", Format(mvarPrintDokCzPowWl.DataOd, "yyyy-MM-dd")))
        FormulaFields.Add(New CReportFormulaField("lStrDataDo", Format(mvarPrintDokCzPowWl.DataDo, "yyyy-MM-dd")))

        ' Base-class helpers add the shared header/footer, title, NIP and user-name fields.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Nip)
        AddFormulaFields(eFieldsType.UserName)

        ' Area labels come from the application configuration, so the report shows the names
        ' configured for the main and additional areas.
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchni", ObjApp.Config.NazwaPowierzchni))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod", ObjApp.Config.NazwaPowierzchniDod))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod2", ObjApp.Config.NazwaPowierzchniDod2))

        ' License and version text fields supplied by the base class.
        AddTextField(eTextFieldsType.Licencja)
        AddTextField(eTextFieldsType.Wersja)
    End Sub

    ''' <summary>
    ''' The title is taken from the print options, not built from the filter.
    ''' </summary>
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Dim lStrTit As String = mvarPrintDokCzPowWl.Tytul
            Return (lStrTit)
        End Get
    End Property

    ''' <summary>
    ''' The criteria text comes from the filter's ToText, whether or not an owner id was given.
    ''' </summary>
    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Dim lStrSel As String = mvarFiltr.ToText()

            Return (lStrSel)
        End Get
    End Property

    ''' <summary>
    ''' True tells the base report that this report is fed from the prepared tables as a dataset.
    ''' </summary>
    Public Overrides Function IsDataSetReport() As Boolean
        Return (True)
    End Function

End Class
