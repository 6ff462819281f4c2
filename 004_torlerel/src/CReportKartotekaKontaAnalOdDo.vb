''' <summary>
''' Defines the data for analytical account cards over a range of periods: tbKonta lists the leaf
''' accounts under the chosen account, expanded per dictionary item, tbZapisy lists their entries
''' inside the period range, and tbZapisyBo sums earlier entries into an opening balance. All three
''' queries select by the same account-number prefix, and the balance range ends exactly where the
''' entry range starts, so each entry from the opening period up to OkresDo is counted once.
''' Header/footer, title and criteria formula fields are added after the tables.
''' </summary>
Public Class CReportKartotekaKontaAnalOdDo
  Inherits CBaseReport

  Protected mvarFiltr As CFiltrKartotekaKonta

  Friend Sub New(ByVal lObjFiltr As CFiltrKartotekaKonta)
    MyBase.New("KartotekaKontaAnalOdDo")
    mvarFiltr = lObjFiltr
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjReportTable As CReportTable
    Dim lObjSqlCommand As CSqlCommand = Nothing

    'Konto
    lObjReportTable = New CReportTable("tbKonta")
    lObjSqlCommand = New CSqlCommand()
    ' An account with a dictionary gives one row per dictionary item, with the item's number
    ' appended to the account's, e.g. "201" and item "001" give "201001"; without a dictionary
    ' ISNULL keeps the account's own number and NazwaKonta falls back to the account's name.
    lObjSqlCommand.Command = "SELECT tbKonta.Id, tbKonta.IdParent, tbKonta.IdSlownika, tbPozycjeSlownikow.Id AS IdPozycjiSlownika, tbPozycjeSlownikow.NrWSlowniku, tbKonta.NrKonta + ISNULL(tbPozycjeSlownikow.NrKonta, '') AS NrKonta, tbKonta.NrKontaValue + ISNULL(tbPozycjeSlownikow.NrKontaValue, '') AS NrKontaValue, ISNULL(tbPozycjeSlownikow.Nazwa, tbKonta.Nazwa) AS NazwaKonta, tbPozycjeSlownikow.Miejscowosc, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.InfoLokal, tbPozycjeSlownikow.Sort"
    ' The self-join pairs each account with its children; with the IS NULL test below it keeps
    ' only accounts that have no child rows, each once per dictionary item.
    lObjSqlCommand.From = "FROM tbKonta LEFT OUTER JOIN " & _
                             "tbKonta AS tbKonta_1 ON tbKonta.Id = tbKonta_1.IdParent LEFT OUTER JOIN " & _
                             "tbPozycjeSlownikow ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika"
    lObjSqlCommand.OrderBy = "ORDER BY NrKontaValue, tbPozycjeSlownikow.NrWSlowniku"
    ' Prefix equality on the bound's length selects the chosen account and every account whose
    ' number starts with it, e.g. value "201" matches "201" and "20105".
    lObjSqlCommand.WhereItems.Add("LEFT(tbKonta.NrKontaValue," & Len(mvarFiltr.FiltrKonto.Konto.NrKontaValue) & ") = @NrKontaValue")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarFiltr.FiltrKonto.Konto.NrKontaValue))
    lObjSqlCommand.WhereItems.Add("(tbKonta_1.Id IS NULL ) ")
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)

    'Zapisy od do
    lObjReportTable = New CReportTable("tbZapisy")
    lObjSqlCommand = New CSqlCommand()
    lObjSqlCommand.Command = "SELECT tbZapisy.Id AS IdZapisu, tbZapisy.IdDokumentu, " & _
                             "tbZapisy.IdOkresu, " & _
                             "tbZapisy.RokMiesiac, " & _
                             "tbOkresy.Nazwa AS NazwaOkresu, " & _
                             "tbZapisy.IdPozycjiDokumentu, " & _
                             "tbZapisy.IdKonta, " & _
                             "tbZapisy.NrKontaValue, " & _
                             "tbZapisy.IdPozycjiSlownika, " & _
                             "tbZapisy.KwotaWn, " & _
                             "tbZapisy.KwotaMa, " & _
                             "tbDokumenty.IdRejestru, " & _
                             "tbRejestryDokumentow.Symbol AS SymbolRejestru, " & _
                             "tbRejestryDokumentow.Nazwa AS NazwaRejestru, " & _
                             "tbDokumenty.NrKolejny, " & _
                             "tbDokumenty.DataWprowadzenia, " & _
                             "tbDokumenty.DataDokumentu, " & _
                             "tbDokumenty.DataZdarzenia, " & _
                             "tbDokumenty.TerminPlatnosci, " & _
                             "tbDokumenty.NrDokumentu, " & _
                             "tbDokumenty.Tresc, " & _
                             "tbPozycjeDokumentow.Id AS IdPozycjiDokumentu, " & _
                             "tbPozycjeDokumentow.Opis"
    ' The period name is taken through the document's IdOkresu, while the range filter uses the
    ' entry's own RokMiesiac.
    lObjSqlCommand.From = "FROM  tbZapisy INNER JOIN " & _
                     "tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id INNER JOIN " & _
                     "tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id INNER JOIN " & _
                     "tbOkresy ON tbDokumenty.IdOkresu = tbOkresy.Id INNER JOIN " & _
                     "tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id"

    lObjSqlCommand.WhereItems.Add("LEFT(tbZapisy.NrKontaValue," & Len(mvarFiltr.FiltrKonto.Konto.NrKontaValue) & ") = @NrKontaValue")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarFiltr.FiltrKonto.Konto.NrKontaValue))
    ' Both period bounds are inclusive.
    lObjSqlCommand.WhereItems.Add("tbZapisy.RokMiesiac >= @RokMiesiacOd AND tbZapisy.RokMiesiac <= @RokMiesiacDo")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", mvarFiltr.FiltrOkres.OkresOd.RokMiesiac))
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", mvarFiltr.FiltrOkres.OkresDo.RokMiesiac))

    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)

    'Saldo BO
    lObjReportTable = New CReportTable("tbZapisyBo")
    lObjSqlCommand = New CSqlCommand()
    lObjSqlCommand.Command = "SELECT IdKonta, IdPozycjiSlownika, NrKontaValue, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa"
    lObjSqlCommand.From = "FROM  tbZapisy"
    ' Grouping gives one balance row per account, dictionary item and account number, with Wn and
    ' Ma totals kept separate.
    lObjSqlCommand.GroupBy = "GROUP BY IdKonta, IdPozycjiSlownika, NrKontaValue"
    lObjSqlCommand.WhereItems.Add("LEFT(tbZapisy.NrKontaValue," & Len(mvarFiltr.FiltrKonto.Konto.NrKontaValue) & ") = @NrKontaValue")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarFiltr.FiltrKonto.Konto.NrKontaValue))
    ' The start is inclusive and the end exclusive: with opening period B and OkresOd B+2, entries
    ' at B and B+1 are summed; if OkresOd is the opening period itself, no rows are returned.
    lObjSqlCommand.WhereItems.Add("tbZapisy.RokMiesiac >= @RokMiesiacBo AND tbZapisy.RokMiesiac < @RokMiesiacOd")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacBo", ObjApp.Okresy.ItemBo.RokMiesiac))
    ' Same value as @RokMiesiacOd in tbZapisy, so the balance range and the entry range meet
    ' without overlap or gap.
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", mvarFiltr.FiltrOkres.OkresOd.RokMiesiac))
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)

    'Pola naglówka i stopki
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)

  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return "Kartoteki kont"
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      ' Two lines: the period names bounding the range, then the account's display number and
      ' name.
      Return "Okres księgowy: " + mvarFiltr.FiltrOkres.OkresOd.Nazwa + " - " + mvarFiltr.FiltrOkres.OkresDo.Nazwa + vbCrLf + _
        "Konto: " + mvarFiltr.FiltrKonto.Konto.NrKonta + " " + mvarFiltr.FiltrKonto.Konto.Nazwa
    End Get
  End Property

End Class
