''' <summary>
''' Base for reports of a single fixed-asset document, loaded as one row by its Id.
''' </summary>
Public Class CBaseReportDokumentST
    Inherits CBaseReport

    ''' <summary>
    ''' The document whose report is built; only its Id is read, when PrepareReportTables runs
    ''' rather than at construction, so a document passed as Nothing only fails at that point.
    ''' </summary>
    Protected mvarDokumentST As CDokumentST

    ''' <summary>
    ''' Hands the report name to the base report and keeps the document; no query is built here.
    ''' </summary>
    Public Sub New(lReportName As String, lDokumentST As CDokumentST)
        MyBase.New(lReportName)
        mvarDokumentST = lDokumentST
    End Sub

    ''' <summary>
    ''' Builds a single report table, tbMainTable, whose command selects the document with its
    ''' asset, dictionary and period data, filtered by the document's Id, then adds the three groups
    ''' of formula fields after the table is registered.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
        Dim lSqlCommand As CSqlCommand
        Dim lReportTable As CReportTable

        lSqlCommand = New CSqlCommand
        lReportTable = New CReportTable("tbMainTable")
        ' Several joined tables have columns named Nazwa, Sort, Rola or Id, so each is given an
        ' alias (for example OKR.Nazwa becomes NazwaOkresu and ST.Nazwa becomes NazwaST); without
        ' the aliases the result would hold duplicate column names. The select list stops without
        ' a trailing comma because the FROM clause is kept in a separate property of the command.
        lSqlCommand.Command = "SELECT " &
                              "DST.Id AS IdDokumentu, " &
                              "DST.DataDokumentu, " &
                              "DST.DataZdarzenia, " &
                              "DST.NrDokumentu, " &
                              "DST.NrKolejny, " &
                              "DST.WrDokumentu AS WrDokumentu, " &
                              "DST.IdOkresu," &
                              "OKR.Nazwa AS NazwaOkresu, " &
                              "DST.IdRodzajuDokumentuST, " &
                              "RDST.Sort AS SortRodzajuDokumentuST," &
                              "RDST.Symbol AS SymbolRodzajuDokumentuST," &
                              "RDST.Nazwa AS NazwaRodzajuDokumentuST, " &
                              "DST.IdMiejscaUzytkowania, " &
                              "MUST.Sort AS SortMiejscaUzytkowania, " &
                              "MUST.Nazwa AS NazwaMiejscaUzytkowania, " &
                              "DST.IdPrzyczynyLikwidacji, " &
                              "PLST.Sort AS SortPrzyczynyLikwidacji, " &
                              "PLST.Nazwa AS NazwaPrzyczynyLikwidacji, " &
                              "DST.IdSrodkaTrwalego, " &
                              "ST.Aktywny AS AktywnyST, " &
                              "ST.AmortGenerujNKUP, " &
                              "ST.AmortPodIRach, " &
                              "ST.Czestotliwosc, " &
                              "ST.DataNabycia, " &
                              "ST.DataPrzDoUzytk, " &
                              "ST.DataRozpAmort, " &
                              "ST.Likwidacja, " &
                              "ST.Nazwa AS NazwaST, " &
                              "ST.NrDokNabycia, " &
                              "ST.NrDokumentuOT, " &
                              "ST.NrFabryczny, " &
                              "ST.NrInwentarzowy, " &
                              "ST.Opis AS OpisST, " &
                              "ST.Rodzaj AS RodzajST, " &
                              "ST.StawkaKSTPodKwota, " &
                              "ST.StawkaKSTPodProc, " &
                              "ST.StawkaPodKwota, " &
                              "ST.StawkaPodProc, " &
                              "ST.StawkaRachKwota, " &
                              "ST.StawkaRachProc, " &
                              "ST.StawkaWsp, " &
                              "ST.SymbolKST, " &
                              "ST.ZmianaKST, " &
                              "ST.IdMetodyAmortyzacji, " &
                              "MAST.Sort AS SortMetodyAmortyzacji, " &
                              "MAST.Nazwa AS NazwaMetodyAmortyzacji, " &
                              "MAST.Rola AS RolaMetodyAmortyzacji, " &
                              "ST.IdSposobuNabycia, " &
                              "SNST.Sort AS SortSposobuNabycia, " &
                              "SNST.Nazwa AS NazwaSposobuNabycia, " &
                              "SNST.Rola AS RolaSposobuNabycia, " &
                              "ST.IdDostawcy, " &
                              "PS.Nazwa AS NazwaDostawcy, " &
                              "PS.Ulica AS UlicaDostawcy, " &
                              "PS.Poczta AS PocztaDostawcy, " &
                              "GST.Sort AS SortGrupyST, " &
                              "GST.Id AS IdGrupyST, " &
                              "GST.Nazwa AS NazwaGrupyST, " &
                              "PST.Sort AS SortPodgrupyST, " &
                              "PST.Id AS IdPodgrupyST, " &
                              "PST.Nazwa AS NazwaPodgrupyST"

        ' The inner joins need an existing acquisition method, depreciation method, supplier,
        ' document kind, period, subgroup and group, or no row comes back. Place of use and
        ' liquidation reason may be missing, and their columns are then null.
        lSqlCommand.From = "FROM tbDokumentyST DST " &
                            "INNER JOIN tbSrodkiTrwale ST ON DST.IdSrodkaTrwalego = ST.Id " &
                            "INNER JOIN tbSposobyNabyciaST SNST ON ST.IdSposobuNabycia = SNST.Id " &
                            "INNER JOIN tbMetodyAmortyzacjiST MAST ON ST.IdMetodyAmortyzacji = MAST.Id " &
                            "INNER JOIN tbPozycjeSlownikow PS ON ST.IdDostawcy = PS.Id " &
                            "INNER JOIN tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id " &
                            "INNER JOIN tbOkresy OKR ON DST.IdOkresu = OKR.Id " &
                            "INNER JOIN tbPodgrupyST PST ON ST.IdPodgrupyST = PST.Id " &
                            "INNER JOIN tbGrupyST GST ON PST.IdGrupyST = GST.Id " &
                            "LEFT JOIN tbMiejscaUzytkowaniaST MUST ON DST.IdMiejscaUzytkowania = MUST.Id " &
                            "LEFT JOIN tbPrzyczynyLikwidacjiST PLST ON DST.IdPrzyczynyLikwidacji = PLST.Id"
        ' The Id is passed as a parameter, not concatenated into the text.
        lSqlCommand.WhereItems.Add("DST.Id = @Id")
        ' The parameter value is read from the document at this moment, so the row returned
        ' matches the Id the document has when the tables are prepared.
        lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Id", mvarDokumentST.Id))
        ' The command belongs to this table, and the table is then added to the base report's
        ' Tables collection, which is where the report's data comes from.
        lReportTable.SqlCommand = lSqlCommand
        Tables.Add(lReportTable)

        ' Header and footer, title and criteria fields are added in that order; Tytul and Kryteria
        ' are overridden below, and Kryteria returns an empty string for a single document.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)

    End Sub

    ''' <summary>
    ''' The title is the same fixed text for every document and does not include the document's
    ''' number or kind; those come from the selected columns.
    ''' </summary>
    Protected Overrides ReadOnly Property Tytul As String
        Get
            Tytul = "Dokumenty ST"
        End Get
    End Property


    ''' <summary>
    ''' A single document has no filter, so the criteria line is empty.
    ''' </summary>
    Protected Overrides ReadOnly Property Kryteria As String
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Returns True unconditionally, so every report derived from this class is reported as
    ''' dataset-based, fed by the tables built in PrepareReportTables.
    ''' </summary>
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class

''' <summary>
''' Prints one fixed-asset document using the DokumentST layout.
''' </summary>
Public Class CReportDokumentST
    Inherits CBaseReportDokumentST

    ''' <summary>
    ''' Fixes the report name to DokumentST and otherwise reuses the base query unchanged; another
    ''' layout for the same document data would only need a different name passed to the base
    ''' constructor.
    ''' </summary>
    Public Sub New(lDokumentST As CDokumentST)
        MyBase.New("DokumentST", lDokumentST)
    End Sub

End Class
