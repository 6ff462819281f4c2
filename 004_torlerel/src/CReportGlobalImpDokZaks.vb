''' <summary>
''' Builds its report data in memory from a collection of posted documents passed to the
''' constructor, instead of from SQL. PrepareReportTables only adds header/footer formula fields,
''' while GetDataSet produces a single table, tbMainTable, with one row per document and adds the
''' header/footer and title fields itself. The title text is the string given to the constructor.
''' </summary>
Public NotInheritable Class CReportGlobalImpDokZaks
  Inherits CBaseReport

  Private mvarZaksiegowaneDokumenty As Collection
  Private mvarTytul As String = ""

  Friend Sub New(ByVal lObjZaksiegowaneDokumenty As Collection, ByVal lStrTytul As String)
    MyBase.New("GlobalImpDokZaks")
    mvarZaksiegowaneDokumenty = lObjZaksiegowaneDokumenty
    mvarTytul = lStrTytul
  End Sub

  Protected Overrides Sub PrepareReportTables()
    'Pola naglówka i stopki
    AddFormulaFields(eFieldsType.NaglowekStopka)
  End Sub

  Public Overrides Function GetDataSet() As DataSet
    Dim lObjDataSet As DataSet = New DataSet()
    lObjDataSet.DataSetName = "DS" + ReportName
    lObjDataSet.Namespace = "http://tempuri.org/" + XsdFileName
    Dim lObjDataTable As DataTable = New DataTable("tbMainTable")
    Dim lObjDataRow As DataRow
    Dim lLngId As Integer = 1
    lObjDataTable.Columns.Add("Id", GetType(Integer))
    lObjDataTable.Columns.Add("EwidencjaRok", GetType(Integer))
    lObjDataTable.Columns.Add("EwidencjaSymbol", GetType(String))
    lObjDataTable.Columns.Add("EwidencjaNip", GetType(String))
    lObjDataTable.Columns.Add("EwidencjaNazwa", GetType(String))
    lObjDataTable.Columns.Add("DataDokumentu", GetType(Date))
    lObjDataTable.Columns.Add("NrDokumentu", GetType(String))
    lObjDataTable.Columns.Add("NrKsiegowy", GetType(String))
    ' Each item is converted to GlobalImpExpZaksiegowanyDokument as it is read, so an item of
    ' another type raises InvalidCastException; an empty collection gives a table with columns but
    ' no rows.
    For Each lObjZaksiegowanyDokument As CGlobalImpExp.GlobalImpExpZaksiegowanyDokument In mvarZaksiegowaneDokumenty
      lObjDataRow = lObjDataTable.NewRow()
      ' Id is a running number in collection order, not a database key: three documents get 1, 2
      ' and 3.
      lObjDataRow("Id") = lLngId
      lObjDataRow("EwidencjaRok") = lObjZaksiegowanyDokument.Ewidencja.Rok
      lObjDataRow("EwidencjaSymbol") = lObjZaksiegowanyDokument.Ewidencja.Symbol
      lObjDataRow("EwidencjaNip") = lObjZaksiegowanyDokument.Ewidencja.Nip
      lObjDataRow("EwidencjaNazwa") = lObjZaksiegowanyDokument.Ewidencja.Nazwa
      lObjDataRow("DataDokumentu") = lObjZaksiegowanyDokument.DataDokumentu
      lObjDataRow("NrDokumentu") = lObjZaksiegowanyDokument.NrDokumentu
      lObjDataRow("NrKsiegowy") = lObjZaksiegowanyDokument.NrKsiegowy
      lObjDataTable.Rows.Add(lObjDataRow)
      lLngId = lLngId + 1
    Next
    ' AcceptChanges marks all added rows as Unchanged before the table goes into the DataSet.
    lObjDataTable.AcceptChanges()
    lObjDataSet.Tables.Add(lObjDataTable)

    'Pola naglówka i stopki
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)

    Return lObjDataSet
  End Function

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return mvarTytul
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

End Class
