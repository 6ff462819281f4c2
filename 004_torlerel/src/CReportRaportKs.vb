''' <summary>
''' Feeds a configured accounting report (CRaportKs) into the report engine. PrepareReportTables
''' queries the report's position rows and its attachments, and adds the formula fields.
''' ReportDataSet then runs those queries and adds two in-memory tables: the amounts from the
''' report's position tree and the attachment positions held by the report. Kryteria describes the
''' accounting period shown.
''' </summary>
Public Class CReportRaportKs
  Inherits CBaseReport

  Private mvarRaport As CRaportKs


  Friend Sub New(ByVal lObjRaport As CRaportKs)
    MyBase.New("RaportKs")
    mvarRaport = lObjRaport
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjTable As CReportTable
    Dim lObjSqlCommand As CSqlCommand

    lObjTable = New CReportTable("tbRaportyKs")
    lObjSqlCommand = New CSqlCommand
    ' The report's Id goes into the select list as a constant column IdRaportu, so each returned
    ' row carries it.
    lObjSqlCommand.Command = "SELECT " & mvarRaport.Id & _
                             "AS IdRaportu, Id, Nazwa, Opis, Sort, IdParent, Lp, Poz, PozValue, Poziom, TypSumowania, Ukryj, NewPage, NewSection, ForeColorR, ForeColorG, ForeColorB, BackColorR, BackColorG, BackColorB, OpisDod"
    lObjSqlCommand.From = "FROM tbRaportyKs"
    ' Selects rows that share the first five characters of the report's PozValue; for example,
    ' "01.02.03" selects rows whose PozValue starts with "01.02". Single quotes are doubled so the
    ' value stays a literal.
    lObjSqlCommand.WhereItems.Add("LEFT(PozValue,5) = '" & Replace(Strings.Left(mvarRaport.PozValue, 5), "'", "''") & "'")
    lObjSqlCommand.WhereItems.Add("Poziom > 0")
    lObjSqlCommand.OrderBy = "ORDER BY PozValue, Sort"
    lObjTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjTable)

    lObjTable = New CReportTable("tbZalacznikiRaportowKs")
    lObjSqlCommand = New CSqlCommand
    lObjSqlCommand.Command = "SELECT ZR.Id AS IdZalacznika, ZR.IdRaportuKs, ZR.Sort, ZR.Nazwa, ZR.NazwaKwoty, ZR.Rodzaj, ZR.Podzial, ZR.TypKwoty, ZR.SumaKwoty, ZR.RejestryAkcja, ZR.TekstRtf, ZR.TekstStopkiRtf, ZR.NowaStrona, ZR.UkryjDataWydruku, ZR.UkryjNrStrony"
    lObjSqlCommand.From = "FROM tbZalacznikiRaportowKs ZR"
    lObjSqlCommand.WhereItems.Add("ZR.IdRaportuKs=" & mvarRaport.Id)
    lObjSqlCommand.OrderBy = "ORDER BY ZR.Sort, ZR.Id"
    lObjTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjTable)

    AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
    AddFormulaFields(CBaseReport.eFieldsType.Nip)
    AddFormulaFields(CBaseReport.eFieldsType.Tytul)
    AddFormulaFields(CBaseReport.eFieldsType.Kryteria)
    FormulaFields.Add(New CReportFormulaField("Podsumowanie", mvarRaport.TypSumowania, CReportFormulaField.FieldType.Decimal))

    ' A missing Tekst or TekstStopki still defines the field, with an empty string.
    If Not IsNothing(mvarRaport.Tekst) Then
      FormulaFields.Add(New CReportFormulaField("Tekst", mvarRaport.Tekst.Tresc))
    Else
      FormulaFields.Add(New CReportFormulaField("Tekst", ""))
    End If

    If Not IsNothing(mvarRaport.TekstStopki) Then
      FormulaFields.Add(New CReportFormulaField("TekstStopki", mvarRaport.TekstStopki.Tresc))
    Else
      FormulaFields.Add(New CReportFormulaField("TekstStopki", ""))
    End If
    FormulaFields.Add(New CReportFormulaField("UkryjDataWydruku", mvarRaport.UkryjDataWydruku, CReportFormulaField.FieldType.Decimal))
    FormulaFields.Add(New CReportFormulaField("UkryjNrStrony", mvarRaport.UkryjNrStrony, CReportFormulaField.FieldType.Decimal))
    FormulaFields.Add(New CReportFormulaField("UkryjKryteria", mvarRaport.UkryjKryteria, CReportFormulaField.FieldType.Decimal))
  End Sub

  Protected Overrides ReadOnly Property Tytul() As String
    Get
      Return mvarRaport.Nazwa
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria() As String
    Get
      ' Compares year-month values: when start and end fall in the same month, only one period
      ' name is shown; otherwise both are shown.
      If mvarRaport.OkresOdDo.OkresOd.RokMiesiac = mvarRaport.OkresOdDo.OkresDo.RokMiesiac Then
        Return "Okres księgowy: " & mvarRaport.OkresOdDo.OkresOd.Nazwa
      Else
        Return "Okres księgowy od: " & mvarRaport.OkresOdDo.OkresOd.Nazwa & " do: " & mvarRaport.OkresOdDo.OkresDo.Nazwa
      End If
    End Get
  End Property

  Private Sub FillTableKwoty(ByVal lObjDataTable As System.Data.DataTable)
    For Each lObjPozycja As CPozycjaRaportuKs In mvarRaport.Pozycje
      AddRowKwoty(lObjPozycja, lObjDataTable)
    Next
  End Sub

  ''' <summary>
  ''' Adds the position's own row first and then recurses into its sub-positions, so the table lists
  ''' the tree depth-first with each parent before its children.
  ''' </summary>
  Private Sub AddRowKwoty(ByVal lObjPozycja As CPozycjaRaportuKs, ByVal lObjDataTable As System.Data.DataTable)
    Dim lObjDr As System.Data.DataRow = Nothing

    lObjDr = lObjDataTable.NewRow
    lObjDr("IdPozycji") = lObjPozycja.Id
    lObjDr("Kwota") = lObjPozycja.Kwota
    lObjDataTable.Rows.Add(lObjDr)
    For Each lObjPozycja2 As CPozycjaRaportuKs In lObjPozycja.Pozycje
      AddRowKwoty(lObjPozycja2, lObjDataTable)
    Next
  End Sub

  Protected Overrides ReadOnly Property ReportDataSet() As System.Data.DataSet
    Get
      Dim lObjDS As System.Data.DataSet
      ' Builds the data set from the Tables collection filled in PrepareReportTables; the two
      ' in-memory tables are appended after it.
      lObjDS = ObjApp.Db.CreateDataSet(Tables)

      If True Then
        Dim lObjTable As New System.Data.DataTable("tbKwoty")
        lObjTable.Columns.Add("IdPozycji", (New Integer).GetType())
        lObjTable.Columns.Add("Kwota", (New Decimal).GetType())
        FillTableKwoty(lObjTable)
        lObjDS.Tables.Add(lObjTable)
      End If
      ' A DataTable can belong to only one DataSet, so this call throws if the table is already in
      ' another one.
      lObjDS.Tables.Add(mvarRaport.DataTablePozycjeZalacznikow)

      Return lObjDS
    End Get
  End Property


End Class
