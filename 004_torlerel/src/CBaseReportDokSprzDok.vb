''' <summary>
''' Builds the data for printing sales documents: either the single document passed to the
''' constructor, or every document the filter selects. PrepareReportTables registers two queries,
''' tbDokumenty with document headers and tbPozycje with their lines, and adds the formula fields.
''' ReportDataSet reads Me.Tables, so it relies on PrepareReportTables having filled them. It loads
''' those tables through ObjApp.Db and appends an in-memory tbSlownie table that FillKwotySlownie
''' fills with one row per document. A given document takes precedence over the filter in every
''' WHERE clause and in Adresat. Without a document, the filter must be set, because each of the
''' three queries then calls its UpdateSqlCommand. Duplikat must be set before PrepareReportTables
''' runs, because that is when the Duplikat formula is fixed.
''' </summary>
Public Class CBaseReportDokSprzDok
    Inherits CBaseReport

    ''' <summary>
    ''' Narrows every query when no document is given; whenever it is set, its ToText also supplies
    ''' Kryteria.
    ''' </summary>
    Private mvarFiltr As CFiltrDokumentySprzedazy
    ''' <summary>
    ''' When set, each query is limited to this document's Id and Adresat returns its Kontrahent.
    ''' </summary>
    Private mvarDokument As CDokumentSprzedazy = Nothing
    Private mvarDuplikat As Boolean = False

    ''' <summary>
    ''' lObjFiltr may be Nothing only when lObjDokument is passed, since without a document every
    ''' query calls the filter.
    ''' </summary>
    Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrDokumentySprzedazy, Optional ByVal lObjDokument As CDokumentSprzedazy = Nothing)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr
        mvarDokument = lObjDokument
    End Sub

    Public Overrides Function Adresat() As CPozycjaSlownika
        ' With a single document the addressee is that document's Kontrahent; for a filtered list
        ' the base class decides.
        If Not IsNothing(mvarDokument) Then
            Return mvarDokument.Kontrahent
        Else
            Return MyBase.Adresat()
        End If
    End Function

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCommand As CSqlCommand
        Dim lObjTable As CReportTable

        lObjSqlCommand = New CSqlCommand
        lObjTable = New CReportTable("tbDokumenty")

        ' Two aliases of tbPozycjeSlownikow give separate name, address, Nip and Email columns:
        ' the ...Kontrahenta columns come from IdKontrahenta and the ...Odbiorcy columns from
        ' IdOdbiorcy.
        lObjSqlCommand.Command = "SELECT tbDokumentySprzedazy.Id, tbDokumentySprzedazy.OwnerId, tbDokumentySprzedazy.IdOkresu, tbDokumentySprzedazy.RokMiesiac, tbDokumentySprzedazy.NrKolejny, " &
            "tbDokumentySprzedazy.DataDokumentu, tbDokumentySprzedazy.NrDokumentu, tbDokumentySprzedazy.Tresc, tbDokumentySprzedazy.Ksiegi, tbDokumentySprzedazy.IdRodzajuDokumentu, " &
            "tbRodzajeDokumentowSprzedazy.Symbol AS SymbolRodzajuDokumentu, tbRodzajeDokumentowSprzedazy.Sort AS SortRodzajuDokumentu, tbRodzajeDokumentowSprzedazy.Nazwa AS NazwaRodzajuDokumentu, " &
            "tbDokumentySprzedazy.WrNetto, tbDokumentySprzedazy.WrVat, tbDokumentySprzedazy.WrBrutto, tbDokumentySprzedazy.VatOd, tbDokumentySprzedazy.DataZdarzenia, tbDokumentySprzedazy.TerminPlatnosci, " &
            "tbDokumentySprzedazy.IdSposobuZaplaty, tbSposobyZaplaty.Nazwa AS NazwaSposobuZaplaty, tbDokumentySprzedazy.NrRachunkuBankowego, tbDokumentySprzedazy.Fiskalny, tbDokumentySprzedazy.Zatwierdzony, tbDokumentySprzedazy.IdMagazynu, " &
            "tbMagazyny.Symbol AS SymbolMagazynu, tbMagazyny.Sort AS SortMagazynu,tbMagazyny.Nazwa AS NazwaMagazynu, " &
            "tbDokumentySprzedazy.IdKontrahenta, tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbPozycjeSlownikow.Miejscowosc AS MiejscowoscKontrahenta, " &
            "tbPozycjeSlownikow.Ulica AS UlicaKontrahenta, tbPozycjeSlownikow.Poczta AS PocztaKontrahenta, tbPozycjeSlownikow.Nip AS NipKontrahenta, " &
            "tbPozycjeSlownikow.Email AS EmailKontrahenta, tbDokumentySprzedazy.IdOdbiorcy, tbPozycjeSlownikow_1.Nazwa AS NazwaOdbiorcy, tbPozycjeSlownikow_1.Miejscowosc AS MiejscowoscOdbiorcy, " &
            "tbPozycjeSlownikow_1.Ulica AS UlicaOdbiorcy, tbPozycjeSlownikow_1.Poczta AS PocztaOdbiorcy, tbPozycjeSlownikow_1.Nip AS NipOdbiorcy, tbPozycjeSlownikow_1.Email AS EmailOdbiorcy, " &
            "tbDokumentySprzedazy.Mpp, tbDokumentySprzedazy.KsefNumber"
        ' The inner joins drop any document without a matching kind, payment method or warehouse
        ' row. The left joins keep documents that have no Kontrahent or Odbiorcy, leaving those
        ' columns NULL.
        lObjSqlCommand.From = "FROM  tbDokumentySprzedazy INNER JOIN " &
  "tbRodzajeDokumentowSprzedazy ON tbDokumentySprzedazy.IdRodzajuDokumentu = tbRodzajeDokumentowSprzedazy.Id INNER JOIN " &
  "tbSposobyZaplaty ON tbDokumentySprzedazy.IdSposobuZaplaty = tbSposobyZaplaty.Id INNER JOIN " &
  "tbMagazyny ON tbDokumentySprzedazy.IdMagazynu = tbMagazyny.Id LEFT OUTER JOIN " &
  "tbPozycjeSlownikow AS tbPozycjeSlownikow_1 ON tbDokumentySprzedazy.IdOdbiorcy = tbPozycjeSlownikow_1.Id LEFT OUTER JOIN " &
  "tbPozycjeSlownikow ON tbDokumentySprzedazy.IdKontrahenta = tbPozycjeSlownikow.Id"
        ' Sorts by month, then by the kind's Sort value and Id, then by the running number within
        ' the kind.
        lObjSqlCommand.OrderBy = "ORDER BY tbDokumentySprzedazy.RokMiesiac, tbRodzajeDokumentowSprzedazy.Sort, tbDokumentySprzedazy.IdRodzajuDokumentu, tbDokumentySprzedazy.NrKolejny"

        ' The same choice is made in all three queries, so tbDokumenty, tbPozycje and tbSlownie
        ' cover the same set of documents.
        If Not IsNothing(mvarDokument) Then
            lObjSqlCommand.WhereItems.Add("tbDokumentySprzedazy.Id = " & mvarDokument.Id)
        Else
            mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
        End If

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        lObjSqlCommand = New CSqlCommand
        lObjTable = New CReportTable("tbPozycje")

        ' Each line row also carries header keys and dates, so the report can group or filter
        ' lines without joining back to tbDokumenty.
        lObjSqlCommand.Command = "SELECT tbDokumentySprzedazy.IdMagazynu, tbDokumentySprzedazy.IdRodzajuDokumentu, tbDokumentySprzedazy.IdSposobuZaplaty, " &
            "tbDokumentySprzedazy.IdKontrahenta, tbDokumentySprzedazy.IdOdbiorcy, tbDokumentySprzedazy.IdOkresu, tbDokumentySprzedazy.RokMiesiac, tbDokumentySprzedazy.DataDokumentu, " &
            "tbDokumentySprzedazy.Ksiegi, tbPozycjeDokumentowSprzedazy.Id AS IdPozycjiDokumentu, tbPozycjeDokumentowSprzedazy.IdDokumentuSprzedazy, tbPozycjeDokumentowSprzedazy.IdTowaru, tbTowary.Nazwa AS NazwaTowaru, " &
            "tbTowary.Opis AS OpisTowaru, tbTowary.Sort AS SortTowaru, tbTowary.ObslugaMagazynu, tbTowary.IdGrupyTowarow, tbTowary.Pkwiu, tbTowary.OpisDod AS OpisDodTowaru, " &
            "tbTowary.Waga AS WagaTowaru, tbTowary.Precyzja, tbPozycjeDokumentowSprzedazy.Ilosc, tbPozycjeDokumentowSprzedazy.IdJm, tbJm.Nazwa AS NazwaJm, " &
            "tbPozycjeDokumentowSprzedazy.CenaNetto, tbPozycjeDokumentowSprzedazy.CenaBrutto, tbPozycjeDokumentowSprzedazy.IdStawkiVat, tbStawkiVat.Nazwa AS NazwaStawkiVat, " &
            "tbStawkiVat.Stawka AS StawkaStawkiVat, tbPozycjeDokumentowSprzedazy.WrNetto, tbPozycjeDokumentowSprzedazy.WrVat, tbPozycjeDokumentowSprzedazy.WrBrutto"
        ' The line tables are inner-joined first and then right-joined to tbDokumentySprzedazy. A
        ' document with no lines therefore still yields one row whose line columns are NULL, while
        ' a line missing its Towar, Jm or StawkaVat row is dropped.
        lObjSqlCommand.From = "FROM  tbPozycjeDokumentowSprzedazy INNER JOIN " &
  "tbTowary ON tbPozycjeDokumentowSprzedazy.IdTowaru = tbTowary.Id INNER JOIN " &
  "tbJm ON tbPozycjeDokumentowSprzedazy.IdJm = tbJm.Id INNER JOIN " &
  "tbStawkiVat ON tbPozycjeDokumentowSprzedazy.IdStawkiVat = tbStawkiVat.Id RIGHT OUTER JOIN " &
  "tbDokumentySprzedazy ON tbPozycjeDokumentowSprzedazy.IdDokumentuSprzedazy = tbDokumentySprzedazy.Id"
        If Not IsNothing(mvarDokument) Then
            lObjSqlCommand.WhereItems.Add("tbDokumentySprzedazy.Id = " & mvarDokument.Id)
        Else
            mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
        End If

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        ' The field is added in both branches, so the report always finds a Duplikat formula: text
        ' with today's date in yyyy-MM-dd form, or an empty string.
        If Me.Duplikat Then
            Me.FormulaFields.Add(New CReportFormulaField("Duplikat", "Duplikat z dnia: " & Format(Now, "yyyy-MM-dd")))
        Else
            Me.FormulaFields.Add(New CReportFormulaField("Duplikat", ""))
        End If

        ' Standard fields supplied by the base class; the Tytul and Kryteria fields draw on the
        ' overrides below.
        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Nip)
        Me.AddFormulaFields(eFieldsType.Miejscowosc)
        Me.AddFormulaFields(eFieldsType.UserName)
        Me.AddFormulaFields(eFieldsType.Kryteria)
        Me.AddFormulaFields(eFieldsType.Tytul)
    End Sub

    Protected Overrides ReadOnly Property ReportDataSet As DataSet
        Get
            Dim lObjDataSet As DataSet
            Dim lIntKey As Integer = 0

            ' Loads every table registered by PrepareReportTables; each read of this property
            ' queries the database again.
            lObjDataSet = ObjApp.Db.CreateDataSet(Me.Tables)

            Dim lObjDataTable As DataTable
            ' Built in memory rather than by SQL, because each value is computed in code by
            ' PVSlownie; rows link to tbDokumenty through IdDokumentu.
            lObjDataTable = New DataTable("tbSlownie")
            lObjDataTable.Columns.Add("IdDokumentu", New Integer().GetType())
            lObjDataTable.Columns.Add("KwotaSlownie", GetType(String))

            Call FillKwotySlownie(lObjDataTable)

            lObjDataSet.Tables.Add(lObjDataTable)

            Return lObjDataSet
        End Get
    End Property

    ''' <summary>
    ''' Repeats the FROM clause of tbDokumenty and applies the same document or filter condition, so
    ''' each header row gets exactly one tbSlownie row with the same Id. Filter conditions that
    ''' refer to the joined tables still resolve here. The returned CRet is created fresh and
    ''' carries nothing set in this method.
    ''' </summary>
    Private Function FillKwotySlownie(ByVal lObjDataTable As DataTable) As CRet
        Dim lObjSqlCommand As CSqlCommand = Nothing
        Dim lObjDataTableTmp As DataTable = Nothing
        Dim lObjRow As DataRow = Nothing
        Dim lObjNewRow As DataRow = Nothing
        Dim lStrKwotaSlownie As String = ""

        lObjSqlCommand = New CSqlCommand
        lObjSqlCommand.Command = "SELECT tbDokumentySprzedazy.Id As Id, tbDokumentySprzedazy.WrBrutto"
        lObjSqlCommand.From = "FROM  tbDokumentySprzedazy INNER JOIN " &
    "tbRodzajeDokumentowSprzedazy ON tbDokumentySprzedazy.IdRodzajuDokumentu = tbRodzajeDokumentowSprzedazy.Id INNER JOIN " &
    "tbSposobyZaplaty ON tbDokumentySprzedazy.IdSposobuZaplaty = tbSposobyZaplaty.Id INNER JOIN " &
    "tbMagazyny ON tbDokumentySprzedazy.IdMagazynu = tbMagazyny.Id LEFT OUTER JOIN " &
    "tbPozycjeSlownikow AS tbPozycjeSlownikow_1 ON tbDokumentySprzedazy.IdOdbiorcy = tbPozycjeSlownikow_1.Id LEFT OUTER JOIN " &
    "tbPozycjeSlownikow ON tbDokumentySprzedazy.IdKontrahenta = tbPozycjeSlownikow.Id"
        If Not IsNothing(mvarDokument) Then
            lObjSqlCommand.WhereItems.Add("tbDokumentySprzedazy.Id = " & mvarDokument.Id)
        Else
            mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
        End If

        lObjDataTableTmp = ObjApp.Db.GetDataTable(lObjSqlCommand)
        For Each lObjRow In lObjDataTableTmp.Rows
            ' The text is whatever PVSlownie returns for the gross value; a NULL WrBrutto makes
            ' CDec throw and stops the fill.
            lStrKwotaSlownie = PVSlownie(CDec(lObjRow("WrBrutto")))
            lObjNewRow = lObjDataTable.NewRow()
            lObjNewRow("IdDokumentu") = lObjRow("Id")
            lObjNewRow("KwotaSlownie") = lStrKwotaSlownie
            lObjDataTable.Rows.Add(lObjNewRow)
        Next

        Return New CRet
    End Function

    ''' <summary>
    ''' Read by PrepareReportTables, so changes after the tables are prepared have no effect on the
    ''' Duplikat formula.
    ''' </summary>
    Public Property Duplikat As Boolean
        Get
            Return mvarDuplikat
        End Get
        Set(value As Boolean)
            mvarDuplikat = value
        End Set
    End Property

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            ' Uses the filter text even when a single document is printed, as long as a filter was
            ' passed.
            If Not IsNothing(mvarFiltr) Then
                Return mvarFiltr.ToText()
            Else
                Return ""
            End If
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
