''' <summary>
''' Defines the data for a synthetic account-entries report: tbMainTable lists ledger entries in an
''' account-number range up to the chosen period, with the same columns, joins and prefix filters as
''' the analytical variant, and tbKonta lists rows of tbKonta that have no IdParent within the
''' range. The constructor's filter supplies the bounds, the period and the Kryteria text. Formula
''' fields for header/footer, title and criteria are added only after both tables are registered.
''' </summary>
Public Class CReportKartKontAllSynt
  Inherits CBaseReport

  Protected mvarFiltr As CPrintKartKontAll

  Friend Sub New(ByVal lObjFiltr As CPrintKartKontAll)
    MyBase.New("KartKontAllSynt")
    mvarFiltr = lObjFiltr
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjReportTable As CReportTable
    Dim lObjSqlCommand As CSqlCommand = New CSqlCommand()


    'Main table
    lObjReportTable = New CReportTable("tbMainTable")
    ' NrKontaSyntValue keeps the first five characters of the account value, so "2010501" and
    ' "2010502" share "20105" and can be grouped together.
    lObjSqlCommand.Command = "SELECT " & _
                              "tbDokumenty.Id AS IdDokumentu, " & _
                              "tbZapisy.IdOkresu, " & _
                              "tbZapisy.RokMiesiac, " & _
                              "tbOkresy.Nazwa AS NazwaOkresu, " & _
                              "tbDokumenty.IdRejestru, " & _
                              "tbRejestryDokumentow.Nazwa AS NazwaRejestru, " & _
                              "tbDokumenty.NrKolejny, " & _
                              "tbDokumenty.DataWprowadzenia, " & _
                              "tbDokumenty.DataDokumentu, " & _
                              "tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar) AS NrKsiegowy, " & _
                              "tbDokumenty.NrDokumentu, " & _
                              "tbDokumenty.Tresc, " & _
                              "tbDokumenty.Ksiegi, " & _
                              "CASE tbDokumenty.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, " & _
                              "tbPozycjeDokumentow.Opis, " & _
                              "tbZapisy.Id AS IdZapisu, " & _
                              "tbZapisy.IdZapisuP, " & _
                              "tbZapisy.NrKontaValue, " & _
                              "LEFT(tbZapisy.NrKontaValue, 5) AS NrKontaSyntValue, " & _
                              "tbZapisy.IdKonta, tbZapisy.IdPozycjiSlownika, " & _
                              "tbZapisy.KwotaWn, " & _
                              "tbZapisy.KwotaMa, " & _
                              "tbZapisy.KontaP, " & _
                              "tbZapisy.IdPozycjiDokumentu "

    lObjSqlCommand.From = "FROM  tbZapisy INNER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id INNER JOIN tbDokumenty ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id INNER JOIN tbOkresy ON tbZapisy.IdOkresu = tbOkresy.Id"
    ' The bound's length sets how many leading characters are compared, so a short bound matches
    ' every longer account number that starts within the range.
    lObjSqlCommand.WhereItems.Add("LEFT(tbZapisy.NrKontaValue," & Len(mvarFiltr.KontoOd.NrKontaValue) & ") >= @NrKontaOd")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaOd", mvarFiltr.KontoOd.NrKontaValue))
    lObjSqlCommand.WhereItems.Add("LEFT(tbZapisy.NrKontaValue," & Len(mvarFiltr.KontoDo.NrKontaValue) & ") <= @NrKontaDo")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaDo", mvarFiltr.KontoDo.NrKontaValue))
    ' The period limit is an upper bound only: all entries up to and including the filter's period
    ' are read.
    lObjSqlCommand.WhereItems.Add("tbZapisy.RokMiesiac <= " & mvarFiltr.Okres.RokMiesiac)

    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)

    'Konta
    lObjReportTable = New CReportTable("tbKonta")
    ' A new command holds its own copies of the range parameters, since the main table's command
    ' keeps the first ones.
    lObjSqlCommand = New CSqlCommand()
    lObjSqlCommand.Command = "SELECT Id, NrKonta, NrKontaValue, Nazwa "
    lObjSqlCommand.From = "FROM tbKonta"

    lObjSqlCommand.WhereItems.Add("IdParent IS NULL")
    ' Bounds are compared against the whole NrKontaValue string rather than a prefix, so with
    ' KontoDo "202" a value "2020" sorts above it and is excluded from tbKonta.
    lObjSqlCommand.WhereItems.Add("tbKonta.NrKontaValue >= @NrKontaOd")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaOd", mvarFiltr.KontoOd.NrKontaValue))
    lObjSqlCommand.WhereItems.Add("tbKonta.NrKontaValue <= @NrKontaDo")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaDo", mvarFiltr.KontoDo.NrKontaValue))

    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)

    'Pola naglówka i stopki
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      ' The title is the same fixed text used by the analytical variant.
      Return "Zapisy kont"
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      Dim lStrTemp As String = ""

      lStrTemp = "Od konta: " & mvarFiltr.KontoOd.NrKonta & vbCrLf & "Do konta: " & mvarFiltr.KontoDo.NrKonta
      lStrTemp = lStrTemp + vbCrLf + "Okres: " + mvarFiltr.Okres.Nazwa

      Return lStrTemp
    End Get
  End Property

End Class
