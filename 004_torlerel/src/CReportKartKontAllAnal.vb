''' <summary>
''' Defines the data for an analytical account-entries report over an account-number range:
''' tbMainTable lists ledger entries with their document, register and period, and tbKonta lists
''' accounts from V_KONTA_ALL in the same range. Both queries use the same prefix range test built
''' from the filter's KontoOd and KontoDo, and the entry query also stops at the filter's period.
''' The filter given to the constructor drives the queries and the Kryteria text; header/footer,
''' title and criteria formula fields are added after both tables.
''' </summary>
Public Class CReportKartKontAllAnal
  Inherits CBaseReport

  Protected mvarFiltr As CPrintKartKontAll

  Friend Sub New(ByVal lObjFiltr As CPrintKartKontAll)
    MyBase.New("KartKontAllAnal")
    mvarFiltr = lObjFiltr
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjReportTable As CReportTable
    Dim lObjSqlCommand As CSqlCommand = New CSqlCommand()


    'Main table
    lObjReportTable = New CReportTable("tbMainTable")
    ' NrKsiegowy joins register symbol, a space, period name, a slash and the document's sequence
    ' number, e.g. symbol "A", period "P" and number 7 give "A P/7"; Status is 'K' when Ksiegi is
    ' 1 and 'B' otherwise.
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
    ' The comparison uses only as many leading characters as the bound has: with KontoOd "201" the
    ' test is LEFT(NrKontaValue,3) >= "201", so "20105" passes. The same rule on KontoDo "202"
    ' keeps every entry whose first three characters are at most "202", sub-accounts included.
    lObjSqlCommand.WhereItems.Add("LEFT(tbZapisy.NrKontaValue," & Len(mvarFiltr.KontoOd.NrKontaValue) & ") >= @NrKontaOd")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaOd", mvarFiltr.KontoOd.NrKontaValue))
    lObjSqlCommand.WhereItems.Add("LEFT(tbZapisy.NrKontaValue," & Len(mvarFiltr.KontoDo.NrKontaValue) & ") <= @NrKontaDo")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaDo", mvarFiltr.KontoDo.NrKontaValue))
    ' Only an upper period bound is set, so every entry up to and including the chosen period is
    ' read.
    lObjSqlCommand.WhereItems.Add("tbZapisy.RokMiesiac <= " & mvarFiltr.Okres.RokMiesiac)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)

    'Konta
    lObjReportTable = New CReportTable("tbKonta")
    ' A fresh command is needed because parameters belong to one command; the two range parameters
    ' are therefore added again for tbKonta.
    lObjSqlCommand = New CSqlCommand()
    lObjSqlCommand.Command = "SELECT Id, NrKonta, NrKontaValue, NazwaKonta AS Nazwa "
    lObjSqlCommand.From = "FROM  V_KONTA_ALL "

    lObjSqlCommand.WhereItems.Add("LEFT(V_KONTA_ALL.NrKontaValue," & Len(mvarFiltr.KontoOd.NrKontaValue) & ") >= @NrKontaOd")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaOd", mvarFiltr.KontoOd.NrKontaValue))
    lObjSqlCommand.WhereItems.Add("LEFT(V_KONTA_ALL.NrKontaValue," & Len(mvarFiltr.KontoDo.NrKontaValue) & ") <= @NrKontaDo")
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
      Return "Zapisy kont"
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      Dim lStrTemp As String = ""

      ' The criteria text has three lines: the lower and upper account by display number, then the
      ' period name.
      lStrTemp = "Od konta: " & mvarFiltr.KontoOd.NrKonta & vbCrLf & "Do konta: " & mvarFiltr.KontoDo.NrKonta
      lStrTemp = lStrTemp + vbCrLf + "Okres: " + mvarFiltr.Okres.Nazwa

      Return lStrTemp
    End Get
  End Property

End Class
