''' <summary>
''' Defines the data for a ledger card of one entry feature: a single tbMainTable of entries joined
''' with their document, register and document position. Columns, joins and ordering are set here,
''' but every WHERE condition is left to the filter's UpdateSqlCommand. The title names the filter's
''' feature by full symbol and name, and the criteria text is whatever the filter's ToText returns.
''' </summary>
Public Class CReportKartotekaCechy
  Inherits CBaseReport

  Protected mvarFiltr As CFiltrKartotekaCechy

  Friend Sub New(ByVal lObjFiltr As CFiltrKartotekaCechy)
    MyBase.New("KartotekaCechy")
    mvarFiltr = lObjFiltr
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjReportTable As CReportTable
    Dim lObjSqlCommand As CSqlCommand = Nothing

    'Main
    lObjReportTable = New CReportTable("tbMainTable")
    lObjSqlCommand = New CSqlCommand()
    lObjSqlCommand.Command = "SELECT tbDokumenty.Id, " & _
                              "tbZapisy.Id AS IdZapisu, " & _
                              "tbRejestryDokumentow.Id AS IdRejestruDokumentow, " & _
                              "tbRejestryDokumentow.Symbol AS SymbolRejestruDokumentow, " & _
                              "tbDokumenty.DataDokumentu, " & _
                              "tbDokumenty.NrDokumentu, " & _
                              "tbZapisy.KwotaWn, " & _
                              "tbZapisy.KwotaMa, " & _
                              "tbDokumenty.Tresc, " & _
                              "tbPozycjeDokumentow.Opis"
    ' Inner joins keep only entries whose document, register and position all exist.
    lObjSqlCommand.From = "FROM tbDokumenty INNER JOIN tbZapisy ON tbDokumenty.Id = tbZapisy.IdDokumentu " & _
                          "INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id " & _
                          "INNER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id"
    ' Document Id breaks ties between documents of the same period and date, so entries of one
    ' document stay together.
    lObjSqlCommand.OrderBy = "ORDER BY tbDokumenty.RokMiesiac, tbDokumenty.DataDokumentu, tbDokumenty.Id"
    ' Called after Command, From and OrderBy are set, so whatever it adds goes onto this same
    ' command object.
    mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)

    'Pola naglówka i stopki
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)

  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return "Kartoteka cechy: " + mvarFiltr.FiltrCecha.CechaZapisu.PelnySymbol + " " + mvarFiltr.FiltrCecha.CechaZapisu.Nazwa
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      Return mvarFiltr.ToText()
    End Get
  End Property

End Class
