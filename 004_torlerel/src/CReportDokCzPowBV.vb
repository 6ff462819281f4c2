''' <summary>
''' Prepares rent documents for printing, either one document chosen by id or all documents matching
''' a filter. The document, item and bank account tables each make the same choice: a positive id
''' adds an id condition, otherwise the filter writes its own conditions into the command. Texts,
''' estates and buildings are loaded whole, and licence and version text fields are added at the
''' end.
''' </summary>
Public Class CReportDokCzPowBV
  Inherits CBaseReport

  ''' <summary>
  ''' Used when no document id is given; it also supplies the criteria text.
  ''' </summary>
  Private mvarFiltr As CFiltrDokumentyCzynszowe = Nothing
  Private mvarIdDokumentu As Integer = 0

  Protected Overrides ReadOnly Property Tytul() As String
    Get
      Tytul = ""
    End Get
  End Property

  ''' <summary>
  ''' Read even when a single document id is set, so the filter must not be Nothing.
  ''' </summary>
  Protected Overrides ReadOnly Property Kryteria() As String
    Get
      Kryteria = mvarFiltr.ToText
    End Get
  End Property

  ''' <summary>
  ''' Leaving the id at its default 0 selects filter mode.
  ''' </summary>
  Public Sub New(ByVal lObjFiltr As CFiltrDokumentyCzynszowe, Optional ByVal lIdDokumentu As Integer = 0)
    MyBase.New("DokCzPowBV")
    mvarFiltr = lObjFiltr
    mvarIdDokumentu = lIdDokumentu
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjReportTable As CReportTable
    Dim lObjSqlCommand As CSqlCommand

    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbDokumenty")
    lObjSqlCommand.Command = "SELECT Id, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, NrKolejny, DataDokumentu, NrDokumentu, Tresc, TerminPlatnosci, IdSposobuZaplaty, NazwaSposobuZaplaty, DataOd, DataDo, IdTekstu, IdLokalu, NrLokalu, IdTypuLokalu, NazwaTypuLokalu, IdBudynku, NazwaBudynku, UlicaBudynku, PocztaBudynku, IdOsiedla, NazwaOsiedla, IdNieruchomosci, NazwaNieruchomosci, " & _
                              "IdPlatnika, NazwaPlatnika, MiejscowoscPlatnika, UlicaPlatnika, PocztaPlatnika, NipPlatnika, IdWlasciciela, NazwaWlasciciela, MiejscowoscWlasciciela, UlicaWlasciciela, PocztaWlasciciela, NipWlasciciela, VatOd"
    lObjSqlCommand.From = "FROM V_DOKUMENTY_CZYNSZOWE"
    ' Only a positive id selects one document; 0 or a negative value falls back to the filter.
    If mvarIdDokumentu > 0 Then
      lObjSqlCommand.WhereItems.Add("Id = " & mvarIdDokumentu)
    Else
      mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
    End If
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)

    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbPozycje")
    lObjSqlCommand.Command = "SELECT Id, IdDokumentuCzynszowego, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, IdLokalu, IdPlatnika, IdWlasciciela, DataDokumentu, Ksiegi, IdBudynku, IdTypuLokalu, IdOsiedla, IdNieruchomosci, " & _
                              "IdSkladnika, SortSkladnika, NazwaSkladnika, Pkwiu, IdZestawuSkladnikow, NazwaZestawuSkladnikow, SortZestawuSkladnikow, Ilosc, IdJm, NazwaJm, CenaNetto, CenaBrutto, IdStawkiVat, NazwaStawkiVat, Stawka, " & _
                              "WrNetto, WrVat, WrBrutto"
    lObjSqlCommand.From = "FROM V_DOKUMENTY_CZYNSZOWE_POZYCJE"
    If mvarIdDokumentu > 0 Then
      ' Items are matched by IdDokumentuCzynszowego, the id of the document they belong to.
      lObjSqlCommand.WhereItems.Add("IdDokumentuCzynszowego = " & mvarIdDokumentu)
    Else
      mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
    End If
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)

    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbRachunkiBankowe")
    lObjSqlCommand.Command = "SELECT V_DOKUMENTY_CZYNSZOWE.Id AS IdDokumentu, tbRachunkiBankowe.NazwaBanku, tbRachunkiBankowePozycjiSlownika.NrRachunku, tbRachunkiBankowe.Nazwa"
    ' The inner join pairs each document with its payer's dictionary entry; the right outer join
    ' keeps that pair even when the payer has no bank account, leaving bank columns NULL, and a
    ' payer with several accounts yields one row per account.
    lObjSqlCommand.From = "FROM tbRachunkiBankowePozycjiSlownika RIGHT OUTER JOIN tbPozycjeSlownikow INNER JOIN V_DOKUMENTY_CZYNSZOWE ON tbPozycjeSlownikow.Id = V_DOKUMENTY_CZYNSZOWE.IdPlatnika ON tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id"
    If mvarIdDokumentu > 0 Then
      lObjSqlCommand.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.Id = " & mvarIdDokumentu)
    Else
      mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
    End If
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)

    lObjSqlCommand = New CSqlCommand()
    lObjReportTable = New CReportTable("tbTeksty")
    ' No condition is added, so every text is loaded; documents refer to one through IdTekstu.
    lObjSqlCommand.Command = "SELECT Id, Tresc"
    lObjSqlCommand.From = "FROM tbTeksty"
    lObjReportTable.SqlCommand = lObjSqlCommand
    Me.Tables.Add(lObjReportTable)

    ' Default tables with no extra conditions.
    Me.Tables.Add(GetDefaultReportTable("tbOsiedla", ""))
    Me.Tables.Add(GetDefaultReportTable("tbBudynki", ""))

    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.UserName)
    AddTextField(CBaseReport.eTextFieldsType.Licencja)
    AddTextField(CBaseReport.eTextFieldsType.Wersja)
  End Sub

  Public Overloads Overrides Function IsDataSetReport() As Boolean
    IsDataSetReport = True
  End Function
End Class
