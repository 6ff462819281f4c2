''' <summary>
''' Builds the balance report for recurring settlements. The constructor keeps the print options and
''' gives each selected CRaportRozliczenia the settlement's DataOd/DataDo range. PrepareReportTables
''' registers the SQL-backed tables tbKonta, tbSalda and tbRachunkiBankowe, plus the formula fields.
''' GetDataSet then takes the base data set, which must already hold tbSalda, and appends two
''' in-memory report tables built from the report objects. It also puts a payment QR code on
''' negative balance rows. When mvarDokumentRozliczenia is set, every query and the positions table
''' are narrowed to that single settlement document and its payer.
''' </summary>
Public Class CReportDokRozlPowSaldaRap
    Inherits CBaseReportDokRozl

    ' Menu - Dokumenty - Raporty rozliczeń powtarzalnych - Saldo rozliczeń powtarzalnych 

    Protected mvarPrintDokRozlPow As CPrintDokRozlPow

    ''' <summary>
    ''' Public entry point; it uses the default layout name, while the protected overload lets
    ''' variants choose their own.
    ''' </summary>
    Public Sub New(lPrintDokRozlPow As CPrintDokRozlPow)
        Me.New("DokRozlPowSaldaRap", lPrintDokRozlPow)
    End Sub

    ''' <summary>
    ''' The Vat and BV variants pass their own layout name.
    ''' </summary>
    Protected Sub New(lStrReportName As String, lPrintDokRozlPow As CPrintDokRozlPow)
        ' lPrintDokRozlPow is dereferenced right away, so it must not be Nothing; the base
        ' receives the settlement, the optional single document and the recipient range taken from
        ' it.
        MyBase.New(lStrReportName, lPrintDokRozlPow.Rozliczenie, lPrintDokRozlPow.DokumentRozliczenia, lPrintDokRozlPow.ZakresOdbiorcow)
        mvarPrintDokRozlPow = lPrintDokRozlPow

        ' Report dates are set only when reports will be printed, so by the time GetDataSet fills
        ' report rows each report already covers the settlement's period.
        If lPrintDokRozlPow.PrintRaporty = CApp.YesNo.Yes And Not IsNothing(lPrintDokRozlPow.Raporty) Then
            Dim mvarRaport As CRaportRozliczenia
            For Each mvarRaport In lPrintDokRozlPow.Raporty
                mvarRaport.SetDataOdDo(lPrintDokRozlPow.Rozliczenie.DataOd, lPrintDokRozlPow.Rozliczenie.DataDo)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Extends the base data set with the report tables and fills the QrCode column of tbSalda,
    ''' which the SQL returns as NULL.
    ''' </summary>
    Public Overrides Function GetDataSet() As DataSet
        Dim mvarDataSet As DataSet
        Dim mvarDataTable As DataTable
        Dim mvarRow As DataRow
        Dim mvarRet As New CRet
        Dim lNoNewKey As Integer = 0

        ' The base data set is built first because tbSalda is read from it further down.
        mvarDataSet = MyBase.GetDataSet()

        ' Both report tables are always added, and stay empty when PrintRaporty is off or Raporty
        ' is Nothing, so the layout always finds them.
        mvarDataTable = CreateTableRaportyRozliczen()
        If mvarPrintDokRozlPow.PrintRaporty = CApp.YesNo.Yes And Not IsNothing(mvarPrintDokRozlPow.Raporty) Then mvarRet = FillTableRaportyRozliczen(mvarDataTable, mvarPrintDokRozlPow.Raporty)
        mvarDataSet.Tables.Add(mvarDataTable)
        mvarDataTable = Nothing

        mvarDataTable = CreateTablePozycjeRaportowRozliczen()
        If mvarPrintDokRozlPow.PrintRaporty = CApp.YesNo.Yes And Not IsNothing(mvarPrintDokRozlPow.Raporty) Then mvarRet = FillTablePozycjeRaportowRozliczen(mvarDataTable, mvarPrintDokRozlPow.Raporty)
        mvarDataSet.Tables.Add(mvarDataTable)

        ' QrCodeShow goes to the layout as a number, while the decision below whether to build
        ' codes reads GlobalConfig.QrCodeShow.
        FormulaFields.Add(New CReportFormulaField("QrCodeShow", ObjApp.Config.QrCodeShow, CReportFormulaField.FieldType.Decimal))
        If mvarPrintDokRozlPow.GlobalConfig.QrCodeShow = CApp.YesNo.Yes Then
            FormulaFields.Add(New CReportFormulaField("QrCodeOpis", mvarPrintDokRozlPow.GlobalConfig.QrCodeOpis, CReportFormulaField.FieldType.Text))

            ' Codes are generated only when balances are printed; otherwise every QrCode stays
            ' NULL as returned by the query.
            If mvarPrintDokRozlPow.PrintSalda = CApp.YesNo.Yes Then

                Dim QrCodeString As String

                Dim tbSalda As DataTable = mvarDataSet.Tables("tbSalda")
                For Each row As DataRow In tbSalda.Rows
                    Try
                        ' Saldo is credit minus debit, so Ma 100 and Wn 250 give -150; only such
                        ' negative balances with a bank account number get a code, and zero or
                        ' positive balances get NULL.
                        If Not IsDBNull(row("Saldo")) And Not IsDBNull(row("NrRachunku")) Then
                            If row("Saldo") < 0 Then
                                ' An empty payment title is replaced by "Opłaty" in the row
                                ' itself, so the printed title and the one encoded in the QR code
                                ' match.
                                If row("TytulWplaty") = "" Then
                                    row("TytulWplaty") = "Opłaty"
                                End If
                                ' Payee NIP and name come from the current Ewidencja, while the
                                ' account number, amount and title come from the balance row, with
                                ' country code "PL".
                                QrCodeString = CApp.QrCodePayString(ObjApp.Ewidencja.Nip, row("NrRachunku"), row("Saldo"), ObjApp.Ewidencja.Nazwa, row("TytulWplaty"), "PL")
                                row("QrCode") = CApp.QrCodeBitmap(QrCodeString, 0, 2, CApp.EQrCodeErrorCorrection.L)
                            Else
                                row("QrCode") = DBNull.Value
                            End If
                        Else
                            row("QrCode") = DBNull.Value
                        End If
                    Catch ex As Exception
                        ' Any failure while reading the row or building the code only blanks that
                        ' row's QR code instead of aborting the whole report.
                        row("QrCode") = DBNull.Value
                    End Try
                Next
                ' Marks the QR and title edits as accepted so the table carries no pending changes
                ' into the report.
                tbSalda.AcceptChanges()
            Else

            End If
        End If

        Return mvarDataSet

    End Function

    ''' <summary>
    ''' Adds to the base tables a tbKonta and a tbSalda query chosen by record type: ledger tables
    ''' for Ksiegi, off-ledger tables otherwise. Both branches use the same table and column names
    ''' so one layout serves both.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCommand As CSqlCommand
        Dim lObjReportTable As CReportTable
        MyBase.PrepareReportTables()

        Select Case ObjApp.Ewidencja.TypEwidencji
            Case CEwidencja.eTypEwidencji.Ksiegi
                lObjSqlCommand = New CSqlCommand
                lObjReportTable = New CReportTable("tbKonta")

                ' The account number is the account's NrKontaValue joined to the payer's. The name
                ' is prefixed with the parent account name when it differs, for example parent
                ' "Rozrachunki" and child "Czynsz" give "Rozrachunki,  Czynsz"; with no parent, or
                ' an equal name, only the child name is used.
                lObjSqlCommand.Command = "SELECT DISTINCT tbPozycjeSlownikow.Id AS IdPlatnika, tbKonta.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, " &
                                         "LTRIM(CASE WHEN tbKonta_1.Nazwa IS NULL THEN tbKonta.Nazwa ELSE CASE WHEN tbKonta_1.Nazwa = tbKonta.Nazwa THEN tbKonta.Nazwa " &
                                         "ELSE tbKonta_1.Nazwa + ',  ' + tbKonta.Nazwa END END) AS NazwaKonta"

                lObjSqlCommand.From = "FROM  tbKonta INNER JOIN " &
                                      "tbSlowniki INNER JOIN tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika " &
                                      "LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.IdParent = tbKonta_1.Id"

                ' With PrintSalda off, the filter compares Typ with -1 instead of the owners type,
                ' so the table is still defined but is not built for owners.
                If mvarPrintDokRozlPow.PrintSalda = CApp.YesNo.Yes Then
                    lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                Else
                    lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & -1)
                End If

                lObjSqlCommand.WhereItems.Add("tbKonta.Rozrachunkowe = " & CApp.YesNo.Yes)
                ' When a single document is printed, accounts are limited to that document's
                ' payer.
                If Not IsNothing(mvarDokumentRozliczenia) Then lObjSqlCommand.WhereItems.Add("tbPozycjeSlownikow.Id = " & mvarDokumentRozliczenia.PlatnikLokalu.Platnik.Id)
                lObjSqlCommand.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"
                lObjReportTable.SqlCommand = lObjSqlCommand
                Tables.Add(lObjReportTable)

                lObjSqlCommand = New CSqlCommand
                lObjReportTable = New CReportTable("tbSalda")
                ' Saldo sums Ma minus Wn per payer, account, bank account and title, treating NULL
                ' amounts as 0; QrCode is an empty varbinary placeholder filled later in
                ' GetDataSet.
                lObjSqlCommand.Command = "SELECT DISTINCT Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty, SUM(ISNULL(Z.KwotaMa, 0) - ISNULL(Z.KwotaWn, 0)) AS Saldo, CAST(NULL AS varbinary(MAX)) AS QrCode"

                ' Because all joins are inner, an entry counts only if its payer has a bank
                ' account registered for the same account (IdKonta) and that bank account exists.
                lObjSqlCommand.From = "FROM tbZapisy Z INNER JOIN " &
                                      "tbDokumenty D ON Z.IdDokumentu = D.Id INNER JOIN " &
                                      "tbPozycjeSlownikow PS ON Z.IdPozycjiSlownika = PS.Id INNER JOIN " &
                                      "tbSlowniki SL ON PS.IdSlownika = SL.Id INNER JOIN " &
                                      "tbRachunkiBankowePozycjiSlownika RBPS ON RBPS.IdPozycjiSlownika = Z.IdPozycjiSlownika " &
                                      "AND RBPS.IdKonta = Z.IdKonta INNER JOIN " &
                                      "tbRachunkiBankowe RB ON RB.Id = RBPS.IdRachunkuBankowego"

                If mvarPrintDokRozlPow.PrintSalda = CApp.YesNo.Yes Then
                    lObjSqlCommand.WhereItems.Add("SL.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                Else
                    lObjSqlCommand.WhereItems.Add("SL.Typ = " & -1)
                End If

                ' Balances include every document dated up to the parameter built from DataSalda,
                ' so they are cumulative and not limited to the settlement period.
                lObjSqlCommand.WhereItems.Add("D.DataDokumentu <= @DataDokumentu")
                If Not IsNothing(mvarDokumentRozliczenia) Then lObjSqlCommand.WhereItems.Add("PS.Id = " & mvarDokumentRozliczenia.PlatnikLokalu.Platnik.Id)

                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokRozlPow.DataSalda)))

                lObjSqlCommand.GroupBy = "GROUP BY Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty"

                lObjSqlCommand.OrderBy = "ORDER BY Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty"

                lObjReportTable.SqlCommand = lObjSqlCommand
                Tables.Add(lObjReportTable)

            Case Else

                lObjSqlCommand = New CSqlCommand
                lObjReportTable = New CReportTable("tbKonta")

                ' Off-ledger accounts have no parent, so the name is used as is, and GROUP BY
                ' replaces DISTINCT to remove duplicates.
                lObjSqlCommand.Command = "SELECT tbPozycjeSlownikow.Id AS IdPlatnika, tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue AS NrKontaValue, " &
                                         "tbKontaPozaksiegowe.Nazwa AS NazwaKonta"

                lObjSqlCommand.From = "FROM  tbKontaPozaksiegowe INNER JOIN " &
                                      "tbSlowniki INNER JOIN tbPozycjeSlownikow ON tbSlowniki.Id = tbPozycjeSlownikow.IdSlownika ON tbKontaPozaksiegowe.IdSlownika = tbPozycjeSlownikow.IdSlownika"

                If mvarPrintDokRozlPow.PrintSalda = CApp.YesNo.Yes Then
                    lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                Else
                    lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & -1)
                End If

                lObjSqlCommand.WhereItems.Add("tbKontaPozaksiegowe.Rozrachunkowe = " & CApp.YesNo.Yes)
                If Not IsNothing(mvarDokumentRozliczenia) Then lObjSqlCommand.WhereItems.Add("tbPozycjeSlownikow.Id = " & mvarDokumentRozliczenia.PlatnikLokalu.Platnik.Id)
                lObjSqlCommand.GroupBy = "GROUP BY tbPozycjeSlownikow.Id, tbKontaPozaksiegowe.NrKontaValue + tbPozycjeSlownikow.NrKontaValue, tbKontaPozaksiegowe.Nazwa"
                lObjSqlCommand.OrderBy = "ORDER BY IdPlatnika, NrKontaValue"
                lObjReportTable.SqlCommand = lObjSqlCommand
                Tables.Add(lObjReportTable)

                lObjSqlCommand = New CSqlCommand
                lObjReportTable = New CReportTable("tbSalda")
                ' Off-ledger entries carry a single signed Kwota summed directly; SQL SUM skips
                ' NULL amounts, and a group whose amounts are all NULL yields NULL, which
                ' GetDataSet treats as no QR code.
                lObjSqlCommand.Command = "SELECT DISTINCT Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty, SUM(Z.Kwota) AS Saldo, CAST(NULL AS varbinary(MAX)) AS QrCode"

                lObjSqlCommand.From = "FROM  tbZapisyPozaksiegowe Z INNER JOIN " &
                                      "tbDokumentyPozaksiegowe D ON Z.IdDokumentu = D.Id INNER JOIN " &
                                      "tbPozycjeSlownikow PS ON Z.IdPozycjiSlownika = PS.Id INNER JOIN " &
                                      "tbSlowniki SL ON PS.IdSlownika = SL.Id INNER JOIN " &
                                      "tbRachunkiBankowePozycjiSlownika RBPS ON RBPS.IdPozycjiSlownika = Z.IdPozycjiSlownika " &
                                      "AND RBPS.IdKonta = Z.IdKonta INNER JOIN " &
                                      "tbRachunkiBankowe RB ON RB.Id = RBPS.IdRachunkuBankowego"

                If mvarPrintDokRozlPow.PrintSalda = CApp.YesNo.Yes Then
                    lObjSqlCommand.WhereItems.Add("SL.Typ = " & CSlownik.eTypSlownika.Wlasciciele)
                Else
                    lObjSqlCommand.WhereItems.Add("SL.Typ = " & -1)
                End If

                lObjSqlCommand.WhereItems.Add("D.DataDokumentu <= @DataDokumentu")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", PVMaxDate(mvarPrintDokRozlPow.DataSalda)))

                If Not IsNothing(mvarDokumentRozliczenia) Then lObjSqlCommand.WhereItems.Add("PS.Id = " & mvarDokumentRozliczenia.PlatnikLokalu.Platnik.Id)
                lObjSqlCommand.GroupBy = "GROUP BY Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty"
                lObjSqlCommand.OrderBy = "ORDER BY Z.IdPozycjiSlownika, Z.NrKontaValue, RBPS.NrRachunku, RB.TytulWplaty"
                lObjReportTable.SqlCommand = lObjSqlCommand
                Tables.Add(lObjReportTable)

        End Select

        'RACHUNKI BANKOWE STRON ROZLICZENIA
        lObjSqlCommand = New CSqlCommand
        ' Lists the bank accounts of the payers of every document in the settlement, or of just
        ' the one document, ordered by RB.Sort; this query does not depend on the record type.
        lObjSqlCommand.Command = "SELECT DISTINCT RBPLAT.IdPozycjiSlownika AS IdPozycjiSlownika, RB.NazwaBanku, RBPLAT.NrRachunku, RB.Nazwa, RB.Sort"
        lObjSqlCommand.From = "FROM tbDokumentyRozliczen DR INNER JOIN tbPlatnicyLokali PL ON DR.IdPlatnikaLokalu=PL.Id INNER JOIN tbRachunkiBankowePozycjiSlownika AS RBPLAT ON PL.IdPlatnika = RBPLAT.IdPozycjiSlownika INNER JOIN tbRachunkiBankowe AS RB ON RBPLAT.IdRachunkuBankowego = RB.Id"
        lObjSqlCommand.WhereItems.Add("DR.IdRozliczenia = " & mvarRozliczenie.Id)
        If Not IsNothing(mvarDokumentRozliczenia) Then lObjSqlCommand.WhereItems.Add("DR.Id = " & mvarDokumentRozliczenia.Id)
        lObjSqlCommand.OrderBy = "ORDER BY RB.Sort"
        lObjReportTable = New CReportTable("tbRachunkiBankowe")
        lObjReportTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjReportTable)

        ' A Tekst object with Id 0 or less adds no Tekst field at all, while a missing Tekst adds
        ' an empty one.
        If Not IsNothing(mvarPrintDokRozlPow.Tekst) Then
            If mvarPrintDokRozlPow.Tekst.Id > 0 Then FormulaFields.Add(New CReportFormulaField("Tekst", mvarPrintDokRozlPow.Tekst.Tresc))
        Else
            FormulaFields.Add(New CReportFormulaField("Tekst", ""))
        End If
        FormulaFields.Add(New CReportFormulaField("PrintSalda", mvarPrintDokRozlPow.PrintSalda, CReportFormulaField.FieldType.Decimal))
        ' The balance date goes to the layout as yyyy-MM-dd text; the other flags go as YesNo
        ' numbers.
        FormulaFields.Add(New CReportFormulaField("DataSaldaAsText", Format(mvarPrintDokRozlPow.DataSalda, "yyyy-MM-dd"), CReportFormulaField.FieldType.Text))
        FormulaFields.Add(New CReportFormulaField("PrintRaporty", mvarPrintDokRozlPow.PrintRaporty, CReportFormulaField.FieldType.Decimal))
        FormulaFields.Add(New CReportFormulaField("FirmaVat", mvarPrintDokRozlPow.GlobalConfig.FirmaVat, CReportFormulaField.FieldType.Decimal))

        AddTextField(eTextFieldsType.Licencja)
        AddTextField(eTextFieldsType.Wersja)
    End Sub

    ''' <summary>
    ''' In-memory schema for one row per CRaportRozliczenia; Suma is stored as Int16.
    ''' </summary>
    Private Function CreateTableRaportyRozliczen() As DataTable
        Dim lDataTable As DataTable
        lDataTable = New DataTable("tbRaportyRozliczen")


        lDataTable.Columns.Add("Id", GetType(Integer))
        lDataTable.Columns.Add("Sort", GetType(Integer))
        lDataTable.Columns.Add("Nazwa", GetType(String))
        lDataTable.Columns.Add("Suma", GetType(Int16))

        Return lDataTable
    End Function

    ''' <summary>
    ''' In-memory schema for report positions, one row for each pair of settlement document and
    ''' position; WrBezwzgledna is stored as Int16.
    ''' </summary>
    Private Function CreateTablePozycjeRaportowRozliczen() As DataTable
        Dim lDataTable As DataTable
        lDataTable = New DataTable("tbPozycjeRaportowRozliczen")

        lDataTable.Columns.Add("Id", GetType(Integer))
        lDataTable.Columns.Add("IdRaportuRozliczenia", GetType(Integer))
        lDataTable.Columns.Add("IdDokumentuRozliczenia", GetType(Integer))
        lDataTable.Columns.Add("Sort", GetType(Integer))
        lDataTable.Columns.Add("Nazwa", GetType(String))
        lDataTable.Columns.Add("OpisKwotyUjemnej", GetType(String))
        lDataTable.Columns.Add("OpisKwotyDodatniej", GetType(String))
        lDataTable.Columns.Add("Kwota", GetType(Decimal))
        lDataTable.Columns.Add("WrBezwzgledna", GetType(Int16))

        Return lDataTable
    End Function

    ''' <summary>
    ''' Copies each report into a row. No step changes the returned CRet, so it is always the fresh
    ''' instance.
    ''' </summary>
    Private Function FillTableRaportyRozliczen(lObjDataTable As DataTable, lObjRaporty As Collection) As CRet
        Dim mvarFillTable As New CRet
        Dim lDataRow As DataRow
        Dim mvarRaport As CRaportRozliczenia
        For Each mvarRaport In lObjRaporty
            lDataRow = lObjDataTable.NewRow()
            lDataRow("Id") = mvarRaport.Id
            lDataRow("Sort") = mvarRaport.Sort
            lDataRow("Nazwa") = mvarRaport.Nazwa
            lDataRow("Suma") = mvarRaport.Suma
            lObjDataTable.Rows.Add(lDataRow)
        Next
        lObjDataTable.AcceptChanges()
        Return mvarFillTable
    End Function

    ''' <summary>
    ''' Rows are produced per document, then per report, then per position. For example, 3 documents
    ''' and 2 reports of 4 positions each give 24 rows, or 8 when mvarDokumentRozliczenia limits the
    ''' run to one document.
    ''' </summary>
    Private Function FillTablePozycjeRaportowRozliczen(lObjDataTable As DataTable, lObjRaporty As Collection) As CRet
        Dim mvarFillTable As New CRet
        Dim lDataRow As DataRow
        Dim mvarRaport As CRaportRozliczenia
        Dim mvarDokRozl As CDokumentRozliczenia
        Dim mvarPozycja As CPozycjaRaportuRozliczenia
        For Each mvarDokRozl In mvarRozliczenie.Dokumenty
            If IsNothing(mvarDokumentRozliczenia) OrElse mvarDokumentRozliczenia.Id = mvarDokRozl.Id Then
                For Each mvarRaport In lObjRaporty
                    For Each mvarPozycja In mvarRaport.Pozycje
                        lDataRow = lObjDataTable.NewRow()
                        lDataRow("Id") = mvarPozycja.Id
                        lDataRow("IdRaportuRozliczenia") = mvarRaport.Id
                        lDataRow("IdDokumentuRozliczenia") = mvarDokRozl.Id
                        lDataRow("Sort") = mvarPozycja.Sort
                        lDataRow("Nazwa") = mvarPozycja.Nazwa
                        lDataRow("OpisKwotyUjemnej") = mvarPozycja.OpisKwotyUjemnej
                        lDataRow("OpisKwotyDodatniej") = mvarPozycja.OpisKwotyDodatniej
                        ' The same position object is recalculated for each document's payer, so
                        ' Kwota must be copied straight after Oblicz; on failure Kwota stays
                        ' DBNull. The CRet returned by the method is the one from the last Oblicz
                        ' call.
                        mvarFillTable = mvarPozycja.Oblicz(mvarDokRozl.PlatnikLokalu.Platnik.Id)
                        If mvarFillTable.BResult Then lDataRow("Kwota") = mvarPozycja.Kwota
                        lDataRow("WrBezwzgledna") = mvarPozycja.WrBezwzgledna
                        lObjDataTable.Rows.Add(lDataRow)
                    Next
                Next
            End If
        Next
        lObjDataTable.AcceptChanges()
        Return mvarFillTable
    End Function

End Class
