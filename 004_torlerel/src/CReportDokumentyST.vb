''' <summary>
''' Lists ST documents from tbDokumentyST, joined with their asset, document type, period, subgroup
''' and group, as one data-set report. The stored filter adds its conditions to that query and also
''' supplies the criteria text, and the formula fields cover the header and footer, title and
''' criteria.
''' </summary>
Public Class CReportDokumentyST
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyST

    Public Sub New(lObjFiltr As CFiltrDokumentyST)
        MyBase.New("DokumentyST")
        mvarFiltr = lObjFiltr
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lSqlCommand As CSqlCommand
        Dim lReportTable As CReportTable

        lSqlCommand = New CSqlCommand()
        lReportTable = New CReportTable("tbMainTable")
        lSqlCommand.Command = "SELECT DST.Id AS IdDokumentu, DST.DataDokumentu, DST.NrDokumentu, DST.NrKolejny, " &
                              "DST.IdOkresu," &
                              "OKR.Nazwa AS NazwaOkresu," &
                              "DST.IdRodzajuDokumentuST, " &
                              "RDST.Sort AS SortRodzajuDokumentuST," &
                              "RDST.Symbol AS SymbolRodzajuDokumentuST," &
                              "RDST.Nazwa AS NazwaRodzajuDokumentuST, " &
                              "GST.Sort AS SortGrupyST, GST.Id AS IdGrupyST, GST.Nazwa AS NazwaGrupyST, " &
                              "PST.Sort AS SortPodgrupyST, PST.Id AS IdPodgrupyST, PST.Nazwa AS NazwaPodgrupyST, " &
                              "ST.Nazwa AS NazwaST, ST.SymbolKST AS SymbolKST, " &
                              "DST.WrDokumentu AS WrDokumentu"
        lSqlCommand.From = "FROM tbDokumentyST DST INNER JOIN " &
                           "tbSrodkiTrwale ST ON DST.IdSrodkaTrwalego = ST.Id INNER JOIN " &
                           "tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id " &
                           "INNER JOIN tbOkresy OKR ON DST.IdOkresu = OKR.Id " &
                           "INNER JOIN tbPodgrupyST PST ON ST.IdPodgrupyST = PST.Id " &
                           "INNER JOIN tbGrupyST GST ON PST.IdGrupyST = GST.Id"
        ' Sorting by RDST.Sort groups rows by document type, then orders them by RokMiesiac and
        ' NrKolejny, with Id as the final tie-break.
        lSqlCommand.OrderBy = "ORDER BY RDST.Sort, DST.IdRodzajuDokumentuST, DST.RokMiesiac, DST.NrKolejny, DST.Id"
        ' The filter must not be Nothing; it is applied after the base query and ordering are set,
        ' and before the command is attached to the table.
        mvarFiltr.UpdateSqlCommand(lSqlCommand)
        lReportTable.SqlCommand = lSqlCommand
        Tables.Add(lReportTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Tytul = "Dokumenty ST"
        End Get
    End Property


    Protected Overrides ReadOnly Property Kryteria As String
        Get
            Return mvarFiltr.ToText()
        End Get
    End Property

    ''' <summary>
    ''' Returns True so the report is handled as one built from a data set.
    ''' </summary>
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
