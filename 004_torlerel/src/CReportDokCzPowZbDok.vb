''' <summary>
''' Builds the collective rent document statement. It holds documents, items, meter readings,
''' settlements, bank accounts with amounts due and, optionally, account balances, plus the formula
''' fields the report layout reads.
''' </summary>
Public Class CReportDokCzPowZbDok
    Inherits CBaseReport
#Region "Private members (constructor arguments)"

    Private mvarFiltr As CFiltrDokumentyCzynszowe = Nothing
    ''' <summary>
    ''' Nothing for an Integer is 0, meaning no owner restriction.
    ''' </summary>
    Private mvarIdWlasciciela As Integer = Nothing
    Private mvarPrintDokCzPowZbDok As CPrintDokCzPowZbDok = Nothing

#End Region

#Region "Private members (other)"

    Private mvarApp As CApp
#End Region

    ''' <summary>
    ''' lIdWlasciciela defaults to 0, which applies no owner filter. The filter and print settings
    ''' are kept as given and read when the tables are prepared.
    ''' </summary>
    Public Sub New(ByVal lApp As CApp, ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lPrintDokCzPowWlDok As CPrintDokCzPowZbDok, Optional ByVal lIdWlasciciela As Integer = 0)
        MyBase.New("DokCzPowZbDok")
        mvarApp = lApp
        mvarFiltr = lObjFiltr
        mvarPrintDokCzPowZbDok = lPrintDokCzPowWlDok
        mvarIdWlasciciela = lIdWlasciciela
    End Sub

    ''' <summary>
    ''' Table names and column aliases must match the fields the report layout binds to.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()

        Dim lTable As CReportTable
        Dim lSqlCommand As CSqlCommand

        lSqlCommand = New CSqlCommand
        lTable = New CReportTable("tbDokumenty")

        lSqlCommand.Command = "SELECT DC.Id, DC.OwnerId, DC.IdOkresu, OKR.RokMiesiac, DC.IdTypuDokumentu, TDC.Symbol AS SymbolTypuDokumentu, TDC.Nazwa AS NazwaTypuDokumentu, " & _
                         "DC.NrKolejny, DC.DataDokumentu, DC.NrDokumentu, DC.Tresc, DC.TerminPlatnosci, " & _
                         "DC.IdSposobuZaplaty, SPZAP.Nazwa AS NazwaSposobuZaplaty, DC.DataOd, DC.DataDo, DC.IdTekstu, " & _
                         "DC.WrNetto, DC.WrVat, Dc.WrBrutto, DC.IdLokalu, LOK.NrLokalu, LOK.IdTypuLokalu, TLOK.Nazwa AS NazwaTypuLokalu, LOK.IdBudynku, " & _
                         "BUD.Nazwa AS NazwaBudynku, BUD.Ulica AS UlicaBudynku, BUD.Poczta AS PocztaBudynku, " & _
                         "BUD.IdOsiedla, OS.Nazwa AS NazwaOsiedla, BUD.IdNieruchomosci, NIER.Nazwa AS NazwaNieruchomosci, " & _
                         "PLAT.IdSlownika AS IdSlownikaPlatnika, SLP.Sort AS SortSlownikaPlatnika, DC.IdPlatnika, " & _
                         "PLAT.Nazwa AS NazwaPlatnika, PLAT.Miejscowosc AS MiejscowoscPlatnika, " & _
                         "PLAT.Ulica AS UlicaPlatnika, PLAT.Poczta AS PocztaPlatnika, PLAT.Nip AS NipPlatnika, " & _
                         "PLAT.Vat AS VatPlatnika, PLAT.Sort AS SortPlatnika, WL.IdSlownika AS IdSlownikaWlasciciela, " & _
                         "SLW.Sort AS SortSlownikaWlasciciela, DC.IdWlasciciela, WL.Nazwa AS  NazwaWlasciciela, WL.Miejscowosc AS MiejscowoscWlasciciela, " & _
                         "WL.Ulica AS UlicaWlasciciela, WL.Poczta AS PocztaWlasciciela, WL.Nip AS NipWlasciciela, " & _
                         "WL.Vat AS VatWlasciciela, WL.Sort AS SortWlasciciela, " & _
                         "DC.VatOd, LOK.Powierzchnia, LOK.PowierzchniaDod, LOK.PowierzchniaDod2"

        lSqlCommand.From = "FROM  tbDokumentyCzynszowe AS DC " & _
                           "INNER JOIN tbTypyDokumentowCzynszowych AS TDC ON DC.IdTypuDokumentu = TDC.Id " & _
                           "INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id " & _
                           "INNER JOIN tbTypyLokali AS TLOK ON LOK.IdTypuLokalu = TLOK.Id " & _
                           "INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id " & _
                           "INNER JOIN tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id " & _
                           "INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id " & _
                           "INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id " & _
                           "INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id " & _
                           "INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id " & _
                           "INNER JOIN tbSlowniki SLW ON SLW.Id = WL.IdSlownika " & _
                           "INNER JOIN tbSlowniki SLP ON SLP.Id = PLAT.IdSlownika " & _
                           "LEFT OUTER JOIN tbPozycjeSlownikow AS POZSL ON DC.IdOdbiorcy = POZSL.Id " & _
                           "LEFT OUTER JOIN tbSposobyZaplaty AS SPZAP ON DC.IdSposobuZaplaty = SPZAP.Id"

        ' An owner id above zero narrows every document-based table to that owner. Zero, the
        ' default, leaves owners to the filter.
        If (mvarIdWlasciciela > 0) Then
            lSqlCommand.WhereItems.Add("DC.IdWlasciciela = " & mvarIdWlasciciela)
        End If
        ' The shared filter is applied after the owner condition. The owner condition is added
        ' before it, not replaced.
        mvarFiltr.UpdateSqlCommand(lSqlCommand)

        lTable.SqlCommand = lSqlCommand
        Tables.Add(lTable)

        lSqlCommand = New CSqlCommand
        lTable = New CReportTable("tbPozycje")

        lSqlCommand.Command = "SELECT PD.Id, PD.IdDokumentuCzynszowego, DC.OwnerId, DC.IdOkresu, OKR.RokMiesiac, DC.IdTypuDokumentu, " & _
                         "DC.IdLokalu, DC.IdPlatnika, DC.IdWlasciciela, DC.DataDokumentu, DC.Ksiegi, LOK.IdBudynku, " & _
                         "LOK.IdTypuLokalu, BUD.IdOsiedla, BUD.IdNieruchomosci, PD.IdSkladnika, SKL.Sort AS SortSkladnika, " & _
                         "SKL.Nazwa AS NazwaSkladnika, SKL.Pkwiu, " & _
                         "SKL.IdZestawuSkladnikow, ZESTSKL.Nazwa AS NazwaZestawuSkladnikow, ZESTSKL.Sort AS SortZestawuSkladnikow, PD.Ilosc, PD.IdJm, " & _
                         "JM.Nazwa AS NazwaJm, PD.CenaNetto, PD.CenaBrutto, PD.IdStawkiVat, STVAT.Nazwa AS NazwaStawkiVat, " & _
                         "STVAT.Stawka, PD.WrNetto, PD.WrVat, PD.WrBrutto"

        ' The parenthesised LEFT OUTER JOIN keeps every document, even one with no items, as a
        ' single row with null PD columns. An item is dropped if any of its component, set, unit
        ' or VAT rate joins fails.
        lSqlCommand.From = "FROM  tbOkresy AS OKR " & _
                       "INNER JOIN tbDokumentyCzynszowe AS DC ON OKR.Id = DC.IdOkresu " & _
                       "INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id " & _
                       "INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id " & _
                       "INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id " & _
                       "INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id " & _
                       "LEFT OUTER JOIN " & _
                       "tbPozycjeDokumentowCzynszowych AS PD " & _
                       "INNER JOIN tbSkladniki AS SKL ON PD.IdSkladnika = SKL.Id " & _
                       "INNER JOIN tbZestawySkladnikow AS ZESTSKL ON SKL.IdZestawuSkladnikow = ZESTSKL.Id " & _
                       "INNER JOIN tbJm AS JM ON PD.IdJm = JM.Id " & _
                       "INNER JOIN tbStawkiVat AS STVAT ON PD.IdStawkiVat = STVAT.Id ON DC.Id = PD.IdDokumentuCzynszowego"

        If (mvarIdWlasciciela > 0) Then
            lSqlCommand.WhereItems.Add("DC.IdWlasciciela = " & mvarIdWlasciciela)
        End If
        mvarFiltr.UpdateSqlCommand(lSqlCommand)

        lTable.SqlCommand = lSqlCommand
        Tables.Add(lTable)

        lSqlCommand = New CSqlCommand
        lTable = New CReportTable("tbRozliczeniaWskazaniaMiernikow")
        lSqlCommand.Command = "SELECT V_DOKUMENTY_CZYNSZOWE.Id AS IdDokumentuCzynszowego, " & _
                  "tbDokumentyRozliczen.Id AS IdDokumentuRozliczenia, " & _
                  "V_DOKUMENTY_CZYNSZOWE.NrDokumentu AS NrDokumentuCzynszowego, " & _
                  "tbDokumentyRozliczen.NrDokumentu AS NrDokumentuRozliczenia, " & _
                  "tbTypyMiernikow.Symbol, tbTypyMiernikow.Nazwa, tbMierniki.NrMiernika, " & _
                  "tbWskazaniaMiernikow.StanPoprzedni, " & _
                  "tbWskazaniaMiernikow.StanAktualny, " & _
                  "tbWskazaniaMiernikow.Ilosc, tbDokCzRefItems.IdRefType"

        lSqlCommand.From = "FROM  tbDokCzRefItems " & _
                  "INNER JOIN tbDokumentyRozliczen ON tbDokCzRefItems.IdRef = tbDokumentyRozliczen.Id " & _
                  "INNER JOIN tbWskazaniaMiernikow ON tbDokumentyRozliczen.Id = tbWskazaniaMiernikow.IdDokumentuRozliczenia " & _
                  "INNER JOIN tbMierniki ON tbWskazaniaMiernikow.IdMiernika = tbMierniki.Id " & _
                  "INNER JOIN tbTypyMiernikow ON tbMierniki.IdTypuMiernika = tbTypyMiernikow.Id " & _
                  "INNER JOIN V_DOKUMENTY_CZYNSZOWE ON tbDokCzRefItems.IdDokumentu = V_DOKUMENTY_CZYNSZOWE.Id"
        ' The settlement tables do not go through mvarFiltr. They are limited only by the owner id
        ' or, without one, by the period range. They may therefore hold settlements for documents
        ' that tbDokumenty does not include.
        lSqlCommand.WhereItems.Add("tbDokCzRefItems.IdRefType = " & CGlobalRefItem.ERefType.DokumentRozliczenia)
        If (mvarIdWlasciciela > 0) Then
            lSqlCommand.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.IdWlasciciela = " & mvarIdWlasciciela)
        Else
            ' With no owner id and no period set, only the reference-type condition applies, so
            ' all settlement readings are loaded.
            If (mvarFiltr.OkresKsiegowy.Is) Then
                lSqlCommand.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.RokMiesiac >= " & mvarFiltr.OkresKsiegowy.OkresOd.RokMiesiac)
                lSqlCommand.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.RokMiesiac <= " & mvarFiltr.OkresKsiegowy.OkresDo.RokMiesiac)
            End If

        End If
        lTable.SqlCommand = lSqlCommand
        Tables.Add(lTable)

        lSqlCommand = New CSqlCommand
        lTable = New CReportTable("tbRozliczeniaPozycje")
        lSqlCommand.Command = "SELECT V_DOKUMENTY_CZYNSZOWE.Id AS IdDokumentuCzynszowego, " & _
                          "tbDokumentyRozliczen.Id AS IdDokumentuRozliczenia, V_DOKUMENTY_CZYNSZOWE.NrDokumentu AS NrDokumentuCzynszowego, " & _
                          "tbDokumentyRozliczen.NrDokumentu AS NrDokumentuRozliczenia, tbPozycjeDokumentowRozliczen.IdSkladnika, tbSkladniki.Nazwa AS NazwaSkladnika, " & _
                          "tbJm.Nazwa AS NazwaJm, SUM(tbPozycjeDokumentowRozliczen.Ilosc) AS Ilosc, tbPozycjeDokumentowRozliczen.CenaNetto, " & _
                          "SUM(tbPozycjeDokumentowRozliczen.WrBrutto) AS WrBrutto, SUM(tbPozycjeDokumentowRozliczen.WrZaliczkiBrutto) AS WrZaliczkiBrutto, " & _
                          "SUM(tbPozycjeDokumentowRozliczen.IloscRoznic) AS IloscRoznic, SUM(tbPozycjeDokumentowRozliczen.WrRoznicBrutto) AS WrRoznicBrutto, " & _
                          "SUM(tbPozycjeDokumentowRozliczen.WrBrutto - tbPozycjeDokumentowRozliczen.WrZaliczkiBrutto + tbPozycjeDokumentowRozliczen.WrRoznicBrutto) " & _
                          "AS WrWynik"

        lSqlCommand.From = "FROM  tbDokCzRefItems " & _
                       "INNER JOIN tbDokumentyRozliczen ON tbDokCzRefItems.IdRef = tbDokumentyRozliczen.Id " & _
                       "INNER JOIN V_DOKUMENTY_CZYNSZOWE ON tbDokCzRefItems.IdDokumentu = V_DOKUMENTY_CZYNSZOWE.Id " & _
                       "INNER JOIN tbPozycjeDokumentowRozliczen ON tbDokumentyRozliczen.Id = tbPozycjeDokumentowRozliczen.IdDokumentuRozliczenia " & _
                       "INNER JOIN tbSkladniki ON tbPozycjeDokumentowRozliczen.IdSkladnika = tbSkladniki.Id " & _
                       "INNER JOIN tbJm ON tbPozycjeDokumentowRozliczen.IdJm = tbJm.Id"

        lSqlCommand.GroupBy = "GROUP BY V_DOKUMENTY_CZYNSZOWE.Id, tbDokumentyRozliczen.Id, " & _
                    "V_DOKUMENTY_CZYNSZOWE.NrDokumentu, " & _
                  "tbDokumentyRozliczen.NrDokumentu, tbPozycjeDokumentowRozliczen.IdSkladnika, tbSkladniki.Nazwa, " & _
                  "tbJm.Nazwa, tbPozycjeDokumentowRozliczen.CenaNetto"

        lSqlCommand.WhereItems.Add("tbDokCzRefItems.IdRefType = " & CGlobalRefItem.ERefType.DokumentRozliczenia)
        If (mvarIdWlasciciela > 0) Then
            lSqlCommand.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.IdWlasciciela = " & mvarIdWlasciciela)
        Else
            If (mvarFiltr.OkresKsiegowy.Is) Then
                lSqlCommand.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.RokMiesiac >= " & mvarFiltr.OkresKsiegowy.OkresOd.RokMiesiac)
                lSqlCommand.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.RokMiesiac <= " & mvarFiltr.OkresKsiegowy.OkresDo.RokMiesiac)
            End If
        End If

        lTable.SqlCommand = lSqlCommand
        Tables.Add(lTable)


        lSqlCommand = New CSqlCommand
        lTable = New CReportTable("tbRachunkiBankowe")

        ' Sums the gross item values per owner, payer and bank account. An item counts only if its
        ' component has a posting in tbDekretySkladnikow for the document's building, and that
        ' posting's debit account matches an account linked to the payer's bank account. Items
        ' with no such match are left out of WrBruttoNaRach.
        lSqlCommand.Command = "SELECT DISTINCT DC.IdWlasciciela AS IdWlasciciela, DC.IdPlatnika AS IdPlatnika, K.Nazwa AS NazwaKonta, RBPS.NrRachunku, " &
                                    "RB.Sort AS SortRb, " &
                                    "RB.NazwaBanku, RB.Nazwa AS NazwaRachunku, RB.TytulWplaty AS TytulWplaty, " &
                                    "SUM(PDC.WrBrutto) AS WrBruttoNaRach, " &
                                    "CAST(NULL AS varbinary(MAX)) AS QrCode"

        lSqlCommand.From = "FROM  tbDokumentyCzynszowe AS DC " &
                           "INNER JOIN tbPozycjeDokumentowCzynszowych PDC ON DC.Id = PDC.IdDokumentuCzynszowego " &
                           "INNER JOIN tbSkladniki SKL ON PDC.IdSkladnika = SKL.Id " &
                           "INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id " &
                           "INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id " &
                           "INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id " &
                           "INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id " &
                           "INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id " &
                           "INNER JOIN tbPozycjeSlownikow AS PS ON PS.Id = DC.IdPlatnika " &
                           "INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id " &
                           "INNER JOIN tbDekretySkladnikow DS ON DS.IdBudynku = BUD.Id AND PDC.IdSkladnika = DS.IdSkladnika " &
                           "INNER JOIN tbRachunkiBankowePozycjiSlownika RBPS ON PS.Id = RBPS.IdPozycjiSlownika " &
                           "INNER JOIN tbRachunkiBankowe RB ON RB.Id = RBPS.IdRachunkuBankowego " &
                           "INNER JOIN tbKonta K ON RBPS.IdKonta = K.Id AND DS.NrKontaWn = K.NrKonta"

        lSqlCommand.GroupBy = "GROUP BY DC.IdWlasciciela, DC.IdPlatnika, RB.Sort, K.Nazwa, RBPS.NrRachunku, RB.NazwaBanku, RB.Nazwa, RB.TytulWplaty"
        ' Ordering uses the grouping columns, so rows for one owner and payer stay together by
        ' bank account sort.
        lSqlCommand.OrderBy = "ORDER BY DC.IdWlasciciela, DC.IdPlatnika, RB.Sort, K.Nazwa, RBPS.NrRachunku, RB.NazwaBanku, RB.Nazwa, RB.TytulWplaty"

        If (mvarIdWlasciciela > 0) Then
            lSqlCommand.WhereItems.Add("DC.IdWlasciciela = " & mvarIdWlasciciela)
        End If
        mvarFiltr.UpdateSqlCommand(lSqlCommand)

        lTable.SqlCommand = lSqlCommand
        Tables.Add(lTable)


        ' The account and balance tables come from ledger tables for Ksiegi and from non-ledger
        ' tables for every other type. Both branches produce the same table names and column
        ' aliases.
        Select Case ObjApp.Ewidencja.TypEwidencji
            Case CEwidencja.eTypEwidencji.Ksiegi

                lSqlCommand = New CSqlCommand
                lTable = New CReportTable("tbKonta")

                ' The number is the account number followed by the dictionary item's number. The
                ' name is prefixed with the parent account name unless the parent is missing or
                ' has the same name. For example, parent "Rozrachunki" and account "Czynsz" give
                ' "Rozrachunki,  Czynsz".
                lSqlCommand.Command = "SELECT DISTINCT tbPozycjeSlownikow.Id AS IdPlatnika, " & _
                                 "tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, " & _
                                 "LTRIM(CASE WHEN tbKonta_1.Nazwa IS NULL THEN tbKonta.Nazwa ELSE CASE WHEN tbKonta_1.Nazwa = tbKonta.Nazwa " & _
                                 "THEN tbKonta.Nazwa ELSE tbKonta_1.Nazwa + ',  ' + tbKonta.Nazwa END END) AS NazwaKonta"


                lSqlCommand.From = "FROM  tbKonta INNER JOIN tbSlowniki INNER JOIN tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika " & _
                                 "ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.IdParent = tbKonta_1.Id"
                ' The Salda choice here and in the balance query must stay in step. The account
                ' list and the balances are read for the same dictionary type.
                If mvarPrintDokCzPowZbDok.Salda = CApp.YesNo.Yes Then
                    lSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Plat)
                Else
                    ' When balances are off, the table is still added so its columns exist for the
                    ' report. The Typ = -1 condition replaces the payer dictionary type.
                    lSqlCommand.WhereItems.Add("tbSlowniki.Typ = -1")
                End If

                lSqlCommand.WhereItems.Add("tbKonta.Rozrachunkowe = " & CKonto.eRozrachunkowe.Tak)

                lSqlCommand.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"

                lTable.SqlCommand = lSqlCommand
                Tables.Add(lTable)

                lSqlCommand = New CSqlCommand
                lTable = New CReportTable("tbSalda")

                ' Saldo is Ma minus Wn, with a missing side counted as 0. For example, Wn 500 and
                ' Ma 300 give -200, the case that later gets a QR code.
                lSqlCommand.Command = "SELECT DISTINCT Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty, " &
                                            "SUM(ISNULL(Z.KwotaMa, 0) - ISNULL(Z.KwotaWn, 0)) AS Saldo, " &
                                            "CAST(NULL AS varbinary(MAX)) AS QrCode"

                lSqlCommand.From = "FROM tbZapisy Z INNER JOIN tbDokumenty D ON Z.IdDokumentu = D.Id " &
                                   "INNER JOIN tbPozycjeSlownikow PS ON Z.IdPozycjiSlownika = PS.Id " &
                                   "INNER JOIN tbSlowniki SL ON PS.IdSlownika = SL.Id " &
                                   "INNER JOIN tbRachunkiBankowePozycjiSlownika RBPS ON RBPS.IdPozycjiSlownika = Z.IdPozycjiSlownika AND RBPS.IdKonta = Z.IdKonta " &
                                   "INNER JOIN tbRachunkiBankowe RB ON RB.Id = RBPS.IdRachunkuBankowego"

                If mvarPrintDokCzPowZbDok.Salda = CApp.YesNo.Yes Then
                    lSqlCommand.WhereItems.Add("SL.Typ = " & CSlownik.eTypSlownika.Plat)
                Else
                    lSqlCommand.WhereItems.Add("SL.Typ = -1")
                End If

                ' Balances include only entries from documents dated on or before DataSalda.
                lSqlCommand.WhereItems.Add("D.DataDokumentu <= @DataDokumentu")
                ' The date parameter is shared by the query text above. Its name must match
                ' @DataDokumentu.
                lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokCzPowZbDok.DataSalda)))

                lSqlCommand.GroupBy = "GROUP BY Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty"
                lSqlCommand.OrderBy = "ORDER BY Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty"

                lTable.SqlCommand = lSqlCommand
                Tables.Add(lTable)

            Case Else

                lSqlCommand = New CSqlCommand
                lTable = New CReportTable("tbKonta")

                lSqlCommand.Command = "SELECT tbPozycjeSlownikow.Id AS IdPlatnika, " &
                                 "tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, " &
                                 "tbKontaPozaksiegowe.Nazwa AS NazwaKonta"


                lSqlCommand.From = "FROM  tbKontaPozaksiegowe INNER JOIN tbSlowniki INNER JOIN tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika " &
                                 "ON tbKontaPozaksiegowe.IdSlownika = tbPozycjeSlownikow.IdSlownika"


                If mvarPrintDokCzPowZbDok.Salda = CApp.YesNo.Yes Then
                    lSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Plat)
                Else
                    lSqlCommand.WhereItems.Add("tbSlowniki.Typ = -1")
                End If

                lSqlCommand.WhereItems.Add("tbKontaPozaksiegowe.Rozrachunkowe = " & CKonto.eRozrachunkowe.Tak)

                ' Grouping on the select expressions removes duplicate rows here, as DISTINCT does
                ' in the ledger query.
                lSqlCommand.GroupBy = "GROUP BY tbPozycjeSlownikow.Id, tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue, tbKontaPozaksiegowe.Nazwa"
                lSqlCommand.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"

                lTable.SqlCommand = lSqlCommand
                Tables.Add(lTable)

                lSqlCommand = New CSqlCommand
                lTable = New CReportTable("tbSalda")

                ' Outside ledger bookkeeping, the balance is the plain sum of the stored Kwota, so
                ' its sign comes from how entries were saved.
                lSqlCommand.Command = "SELECT DISTINCT Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty, " &
                                            "SUM(Z.Kwota) AS Saldo, " &
                                            "CAST(NULL AS varbinary(MAX)) AS QrCode"

                lSqlCommand.From = "FROM  tbZapisyPozaksiegowe Z INNER JOIN tbDokumentyPozaksiegowe D ON Z.IdDokumentu = D.Id " &
                                   "INNER JOIN tbPozycjeSlownikow PS ON Z.IdPozycjiSlownika = PS.Id " &
                                   "INNER JOIN tbSlowniki SL ON PS.IdSlownika = SL.Id " &
                                   "INNER JOIN tbRachunkiBankowePozycjiSlownika RBPS ON RBPS.IdPozycjiSlownika = Z.IdPozycjiSlownika AND RBPS.IdKonta = Z.IdKonta " &
                                   "INNER JOIN tbRachunkiBankowe RB ON RB.Id = RBPS.IdRachunkuBankowego"


                If mvarPrintDokCzPowZbDok.Salda = CApp.YesNo.Yes Then
                    lSqlCommand.WhereItems.Add("SL.Typ = " & CSlownik.eTypSlownika.Plat)
                Else
                    lSqlCommand.WhereItems.Add("SL.Typ = -1")
                End If

                lSqlCommand.WhereItems.Add("D.DataDokumentu <= @DataDokumentu")

                lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokCzPowZbDok.DataSalda)))


                lSqlCommand.GroupBy = "GROUP BY Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty"
                lSqlCommand.OrderBy = "ORDER BY Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty"

                lTable.SqlCommand = lSqlCommand
                Tables.Add(lTable)

        End Select



        ' Only Yes and No add GroupValue. Any other value leaves the formula undefined.
        Select Case mvarPrintDokCzPowZbDok.GlobalConfig.DokCzPowZbDokPodzialNaBudynki
            Case CApp.YesNo.Yes
                ' The group key is text built from zero-padded numbers. For example, estate sort
                ' 1, id 12, building sort 3 and id 7 give "001012003007". The key sorts as text,
                ' so each part keeps numeric order only while it fits three digits.
                FormulaFields.Add(New CReportFormulaField("GroupValue", "ToText({tbOsiedla.Sort}, " & """000""" &
                                  ") & ToText({tbOsiedla.Id}," & """000""" &
                                  ") & ToText({tbBudynki.Sort}, " & """000""" &
                                  ") & ToText({tbBudynki.Id}," & """000""" &
                                  ")",
                                  CReportFormulaField.FieldType.Formula))
            Case CApp.YesNo.No
                ' Owner grouping pads the owner's sort to five digits and the dictionary parts to
                ' three.
                FormulaFields.Add(New CReportFormulaField("GroupValue", "ToText({tbDokumenty.SortSlownikaWlasciciela}, " & """000""" &
                                  ") & ToText({tbDokumenty.IdSlownikaWlasciciela}," & """000""" &
                                  ") & ToText({tbDokumenty.SortWlasciciela}, " & """00000""" &
                                  ")",
                                  CReportFormulaField.FieldType.Formula))
        End Select


        ' With the description off, empty texts are still added so the report formulas always
        ' exist.
        If mvarPrintDokCzPowZbDok.GlobalConfig.DokCzPowZbDokOpisKwotyRazemPokaz Then
            FormulaFields.Add(New CReportFormulaField("RazemOplatyDodOpisPokaz", 1, CReportFormulaField.FieldType.Decimal))
            FormulaFields.Add(New CReportFormulaField("RazemOplatyDodOpisUjemna", PVCrpText(mvarPrintDokCzPowZbDok.GlobalConfig.DokCzPowZbDokOpisKwotyRazemUjemna), CReportFormulaField.FieldType.Text))
            FormulaFields.Add(New CReportFormulaField("RazemOplatyDodOpisDodatnia", PVCrpText(mvarPrintDokCzPowZbDok.GlobalConfig.DokCzPowZbDokOpisKwotyRazemDodatnia), CReportFormulaField.FieldType.Text))
        Else
            FormulaFields.Add(New CReportFormulaField("RazemOplatyDodOpisPokaz", 0, CReportFormulaField.FieldType.Decimal))
            FormulaFields.Add(New CReportFormulaField("RazemOplatyDodOpisUjemna", "", CReportFormulaField.FieldType.Text))
            FormulaFields.Add(New CReportFormulaField("RazemOplatyDodOpisDodatnia", "", CReportFormulaField.FieldType.Text))
        End If


        ' A text with Id 0 or less counts as not chosen and prints as empty.
        If mvarPrintDokCzPowZbDok.Tekst.Id > 0 Then
            FormulaFields.Add(New CReportFormulaField("Tekst", mvarPrintDokCzPowZbDok.Tekst.Tresc))
        Else
            FormulaFields.Add(New CReportFormulaField("Tekst", ""))
        End If

        ' As with GroupValue, a value other than Yes or No adds no Vat formula.
        Select Case mvarPrintDokCzPowZbDok.GlobalConfig.FirmaVat
            Case CApp.YesNo.Yes
                FormulaFields.Add(New CReportFormulaField("Vat", 1, CReportFormulaField.FieldType.Decimal))
            Case CApp.YesNo.No
                FormulaFields.Add(New CReportFormulaField("Vat", 0, CReportFormulaField.FieldType.Decimal))
        End Select

        If mvarPrintDokCzPowZbDok.Salda = CApp.YesNo.Yes Then
            FormulaFields.Add(New CReportFormulaField("PrintSalda", 1, CReportFormulaField.FieldType.Decimal))
            ' DataSalda is passed only when balances are printed.
            FormulaFields.Add(New CReportFormulaField("DataSalda", mvarPrintDokCzPowZbDok.DataSalda, CReportFormulaField.FieldType.Other))
        Else
            FormulaFields.Add(New CReportFormulaField("PrintSalda", 0, CReportFormulaField.FieldType.Decimal))
        End If


        If mvarApp.Config.QrCodeShow = CApp.YesNo.Yes Then
            FormulaFields.Add(New CReportFormulaField("QrCodeShow", 1, CReportFormulaField.FieldType.Decimal))
        Else
            FormulaFields.Add(New CReportFormulaField("QrCodeShow", 0, CReportFormulaField.FieldType.Decimal))

        End If

        ' The GroupValue formula reads tbOsiedla and tbBudynki fields, so these tables must be
        ' present in the data set.
        Tables.Add(GetDefaultReportTable("tbOsiedla", ""))
        Tables.Add(GetDefaultReportTable("tbBudynki", ""))
        Tables.Add(GetDefaultReportTable("tbZestawySkladnikow", ""))

        ' The dates are passed as fixed yyyy-MM-dd text, not as date fields.
        FormulaFields.Add(New CReportFormulaField("DataOd", Format(mvarPrintDokCzPowZbDok.DataOd, "yyyy-MM-dd")))
        FormulaFields.Add(New CReportFormulaField("DataDo", Format(mvarPrintDokCzPowZbDok.DataDo, "yyyy-MM-dd")))


        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Nip)
        AddFormulaFields(CBaseReport.eFieldsType.UserName)
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchni", ObjApp.Config.NazwaPowierzchni))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod", ObjApp.Config.NazwaPowierzchniDod))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod2", ObjApp.Config.NazwaPowierzchniDod2))

        AddTextField(CBaseReport.eTextFieldsType.Licencja)
        AddTextField(CBaseReport.eTextFieldsType.Wersja)

    End Sub

    Public Overrides Function GetDataSet() As DataSet

        Dim lDs As DataSet = MyBase.GetDataSet
        Dim lDt As DataTable
        Dim lStr As String

        ' This check reads GlobalConfig of the print settings. The QrCodeShow formula in
        ' PrepareReportTables reads mvarApp.Config instead.
        If mvarPrintDokCzPowZbDok.GlobalConfig.QrCodeShow = CApp.YesNo.Yes Then

            ' Added here, so QrCodeOpis exists only when QR codes are enabled.
            FormulaFields.Add(New CReportFormulaField("QrCodeOpis", mvarPrintDokCzPowZbDok.GlobalConfig.QrCodeOpis, CReportFormulaField.FieldType.Text))

            ' With balances printed, codes go on tbSalda rows. Otherwise they go on
            ' tbRachunkiBankowe rows. Only one of the two tables is filled.
            If mvarPrintDokCzPowZbDok.Salda = CApp.YesNo.Yes Then

                lDt = lDs.Tables("tbSalda")

                For Each lDr As DataRow In lDt.Rows
                    Try
                        ' QR codes are built only for a balance below zero, with a bank account
                        ' set. Saldo is Ma minus Wn, so a negative value is what the payer owes.
                        ' Any exception inside the Try, including one from the TytulWplaty check,
                        ' clears the code for that row only and the loop goes on.
                        If Not IsDBNull(lDr("Saldo")) And Not IsDBNull(lDr("NrRachunku")) AndAlso lDr("Saldo") < 0 Then
                            ' An empty payment title gets the default "Opłaty" before it goes into
                            ' the payment string.
                            If lDr("TytulWplaty") = "" Then
                                lDr("TytulWplaty") = "Opłaty"
                            End If
                            ' The payee is the company's own NIP and name. The account, amount and
                            ' title come from the row, with country code "PL".
                            lStr = CApp.QrCodePayString(ObjApp.Ewidencja.Nip, CStr(lDr("NrRachunku")), CDec(lDr("Saldo")), ObjApp.Ewidencja.Nazwa, CStr(lDr("TytulWplaty")), "PL")
                            lDr("QrCode") = CApp.QrCodeBitmap(lStr, 0, 2, CApp.EQrCodeErrorCorrection.L)
                        Else
                            lDr("QrCode") = DBNull.Value
                        End If
                    Catch ex As Exception
                        lDr("QrCode") = DBNull.Value
                    End Try
                Next
                ' Commits the edited QR values so the rows carry no pending changes.
                lDt.AcceptChanges()

            Else

                lDt = lDs.Tables("tbRachunkiBankowe")

                For Each lDr As DataRow In lDt.Rows
                    Try
                        ' Only a positive per-account total gets a code. A row with a null amount
                        ' or no account number gets DBNull, so the report can hide the image.
                        If Not IsDBNull(lDr("WrBruttoNaRach")) And Not IsDBNull(lDr("NrRachunku")) AndAlso lDr("WrBruttoNaRach") > 0 Then
                            If lDr("TytulWplaty") = "" Then
                                lDr("TytulWplaty") = "Opłaty"
                            End If
                            lStr = CApp.QrCodePayString(ObjApp.Ewidencja.Nip, CStr(lDr("NrRachunku")), CDec(lDr("WrBruttoNaRach")), ObjApp.Ewidencja.Nazwa, CStr(lDr("TytulWplaty")), "PL")
                            lDr("QrCode") = CApp.QrCodeBitmap(lStr, 0, 2, CApp.EQrCodeErrorCorrection.L)
                        Else
                            lDr("QrCode") = DBNull.Value
                        End If
                    Catch ex As Exception
                        lDr("QrCode") = DBNull.Value
                    End Try
                Next

                lDt.AcceptChanges()
            End If
        End If

        Return lDs
    End Function

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return mvarPrintDokCzPowZbDok.Tytul
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property

    ''' <summary>
    ''' True makes the report use the data set from GetDataSet, including the QR codes filled in
    ''' there.
    ''' </summary>
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
