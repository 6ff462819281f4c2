''' <summary>
''' Builds the data set for printing rent documents and their positions, bank accounts and texts,
''' with optional payment QR codes. PrepareReportTables defines the queries and formula fields. Each
''' document-scoped query is narrowed to one document's Id when a document was given, or else by the
''' filter. ReportDataSet runs the queries and fills each document's amount-in-words column.
''' GetDataSet takes the base result and, when QR codes are enabled in the global config, fills a
''' bitmap per bank-account row. Duplikat is read inside PrepareReportTables, so it has to be set
''' before the tables are prepared.
''' </summary>
Public MustInherit Class CBaseReportDokCzPowFvRach
    Inherits CBaseReport

    ''' <summary>
    ''' Narrows the queries when no single document is given; Kryteria also reads it, so it must not
    ''' be Nothing when the report criteria are asked for.
    ''' </summary>
    Private mvarFiltr As CFiltrDokumentyCzynszowe
    ''' <summary>
    ''' When set, each document-scoped query is limited to this document's Id and the filter is not
    ''' used for it.
    ''' </summary>
    Private mvarDokument As CDokumentCzynszowy = Nothing
    Private mvarDuplikat As Boolean = False
    Protected mvarGlobalConfig As CGlobalConfig
    ''' <summary>
    ''' With lObjDokument left as Nothing, lObjFiltr is the only thing narrowing the document,
    ''' position and bank-account queries.
    ''' </summary>
    Public Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lGlobakConfig As CGlobalConfig, Optional ByVal lObjDokument As CDokumentCzynszowy = Nothing)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr
        mvarDokument = lObjDokument
        mvarGlobalConfig = lGlobakConfig
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjReportTable As CReportTable
        Dim lCmd As CSqlCommand

        ' tbDokumenty 
        lCmd = New CSqlCommand
        lObjReportTable = New CReportTable("tbDokumenty")
        ' SlowniePV is selected as an empty string only to reserve the column; ReportDataSet
        ' writes the gross amount in words into it.
        lCmd.Command = "SELECT DC.Id, DC.OwnerId, DC.IdOkresu, OKR.RokMiesiac, DC.IdTypuDokumentu, TDC.Symbol AS SymbolTypuDokumentu, TDC.Nazwa AS NazwaTypuDokumentu, TDC.Dopisek AS DopisekTypuDokumentu, DC.NrKolejny, DC.DataDokumentu, DC.DataZdarzenia, DC.NrDokumentu, DC.Tresc, DC.TerminPlatnosci, DC.IdSposobuZaplaty, SPZAP.Nazwa AS NazwaSposobuZaplaty, DC.DataOd, DC.DataDo, DC.IdTekstu, DC.IdLokalu, LOK.NrLokalu, LOK.IdTypuLokalu, TLOK.Nazwa AS NazwaTypuLokalu, LOK.IdBudynku, BUD.Nazwa AS NazwaBudynku, BUD.Ulica AS UlicaBudynku, BUD.Poczta AS PocztaBudynku, BUD.IdOsiedla, OS.Nazwa AS NazwaOsiedla, BUD.IdNieruchomosci, NIER.Nazwa AS NazwaNieruchomosci, DC.IdPlatnika, PLAT.Nazwa AS NazwaPlatnika, PLAT.Miejscowosc AS MiejscowoscPlatnika, " & _
            "PLAT.Ulica AS UlicaPlatnika, PLAT.Poczta AS PocztaPlatnika, PLAT.Nip AS NipPlatnika, PLAT.Vat AS VatPlatnika, DC.IdWlasciciela, WL.Nazwa AS  NazwaWlasciciela, WL.Miejscowosc AS MiejscowoscWlasciciela, WL.Ulica AS UlicaWlasciciela, WL.Poczta AS PocztaWlasciciela, WL.Nip AS NipWlasciciela, WL.Vat AS VatWlasciciela, DC.IdOdbiorcy, POZSL.Nazwa AS NazwaOdbiorcy, POZSL.Miejscowosc AS MiejscowoscOdbiorcy, POZSL.Ulica AS UlicaOdbiorcy, POZSL.Poczta AS PocztaOdbiorcy, POZSL.Nip AS NipOdbiorcy, POZSL.Vat AS VatOdbiorcy, DC.VatOd, DC.Mpp, DC.WrNetto AS WrNetto, DC.WrVat AS WrVat, DC.WrBrutto AS WrBrutto, '' AS SlowniePV, DC.KsefNumber "
        ' Inner joins drop a document that lacks any required lookup row (type, premises,
        ' building, estate, property, payer, owner, period); recipient and payment method are
        ' outer-joined, so documents without them still appear.
        lCmd.From = "FROM  tbDokumentyCzynszowe AS DC INNER JOIN tbTypyDokumentowCzynszowych AS TDC ON DC.IdTypuDokumentu = TDC.Id INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id INNER JOIN tbTypyLokali AS TLOK ON LOK.IdTypuLokalu = TLOK.Id INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id INNER JOIN tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id LEFT OUTER JOIN tbPozycjeSlownikow AS POZSL ON DC.IdOdbiorcy = POZSL.Id LEFT OUTER JOIN tbSposobyZaplaty AS SPZAP ON DC.IdSposobuZaplaty = SPZAP.Id"
        If Not IsNothing(mvarDokument) Then
            lCmd.WhereItems.Add("DC.Id = " & mvarDokument.Id)
        Else
            mvarFiltr.UpdateSqlCommand(lCmd)
        End If
        lObjReportTable.SqlCommand = lCmd
        Tables.Add(lObjReportTable)

        ' tbPozycje 
        lCmd = New CSqlCommand
        lObjReportTable = New CReportTable("tbPozycje")
        lCmd.Command = "SELECT PD.Id, PD.IdDokumentuCzynszowego, PD.IdSkladnika, SKL.Sort AS SortSkladnika, SKL.Nazwa AS NazwaSkladnika, SKL.Pkwiu, SKL.IdZestawuSkladnikow, ZESTSKL.Nazwa AS NazwaZestawuSkladnikow, ZESTSKL.Sort AS SortZestawuSkladnikow, PD.Ilosc, PD.IdJm, JM.Nazwa AS NazwaJm, PD.CenaNetto, PD.CenaBrutto, PD.IdStawkiVat, STVAT.Nazwa AS NazwaStawkiVat, STVAT.Stawka, PD.WrNetto, PD.WrVat, PD.WrBrutto, SKL.OpisDod, DC.OwnerId, DC.IdOkresu, OKR.RokMiesiac, DC.IdTypuDokumentu, DC.IdLokalu, DC.IdPlatnika, DC.IdWlasciciela, DC.DataDokumentu, DC.Ksiegi, LOK.IdBudynku, LOK.IdTypuLokalu, BUD.IdOsiedla, BUD.IdNieruchomosci, PLAT.EmailSendOplaty AS EmailSendOplatyPlatnik, WL.EmailSendOplaty AS EmailSendOplatyWlasciciel"
        ' The positions block is joined as a nested group and then outer-joined to the document,
        ' so a position appears only with its component, set, unit and VAT rate all present.
        lCmd.From = "FROM  tbOkresy AS OKR INNER JOIN tbDokumentyCzynszowe AS DC ON OKR.Id = DC.IdOkresu INNER JOIN tbTypyDokumentowCzynszowych TDC ON DC.IdTypuDokumentu = TDC.Id INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id " & _
                    "LEFT OUTER JOIN tbPozycjeDokumentowCzynszowych AS PD INNER JOIN tbSkladniki AS SKL ON PD.IdSkladnika = SKL.Id INNER JOIN tbZestawySkladnikow AS ZESTSKL ON SKL.IdZestawuSkladnikow = ZESTSKL.Id INNER JOIN tbJm AS JM ON PD.IdJm = JM.Id INNER JOIN tbStawkiVat AS STVAT ON PD.IdStawkiVat = STVAT.Id ON DC.Id = PD.IdDokumentuCzynszowego"
        If Not IsNothing(mvarDokument) Then
            lCmd.WhereItems.Add("PD.IdDokumentuCzynszowego = " & mvarDokument.Id)
        Else
            mvarFiltr.UpdateSqlCommand(lCmd)
        End If
        lObjReportTable.SqlCommand = lCmd
        Tables.Add(lObjReportTable)

        ' qrcodes 
        FormulaFields.Add(New CReportFormulaField("QrCodeShow", MdlMain.ObjApp.Config.QrCodeShow, CReportFormulaField.FieldType.Decimal))


        ' tbRachunkiBankowe 
        lCmd = New CSqlCommand
        lObjReportTable = New CReportTable("tbRachunkiBankowe")
        ' WrBruttoNaRach sums only the positions routed to each bank account, e.g. positions of
        ' 100 and 50 where only the first component's debit account matches account A give A a row
        ' with 100. QrCode is an empty varbinary column for GetDataSet to fill.
        lCmd.Command = "SELECT DISTINCT DC.Id AS IdDokumentu, K.Nazwa AS NazwaKonta, RBPS.NrRachunku, RB.Sort AS SortRb, RB.NazwaBanku, RB.Nazwa AS NazwaRachunku, DC.NrDokumentu + ', ' + RB.TytulWplaty AS TytulWplaty, DC.WrBrutto AS WrBruttoDok, SUM(PDC.WrBrutto) AS WrBruttoNaRach, CAST(NULL AS varbinary(MAX)) AS QrCode"
        lCmd.From = "FROM  tbDokumentyCzynszowe AS DC INNER JOIN tbTypyDokumentowCzynszowych AS TDC ON DC.IdTypuDokumentu = TDC.Id "
        lCmd.From += " INNER JOIN tbPozycjeDokumentowCzynszowych PDC ON DC.Id = PDC.IdDokumentuCzynszowego "
        lCmd.From += " INNER JOIN tbSkladniki SKL ON PDC.IdSkladnika = SKL.Id "
        lCmd.From += " INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id "
        lCmd.From += " INNER JOIN tbTypyLokali AS TLOK ON LOK.IdTypuLokalu = TLOK.Id "
        lCmd.From += " INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id "
        lCmd.From += " INNER JOIN tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id "
        lCmd.From += " INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id "
        lCmd.From += " INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id "
        lCmd.From += " INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id "
        lCmd.From += " INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id "
        ' A position counts only if its component has a posting rule for the document's building.
        lCmd.From += " INNER JOIN tbDekretySkladnikow DS ON DS.IdBudynku = BUD.Id AND PDC.IdSkladnika = DS.IdSkladnika "
        lCmd.From += " INNER JOIN tbRachunkiBankowePozycjiSlownika RBPS ON DC.IdPlatnika = RBPS.IdPozycjiSlownika "
        lCmd.From += " INNER JOIN tbRachunkiBankowe RB ON RB.Id = RBPS.IdRachunkuBankowego "
        ' This condition ties each position to the payer's bank account whose ledger account
        ' number equals the posting rule's debit account.
        lCmd.From += " INNER JOIN tbKonta K ON RBPS.IdKonta = K.Id AND DS.NrKontaWn = K.NrKonta "
        lCmd.From += " LEFT OUTER JOIN tbPozycjeSlownikow AS POZSL ON DC.IdOdbiorcy = POZSL.Id "
        lCmd.From += " LEFT OUTER JOIN tbSposobyZaplaty AS SPZAP ON DC.IdSposobuZaplaty = SPZAP.Id "
        ' Every selected non-aggregate expression is grouped, so one row results per document and
        ' bank account.
        lCmd.GroupBy = "GROUP BY DC.Id, K.Nazwa, RBPS.NrRachunku, RB.Sort, RB.NazwaBanku, RB.Nazwa, DC.NrDokumentu + ', ' + RB.TytulWplaty, DC.WrBrutto"
        lCmd.OrderBy = "ORDER BY DC.ID, RB.Sort"
        If Not IsNothing(mvarDokument) Then
            lCmd.WhereItems.Add("DC.Id = " & mvarDokument.Id)
        Else
            mvarFiltr.UpdateSqlCommand(lCmd)
        End If
        lObjReportTable.SqlCommand = lCmd
        Tables.Add(lObjReportTable)

        ' tbTeksty 
        lCmd = New CSqlCommand
        lObjReportTable = New CReportTable("tbTeksty")
        ' Texts are loaded unfiltered; the report matches them to a document through IdTekstu.
        lCmd.Command = "SELECT Id, Tresc"
        lCmd.From = "FROM tbTeksty"
        lObjReportTable.SqlCommand = lCmd
        Tables.Add(lObjReportTable)

        ' tbOsiedla
        Tables.Add(GetDefaultReportTable("tbOsiedla", ""))
        ' tbBudynki
        Tables.Add(GetDefaultReportTable("tbBudynki", ""))

        FormulaFields.Add(New CReportFormulaField("FirmaVat", mvarGlobalConfig.FirmaVat, CReportFormulaField.FieldType.Decimal))

        ' The caption carries today's date, e.g. "Duplikat z dnia: " followed by the date as
        ' yyyy-MM-dd; a non-duplicate gets an empty field so the name always exists.
        If (Duplikat) Then
            FormulaFields.Add(New CReportFormulaField("Duplikat", "Duplikat z dnia: " & Format(Now.Date, "yyyy-MM-dd")))
        Else
            FormulaFields.Add(New CReportFormulaField("Duplikat", ""))
        End If

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Nip)
        AddFormulaFields(eFieldsType.Miejscowosc)
        AddFormulaFields(eFieldsType.UserName)

        AddTextField(eTextFieldsType.Licencja)
        AddTextField(eTextFieldsType.Wersja)

    End Sub

    Protected Overrides ReadOnly Property ReportDataSet() As System.Data.DataSet
        Get
            Dim lDs As DataSet
            Dim lDr As DataRow
            Dim lnCnt As Integer = 0

            ' The data set holds one table per CReportTable registered in PrepareReportTables,
            ' under the same names.
            lDs = MdlMain.ObjApp.Db.CreateDataSet(Tables)

            With lDs.Tables("tbDokumenty")
                For Each lDr In .Rows
                    ' Converts the document's gross amount into words for the empty placeholder
                    ' column; AcceptChanges then marks the edited rows unchanged.
                    lDr.Item("SlowniePV") = mdlPvFunctions.PVSlownie(lDr.Item("WrBrutto"))
                Next
                .AcceptChanges()
            End With

            Return lDs
        End Get
    End Property

    Public Overrides Function GetDataSet() As System.Data.DataSet


        Dim lDs As DataSet
        Dim lDt As DataTable
        Dim lDr As DataRow

        'Wypelniam jako pierwsze pierwsze 
        lDs = MyBase.GetDataSet()


        'wyliczam kuper, i wrzucam do tabeli
        If mvarGlobalConfig.QrCodeShow = CApp.YesNo.Yes Then
            ' The QR description field is registered only when codes are shown.
            FormulaFields.Add(New CReportFormulaField("QrCodeOpis", mvarGlobalConfig.QrCodeOpis, CReportFormulaField.FieldType.Text))

            Dim lStrString As String
            lDt = lDs.Tables("tbRachunkiBankowe")

            For Each lDr In lDt.Rows()
                Try
                    ' The two null checks are joined with And, and AndAlso then skips the amount
                    ' test unless both are non-null; rows with a zero or negative amount get no
                    ' code.
                    If Not IsDBNull(lDr("WrBruttoNaRach")) And Not IsDBNull(lDr("NrRachunku")) AndAlso lDr("WrBruttoNaRach") > 0 Then
                        ' The payment string combines the company's NIP and name from the records
                        ' with this row's account number, amount and transfer title, and the
                        ' country "PL".
                        lStrString = CApp.QrCodePayString(MdlMain.ObjApp.Ewidencja.Nip, lDr("NrRachunku"), lDr("WrBruttoNaRach"), MdlMain.ObjApp.Ewidencja.Nazwa, lDr("TytulWplaty"), "PL")
                        lDr("QrCode") = CApp.QrCodeBitmap(lStrString, 0, 2, CApp.EQrCodeErrorCorrection.L)
                    Else
                        lDr("QrCode") = DBNull.Value
                    End If
                Catch ex As Exception
                    lDr("QrCode") = DBNull.Value
                End Try
            Next
            ' Marks the QR edits as unchanged.
            lDt.AcceptChanges()

        End If
        Return lDs
    End Function
    Public Property Duplikat As Boolean
        Get
            Return mvarDuplikat

        End Get
        Set(value As Boolean)
            mvarDuplikat = value
        End Set
    End Property

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            ' The printout carries no report title.
            Return ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' Reads the filter text even when a single document was given, so a filter object is
            ' needed in that case as well.
            Return mvarFiltr.ToText()
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function
End Class
