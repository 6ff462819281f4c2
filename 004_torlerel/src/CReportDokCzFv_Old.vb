''' <summary>
''' Prepares the data for printing one rent document. The document row is loaded by its id. Each
''' related record is then loaded through a default table restricted to that record's id: period,
''' owner user, document type, payment method, premises and premises type, building, payer, payer's
''' bank account and document items. All of these related objects must therefore be present.
''' Components, component sets, units and VAT rates are added unfiltered, and formula fields add
''' header, tax id, town, user and the gross amount in words.
''' </summary>
Public Class CReportDokCzFv_Old
  Inherits CBaseReport

  ''' <summary>
  ''' The document whose ids drive every filter below; set once in the constructor.
  ''' </summary>
  Private mvarDokumentCzynszowy As CDokumentCzynszowy

  Protected Overrides ReadOnly Property Tytul() As String
    Get
      ' Title and criteria are both empty for this layout.
      Tytul = ""
    End Get
  End Property

  Protected Overrides ReadOnly Property Kryteria() As String
    Get
      Kryteria = ""
    End Get
  End Property

  Public Sub New(ByVal lObjDokumentCzynszowy As CDokumentCzynszowy)
    MyBase.New("DokCzFv")
    mvarDokumentCzynszowy = lObjDokumentCzynszowy
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjReportTable As CReportTable
    Dim lObjSqlCommand As CSqlCommand

    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbDokumentyCzynszowe")
    lObjSqlCommand.Command = "SELECT Id, OwnerId, IdOkresu, IdTypuDokumentu, NrKolejny, DataDokumentu, NrDokumentu, Tresc, TerminPlatnosci, IdSposobuZaplaty, DataOd, DataDo, Ksiegi, IdLokalu, IdTypuLokalu, IdBudynku, IdPlatnika, VatOd"
    lObjSqlCommand.From = "FROM V_DOKUMENTY_CZYNSZOWE"
    lObjSqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.Id)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbOkresy", "")
    lObjReportTable.SqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.Okres.Id)
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbUsers", "")
    lObjReportTable.SqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.OwnerId)
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbTypyDokumentowCzynszowych", "")
    lObjReportTable.SqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.TypDokumentu.Id)
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbSposobyZaplaty", "")
    lObjReportTable.SqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.SposobZaplaty.Id)
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbLokale", "")
    lObjReportTable.SqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.Lokal.Id)
    Me.Tables.Add(lObjReportTable)
    lObjReportTable = GetDefaultReportTable("tbTypyLokali", "")
    lObjReportTable.SqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.Lokal.TypLokalu.Id)
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbBudynki", "")
    lObjReportTable.SqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.Lokal.Budynek.Id)
    Me.Tables.Add(lObjReportTable)

    ' The payer comes from the dictionary-entry table; unlike the other calls, this one passes
    ' tbPlatnicy as the second argument.
    lObjReportTable = GetDefaultReportTable("tbPozycjeSlownikow", "tbPlatnicy")
    lObjReportTable.SqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.Platnik.Id)
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbRachunkiBankowe", "")
    ' The bank account is reached through the payer's RachunekBankowyZ.
    lObjReportTable.SqlCommand.WhereItems.Add("Id = " & mvarDokumentCzynszowy.Platnik.RachunekBankowyZ.Id)
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbPozycjeDokumentowCzynszowych", "")
    lObjReportTable.SqlCommand.WhereItems.Add("IdDokumentuCzynszowego = " & mvarDokumentCzynszowy.Id)
    Me.Tables.Add(lObjReportTable)

    ' Added without any condition, so all rows of these lookup tables are loaded.
    lObjReportTable = GetDefaultReportTable("tbSkladniki", "")
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbZestawySkladnikow", "")
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbJm", "")
    Me.Tables.Add(lObjReportTable)

    lObjReportTable = GetDefaultReportTable("tbStawkiVat", "")
    Me.Tables.Add(lObjReportTable)

    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Nip)
    AddFormulaFields(eFieldsType.Miejscowosc)
    AddFormulaFields(eFieldsType.UserName)
    ' The gross total is turned into words by PVSlownie and passed as text.
    FormulaFields.Add(New CReportFormulaField("Slownie", PVSlownie(mvarDokumentCzynszowy.WrBrutto)))
  End Sub

  Public Overloads Overrides Function IsDataSetReport() As Boolean
    IsDataSetReport = True
  End Function
End Class
