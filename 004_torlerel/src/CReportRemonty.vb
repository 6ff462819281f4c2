''' <summary>
''' Lists building renovations with totals of their work hours and values. PrepareReportTables
''' builds one grouped SQL query, lets the filter add its conditions, and adds the header, title and
''' criteria formula fields. Kryteria prints the same filter as text.
''' </summary>
Public Class CReportRemonty
  Inherits CBaseReport

  Private mvarFiltr As CFiltrRemontyBudynkow

  Public Sub New(ByVal lObjFiltr As CFiltrRemontyBudynkow)
    MyBase.New("RemontyLst")
    mvarFiltr = lObjFiltr
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjTable As CReportTable
    Dim lObjSqlCommand As New CSqlCommand

    lObjTable = New CReportTable("tbRemonty")
    ' Hours and amounts are summed per renovation over its work records; WrPlan is taken as
    ' stored.
    lObjSqlCommand.Command = "SELECT tbRemontyBudynkow.Id AS IdRemontu, tbBudynki.IdOsiedla, tbOsiedla.Nazwa AS NazwaOsiedla, tbOsiedla.Sort AS SortOsiedla, tbRemontyBudynkow.IdBudynku, tbBudynki.Nazwa AS NazwaBudynku, tbBudynki.Sort AS SortBudynku, tbRemontyBudynkow.IdTypuRemontu, tbTypyRemontow.Nazwa AS NazwaTypuRemontu, tbTypyRemontow.Sort AS SortTypuRemontu, tbRemontyBudynkow.Nazwa AS NazwaRemontu, tbRemontyBudynkow.IdWykonawcy, tbPozycjeSlownikow.Nazwa AS NazwaWykonawcy, tbRemontyBudynkow.DataOd, tbRemontyBudynkow.DataDo, tbRemontyBudynkow.Status, SUM(tbPraceRemontow.IloscGodzin) AS IloscGodzin, SUM(tbPraceRemontow.WrNetto) AS WrNetto, SUM(tbPraceRemontow.WrVat) AS WrVat, SUM(tbPraceRemontow.WrBrutto) AS WrBrutto, tbRemontyBudynkow.WrPlan"
    ' The outer join keeps renovations that have no work records, and their sums are then NULL.
    ' The inner joins drop renovations that lack a matching type, building, contractor or estate.
    lObjSqlCommand.From = "FROM tbPraceRemontow RIGHT OUTER JOIN tbRemontyBudynkow INNER JOIN tbTypyRemontow ON tbRemontyBudynkow.IdTypuRemontu = tbTypyRemontow.Id INNER JOIN tbBudynki ON tbRemontyBudynkow.IdBudynku = tbBudynki.Id INNER JOIN tbPozycjeSlownikow ON tbRemontyBudynkow.IdWykonawcy = tbPozycjeSlownikow.Id INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id ON tbPraceRemontow.IdRemontuBudynku = tbRemontyBudynkow.Id"
    ' Lists every selected column that is not aggregated, as SQL requires for the grouped query.
    lObjSqlCommand.GroupBy = "GROUP BY tbRemontyBudynkow.Id, tbBudynki.IdOsiedla, tbOsiedla.Nazwa, tbOsiedla.Sort, tbRemontyBudynkow.IdBudynku, tbBudynki.Nazwa, tbBudynki.Sort, tbRemontyBudynkow.IdTypuRemontu, tbTypyRemontow.Nazwa, tbTypyRemontow.Sort, tbRemontyBudynkow.Nazwa, tbRemontyBudynkow.IdWykonawcy, tbPozycjeSlownikow.Nazwa, tbRemontyBudynkow.DataOd, tbRemontyBudynkow.DataDo, tbRemontyBudynkow.Status, tbRemontyBudynkow.WrPlan"
    ' The filter changes the command before it is attached to the table, so its conditions become
    ' part of the query that runs.
    mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
    lObjTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjTable)

    AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
    AddFormulaFields(CBaseReport.eFieldsType.Tytul)
    AddFormulaFields(CBaseReport.eFieldsType.Kryteria)
  End Sub

  Protected Overrides ReadOnly Property Tytul() As String
    Get
      Return "Remonty"
    End Get
  End Property

  Protected Overrides ReadOnly Property Kryteria() As String
    Get
      Return mvarFiltr.ToText
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

End Class
