''' <summary>
''' Builds the data tables for a cash report printout: the report header row, its cash documents,
''' their line items, and full lists of cash desks and cash document types, plus periods. When a
''' single document is passed, the document and item tables narrow to that one document, while the
''' header and lookup lists stay the same. The report object must be non-null, because its Id is
''' read by three of the queries.
''' </summary>
Public Class CBaseReportDokKas
	Inherits CBaseReport

	''' <summary>
	''' Required. Its Id keys the header, document and item queries.
	''' </summary>
	Protected mvarRaportKasowy As CRaportKasowy
	''' <summary>
	''' Optional. Nothing means every document of the report is printed.
	''' </summary>
	Protected mvarDokumentKasowy As CDokumentKasowy

    Public Sub New(lStrReportName As String, lObjRaportKasowy As CRaportKasowy, Optional lObjDokumentKasowy As CDokumentKasowy = Nothing)
		MyBase.New(lStrReportName)
		mvarDokumentKasowy = lObjDokumentKasowy
		mvarRaportKasowy = lObjRaportKasowy
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lCrTable As CReportTable

        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand()

        'Raporty kasowe
        lCrTable = New CReportTable("tbRaportyKasowe")

        lObjSqlCommand.Command = "SELECT Id, IdKasy, NrKolejny, NrDokumentu, IdOkresu, DataOd, DataDo, WrP, WrK, Status"
        lObjSqlCommand.From = "FROM tbRaportyKasowe"
        ' The Id is concatenated into the SQL text, e.g. a report with Id 42 gives the WHERE item
        ' "Id = 42".
        lObjSqlCommand.WhereItems.Add("Id = " & mvarRaportKasowy.Id)

        lCrTable.SqlCommand = lObjSqlCommand
        Tables.Add(lCrTable)

        'Dokumenty
        lObjSqlCommand = New CSqlCommand()
        ' This table gets a fresh command, so no clause from the header query carries into it.
        lCrTable = New CReportTable("tbDokumentyKasowe")

        lObjSqlCommand.Command = "SELECT Id, IdOkresu, NrKolejny, NrDokumentu, DataDokumentu, Tresc, Ksiegi, " &
                                 "IdRaportuKasowego, IdTypuDokumentuKasowego, KontrahentNazwa, KontrahentUlica, KontrahentPoczta, " &
                                 "Kwota, NrKonta, InfoDod"
        lObjSqlCommand.From = "FROM tbDokumentyKasowe"
        lObjSqlCommand.WhereItems.Add("IdRaportuKasowego = " & mvarRaportKasowy.Id)
        ' With a document given, both the report condition and the document's Id condition are
        ' added, e.g. report 42 and document 7 add "IdRaportuKasowego = 42" and "Id = 7".
        If Not IsNothing(mvarDokumentKasowy) Then lObjSqlCommand.WhereItems.Add("Id = " & mvarDokumentKasowy.Id)
        lCrTable.SqlCommand = lObjSqlCommand
        Tables.Add(lCrTable)

        'Pozycje
        lObjSqlCommand = New CSqlCommand()
        lCrTable = New CReportTable("tbPozycjeDokumentowKasowych")

        lObjSqlCommand.Command = "SELECT tbPozycjeDokumentowKasowych.Id, tbPozycjeDokumentowKasowych.IdDokumentu, " &
                                 "tbDokumentyKasowe.IdRaportuKasowego, tbPozycjeDokumentowKasowych.Tresc, tbPozycjeDokumentowKasowych.Kwota"

        ' Items store only IdDokumentu, so the join to documents supplies IdRaportuKasowego for
        ' the report filter.
        lObjSqlCommand.From = "FROM tbPozycjeDokumentowKasowych INNER JOIN tbDokumentyKasowe ON tbPozycjeDokumentowKasowych.IdDokumentu = " &
                              "tbDokumentyKasowe.Id"
        lObjSqlCommand.WhereItems.Add("tbDokumentyKasowe.IdRaportuKasowego = " & mvarRaportKasowy.Id)
        ' This narrows the items the same way as the documents, through the item's IdDokumentu.
        If Not IsNothing(mvarDokumentKasowy) Then lObjSqlCommand.WhereItems.Add("tbPozycjeDokumentowKasowych.IdDokumentu = " &
                                                                                 mvarDokumentKasowy.Id)

        lCrTable.SqlCommand = lObjSqlCommand
        Tables.Add(lCrTable)

        lObjSqlCommand = New CSqlCommand()

        'Kasy
        lCrTable = New CReportTable("tbKasy")
        ' No WHERE items, so every cash desk is loaded for lookup by the report.
        lObjSqlCommand.Command = "SELECT Id, Nazwa, Opis, Sort, Symbol, NrKonta"
        lObjSqlCommand.From = "FROM tbKasy"
        lCrTable.SqlCommand = lObjSqlCommand
        Tables.Add(lCrTable)

        'TypyDokumentow
        lObjSqlCommand = New CSqlCommand()
        lCrTable = New CReportTable("tbTypyDokumentowKasowych")
        lObjSqlCommand.Command = "SELECT Id, Nazwa, Opis, Sort, Symbol, IdTypuKpw"
        lObjSqlCommand.From = "FROM tbTypyDokumentowKasowych"
        lCrTable.SqlCommand = lObjSqlCommand
        Tables.Add(lCrTable)

        Tables.Add(GetDefaultReportTable("tbOkresy", ""))

        ' Formula fields are added only after all tables are registered.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
    End Sub

	Public Overrides Function IsDataSetReport() As Boolean
		Return True
	End Function

End Class
