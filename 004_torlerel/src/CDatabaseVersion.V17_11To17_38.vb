' Holds a series of schema-upgrade steps that add missing columns, tables, indexes and relations
' to the database, one step per version number. Each step checks for a column or table before
' creating it, so a step run again on a database that already has its changes skips them. Each
' step starts from a fresh CRet and gates each block on BResult. Inside a block, every create call
' overwrites lRet, so the value returned is the result of the last call that ran. The sales and
' rent document step also moves existing data: after building its new position tables it fills
' them from referenced source documents, but only while those tables are still empty.
Partial Public Class CDatabaseVersion

#Region "JPK PD Znaczniki - 17.38"
  Friend Function Chk_v17_38_JPK_KR_PD_ZnacznikiKont() As CRet
    Dim lRet As New CRet
    Dim lTable As String = ""

    ' If a fresh CRet does not report success, nothing below runs and that CRet is returned
    ' unchanged; every step in this class opens with the same guard.
    If lRet.BResult Then
      lTable = "tbKonta"
      ' Each of the three varchar(50) columns gets the SQL literal '' as its default, so account
      ' rows that already exist receive an empty string; a column already present is skipped on
      ' its own, so a partial earlier run is completed here.
      If Not lDbTools.ExistColumn(lTable, "JPK_KR_PD_S_12_1") Then lRet = lDbTools.CreateColumn(lTable, "JPK_KR_PD_S_12_1", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "JPK_KR_PD_S_12_2") Then lRet = lDbTools.CreateColumn(lTable, "JPK_KR_PD_S_12_2", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "JPK_KR_PD_S_12_3") Then lRet = lDbTools.CreateColumn(lTable, "JPK_KR_PD_S_12_3", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
    End If

    Return lRet
  End Function
#End Region

#Region "Zalaczniki dla Raportow Ks - 17.36"
  ''' <summary>
  ''' Adds two columns to tbGlobalConfig and then builds three tables. The first table is related to
  ''' tbRaportyKs, and the other two are related to the first. The first table must exist before the
  ''' other two, because their relations point at its Id column.
  ''' </summary>
  Friend Function Chk_v17_36_ZalacznikiRaportowKs() As CRet
    Dim lRet As New CRet
    Dim lTable As String

    If lRet.BResult Then
      lTable = "tbGlobalConfig"
      ' GlosEmailDaty defaults to 1 and GlosEmailTekst to '', so the config rows already present
      ' get those values.
      If Not lDbTools.ExistColumn(lTable, "GlosEmailDaty") Then lRet = lDbTools.CreateColumn(lTable, "GlosEmailDaty", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
      If Not lDbTools.ExistColumn(lTable, "GlosEmailTekst") Then lRet = lDbTools.CreateColumn(lTable, "GlosEmailTekst", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "''")
    End If

    ' This block is gated on the result of the last config column call that ran in the block
    ' above.
    If lRet.BResult Then
      lTable = "tbZalacznikiRaportowKs"
      If Not lDbTools.ExistTable(lTable) Then
        ' Uses a different base-table helper than the two tables below. Its columns are added only
        ' in this creation pass, so if the table already exists none of the columns below are
        ' checked or added.
        lRet = lDbTools.CreatePVTableDbItemSort(lTable)

        ' Most columns here pass "" as the default; the table was just created, so there are no
        ' existing rows that need a value.
        lRet = lDbTools.CreateColumn(lTable, "IdRaportuKs", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "Rodzaj", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "Podzial", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "TypKwoty", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "NazwaKwoty", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTable, "SumaKwoty", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "TekstRtf", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTable, "TekstStopkiRtf", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTable, "Aktywny", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "NowaStrona", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "UkryjDataWydruku", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "UkryjNrStrony", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "RejestryAkcja", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

        ' The index is named after the column, without the IX_ prefix used in later steps; it must
        ' follow the column creation above.
        lRet = lDbTools.CreateIndex(lTable, "IdRaportuKs", "IdRaportuKs", False)

        ' Links IdRaportuKs to tbRaportyKs.Id, so tbRaportyKs must already exist; this step does
        ' not create it.
        lRet = lDbTools.CreateRelation(lTable, "IdRaportuKs", "tbRaportyKs", "Id", "")
      End If

      ' This table is checked even when the table above already existed, so a database holding
      ' only some of the three tables gets just the missing ones.
      lTable = "tbKontaZalacznikowRaportowKs"
      If Not lDbTools.ExistTable(lTable) Then
        lRet = lDbTools.CreatePVTable(lTable)

        lRet = lDbTools.CreateColumn(lTable, "IdZalacznika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "NrKonta", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")

        lRet = lDbTools.CreateIndex(lTable, "IdZalacznika", "IdZalacznika", False)

        ' Relation back to tbZalacznikiRaportowKs.Id, which is why that table is built first in
        ' this method.
        lRet = lDbTools.CreateRelation(lTable, "IdZalacznika", "tbZalacznikiRaportowKs", "Id", "")
      End If

      lTable = "tbRejestryZalacznikowRaportowKs"
      If Not lDbTools.ExistTable(lTable) Then
        lRet = lDbTools.CreatePVTable(lTable)

        lRet = lDbTools.CreateColumn(lTable, "IdZalacznika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "SymbolRejestru", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "")

        lRet = lDbTools.CreateIndex(lTable, "IdZalacznika", "IdZalacznika", False)

        ' Same index and relation pattern as the table above; the column set differs only in
        ' SymbolRejestru, limited to 5 characters.
        lRet = lDbTools.CreateRelation(lTable, "IdZalacznika", "tbZalacznikiRaportowKs", "Id", "")
      End If
    End If

    Return lRet
  End Function
#End Region

#Region "Raporty Ks ze Szczegolowymi Dodatkowymi Informacjami - 17.35"
  ''' <summary>
  ''' Adds OpisDod as nvarchar(max) with the flag set to True and no default, the same combination
  ''' the 17.22 step uses for its datetime Src columns.
  ''' </summary>
  Friend Function Chk_v17_35_RaportyKs() As CRet
    Dim lRet As New CRet
    Dim lTable As String

    If lRet.BResult Then
      lTable = "tbRaportyKs"
      If Not lDbTools.ExistColumn(lTable, "OpisDod") Then lRet = lDbTools.CreateColumn(lTable, "OpisDod", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, True, "")
    End If

    Return lRet
  End Function
#End Region

#Region "Raporty Ks z tekstem stopki - 17.34"
  ''' <summary>
  ''' Adds eleven columns to tbRaportyKs. Six of them are colour channels, added in two groups of
  ''' three with one existence check per group; the rest are checked one by one.
  ''' </summary>
  Friend Function Chk_v17_34_RaportyKs() As CRet
    Dim lRet As New CRet
    Dim lTable As String

    If lRet.BResult Then
      lTable = "tbRaportyKs"
      ' IdTekstuStopki gets the True flag and no default, unlike the smallint columns below, which
      ' all default to 0.
      If Not lDbTools.ExistColumn(lTable, "IdTekstuStopki") Then lRet = lDbTools.CreateColumn(lTable, "IdTekstuStopki", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

      If Not lDbTools.ExistColumn(lTable, "NewSection") Then lRet = lDbTools.CreateColumn(lTable, "NewSection", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      ' The three ForeColor columns are handled as one unit. Only R is checked, so R is added last,
      ' only when G and B are in place.
      If Not lDbTools.ExistColumn(lTable, "ForeColorR") Then
        ' G and B go through CreateColumnIfNotExist because a run that stopped after G or B leaves
        ' them in place while R is still missing. Plain CreateColumn on them would then try to add
        ' a column that already exists.
        lRet = lDbTools.CreateColumnIfNotExist(lTable, "ForeColorG", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTable, "ForeColorB", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        If lRet.BResult Then lRet = lDbTools.CreateColumn(lTable, "ForeColorR", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      End If
      ' Same three-step pattern as the ForeColor group, but every channel defaults to 255.
      ' Existing rows therefore get 255,255,255 (white in RGB terms), while the ForeColor group
      ' starts them at 0,0,0 (black).
      If Not lDbTools.ExistColumn(lTable, "BackColorR") Then
        lRet = lDbTools.CreateColumnIfNotExist(lTable, "BackColorG", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "255")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTable, "BackColorB", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "255")
        If lRet.BResult Then lRet = lDbTools.CreateColumn(lTable, "BackColorR", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "255")
      End If
      ' The remaining three flags are checked one by one and default to 0; each runs whether or
      ' not the colour groups above were created.
      If Not lDbTools.ExistColumn(lTable, "UkryjDataWydruku") Then lRet = lDbTools.CreateColumn(lTable, "UkryjDataWydruku", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      If Not lDbTools.ExistColumn(lTable, "UkryjNrStrony") Then lRet = lDbTools.CreateColumn(lTable, "UkryjNrStrony", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      If Not lDbTools.ExistColumn(lTable, "UkryjKryteria") Then lRet = lDbTools.CreateColumn(lTable, "UkryjKryteria", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
    End If

    Return lRet
  End Function
#End Region

#Region "Konfiguracja Dokumentow Czynszowych i QrCode - 17.29"
  ''' <summary>
  ''' Adds eight tbGlobalConfig columns, each checked separately, so a database holding some of them
  ''' gets only the rest.
  ''' </summary>
  Friend Function Chk_v17_29_GlobalConfig() As CRet
    Dim lRet As New CRet
    Dim lTable As String

    If lRet.BResult Then
      lTable = "tbGlobalConfig"

      If Not lDbTools.ExistColumn(lTable, "DokCzPowZbDokPodzialNaBudynki") Then lRet = lDbTools.CreateColumn(lTable, "DokCzPowZbDokPodzialNaBudynki", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")

      ' QrCodeShow defaults to 1 for existing rows, while the other two smallint columns in this
      ' block default to 0.
      If Not lDbTools.ExistColumn(lTable, "QrCodeShow") Then lRet = lDbTools.CreateColumn(lTable, "QrCodeShow", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
      If Not lDbTools.ExistColumn(lTable, "QrCodeTrescDokCzPowZbDok") Then lRet = lDbTools.CreateColumn(lTable, "QrCodeTrescDokCzPowZbDok", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "QrCodeOpis") Then lRet = lDbTools.CreateColumn(lTable, "QrCodeOpis", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")

      ' The varchar columns here use widths of 200 or 50 and all default to '', so existing config
      ' rows get empty strings.
      If Not lDbTools.ExistColumn(lTable, "DokCzPowZbDokTytul") Then lRet = lDbTools.CreateColumn(lTable, "DokCzPowZbDokTytul", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "DokCzPowZbDokOpisKwotyRazemPokaz") Then lRet = lDbTools.CreateColumn(lTable, "DokCzPowZbDokOpisKwotyRazemPokaz", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      If Not lDbTools.ExistColumn(lTable, "DokCzPowZbDokOpisKwotyRazemUjemna") Then lRet = lDbTools.CreateColumn(lTable, "DokCzPowZbDokOpisKwotyRazemUjemna", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "DokCzPowZbDokOpisKwotyRazemDodatnia") Then lRet = lDbTools.CreateColumn(lTable, "DokCzPowZbDokOpisKwotyRazemDodatnia", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Step for 17.28, kept in the 17.29 region; it adds one varchar(100) column to tbGlobalConfig
  ''' with '' as the default.
  ''' </summary>
  Friend Function Chk_v17_28_GlobalConfig_QrCode() As CRet
    Dim lRet As New CRet
    Dim lTable As String

    If lRet.BResult Then
      lTable = "tbGlobalConfig"
      If Not lDbTools.ExistColumn(lTable, "QrCodeTrescWezwPotw") Then lRet = lDbTools.CreateColumn(lTable, "QrCodeTrescWezwPotw", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
    End If

    Return lRet
  End Function
#End Region

#Region "Wyciagi Bankowe CSV - Obsluga Kontrahentow - 17.26"
  Friend Function Chk_v17_26_FormatyWbCsv() As CRet
    Dim lRet As New CRet

    If lRet.BResult Then
      ' The table name is a constant scoped to this If block; the smallint added below defaults to
      ' 0 for existing rows.
      Const L_CsvFormatyWbCsv As String = "tbFormatyWbCsv"
      If Not lDbTools.ExistColumn(L_CsvFormatyWbCsv, "TrescDolaczKontrah") Then lRet = lDbTools.CreateColumn(L_CsvFormatyWbCsv, "TrescDolaczKontrah", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
    End If

    Return lRet
  End Function
#End Region

#Region "Obsługa Domofonów i Bram z Lokalach - 17.22"
  ''' <summary>
  ''' Adds two varchar(50) columns to tbLokale, each defaulting to '' and checked on its own.
  ''' </summary>
  Friend Function Chk_v17_22_Lokale() As CRet
    Dim lRet As New CRet

    If lRet.BResult Then
      Const C_Table As String = "tbLokale"
      If Not lDbTools.ExistColumn(C_Table, "KodDomofonu") Then lRet = lDbTools.CreateColumn(C_Table, "KodDomofonu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If Not lDbTools.ExistColumn(C_Table, "KodBramy") Then lRet = lDbTools.CreateColumn(C_Table, "KodBramy", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Adds an int column defaulting to 0 to tbGlosy, then creates tbLokaleGlosow, which pairs rows
  ''' of tbGlosy with rows of tbLokale. The table block runs only if the column step left lRet
  ''' successful.
  ''' </summary>
  Friend Function Chk_v17_22_LokaleGlosow() As CRet
    Dim lRet As New CRet
    Dim lTable As String

    If lRet.BResult Then
      lTable = "tbGlosy"
      If Not lDbTools.ExistColumn(lTable, "IloscLokali") Then lRet = lDbTools.CreateColumn(lTable, "IloscLokali", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
    End If

    If lRet.BResult Then
      lTable = "tbLokaleGlosow"
      If Not lDbTools.ExistTable(lTable) Then
        lRet = lDbTools.CreatePVTable(lTable)

        lRet = lDbTools.CreateColumn(lTable, "IdGlosu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "IdLokalu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

        ' Index over the pair IdGlosu,IdLokalu, named by concatenation as
        ' IX_tbLokaleGlosow_IdGlosu_IdLokalu. It is the only index in this class created with True
        ' as the last argument.
        lRet = lDbTools.CreateIndex(lTable, "IX_" & lTable & "_IdGlosu_IdLokalu", "IdGlosu,IdLokalu", True)

        ' Both relations come after the index and need tbGlosy and tbLokale to exist with an Id
        ' column.
        lRet = lDbTools.CreateRelation(lTable, "IdGlosu", "tbGlosy", "Id", "")
        lRet = lDbTools.CreateRelation(lTable, "IdLokalu", "tbLokale", "Id", "")
      End If
    End If

    Return lRet
  End Function
#End Region

#Region "KOREKTY - Dokumenty Sprzedazy i Dokumenty Czynszowe TYP Korekta -> Pola z KSEF - 17.22"

  ''' <summary>
  ''' Runs two parallel parts, sales documents first and rent documents second. Each part adds
  ''' source-document columns to the header table, creates a source-position table, and then makes a
  ''' one-time data copy from existing reference rows. Each later block is gated on lRet from the
  ''' block before it.
  ''' </summary>
  Friend Function Chk_v17_22_KorektyDokumentySprzedazyICzynszowe() As CRet
    Dim lRet As New CRet
    Dim lTable As String

    If lRet.BResult Then
      lTable = "tbDokumentySprzedazy"
      ' The new text and number columns default to '' or 0. The two datetime columns get the True
      ' flag and no default, so existing documents have no source date until the backfill below
      ' sets one.
      If Not lDbTools.ExistColumn(lTable, "NrKsef") Then lRet = lDbTools.CreateColumn(lTable, "NrKsef", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "IdDokumentuSrc") Then lRet = lDbTools.CreateColumn(lTable, "IdDokumentuSrc", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      If Not lDbTools.ExistColumn(lTable, "RokDokumentuSrc") Then lRet = lDbTools.CreateColumn(lTable, "RokDokumentuSrc", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      If Not lDbTools.ExistColumn(lTable, "NrDokumentuSrc") Then lRet = lDbTools.CreateColumn(lTable, "NrDokumentuSrc", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "DataDokumentuSrc") Then lRet = lDbTools.CreateColumn(lTable, "DataDokumentuSrc", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If Not lDbTools.ExistColumn(lTable, "DataZdarzeniaSrc") Then lRet = lDbTools.CreateColumn(lTable, "DataZdarzeniaSrc", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If Not lDbTools.ExistColumn(lTable, "NrKsefSrc") Then lRet = lDbTools.CreateColumn(lTable, "NrKsefSrc", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
    End If

    If lRet.BResult Then
      lTable = "tbPozycjeDokumentowSprzedazySrc"
      If Not lDbTools.ExistTable(lTable) Then
        lRet = lDbTools.CreatePVTable(lTable)

        lRet = lDbTools.CreateColumn(lTable, "IdDokumentuSprzedazy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "IdTowaru", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        ' Ilosc is decimal(19,4) with default 0, allowing 15 digits before the point and 4 after;
        ' the other columns pass no default because the table is new and empty.
        lRet = lDbTools.CreateColumn(lTable, "Ilosc", CSqlDatabaseTools.eFieldType.[decimal], 19, 4, False, "0")
        lRet = lDbTools.CreateColumn(lTable, "IdJm", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "CenaNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "CenaBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "IdStawkiVat", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "WrNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "WrVat", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "WrBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")

        ' Index names are built from the table name, for example
        ' IX_tbPozycjeDokumentowSprzedazySrc_IdTowaru.
        lRet = lDbTools.CreateIndex(lTable, "IX_" & lTable & "_IdDokumentuSprzedazy", "IdDokumentuSprzedazy", False)
        lRet = lDbTools.CreateIndex(lTable, "IX_" & lTable & "_IdTowaru", "IdTowaru", False)
        lRet = lDbTools.CreateIndex(lTable, "IX_" & lTable & "_IdJm", "IdJm", False)
        lRet = lDbTools.CreateIndex(lTable, "IX_" & lTable & "_IdStawkiVat", "IdStawkiVat", False)

        ' These relations require tbTowary, tbJm and tbStawkiVat to exist with an Id column,
        ' besides the header table.
        lRet = lDbTools.CreateRelation(lTable, "IdDokumentuSprzedazy", "tbDokumentySprzedazy", "Id", "")
        lRet = lDbTools.CreateRelation(lTable, "IdTowaru", "tbTowary", "Id", "")
        lRet = lDbTools.CreateRelation(lTable, "IdJm", "tbJm", "Id", "")
        lRet = lDbTools.CreateRelation(lTable, "IdStawkiVat", "tbStawkiVat", "Id", "")
      End If

      ' The backfill runs only while the source-position table is empty, so it happens once: after
      ' the INSERT adds rows, later runs skip both statements. If there are no source positions at
      ' all, the table stays empty and both statements run again next time, rewriting the same
      ' values and inserting nothing.
      If lRet.BResult Then
        Dim lisRows As Boolean = False
        lRet = lDbTools.HasRows("tbPozycjeDokumentowSprzedazySrc", lisRows)

        If lRet.BResult And Not lisRows Then
          Dim lSqlCommand As New CSqlCommand

          ' For each sales document with a reference row of type 10, copies the referenced
          ' document's Id, year, number, dates and NrKsef onto it. Example: a reference row with
          ' IdDokumentu 7 and IdRef 3 sets document 7's IdDokumentuSrc to 3 and its
          ' RokDokumentuSrc to the year of document 3's DataDokumentu, such as 2023.
          lSqlCommand.Command = "UPDATE tbDokumentySprzedazy SET IdDokumentuSrc=DSSRC.Id, RokDokumentuSrc=year(DSSRC.DataDokumentu), NrDokumentuSrc = DSSRC.NrDokumentu, DataDokumentuSrc=DSSRC.DataDokumentu,DataZdarzeniaSrc=DSSRC.DataZdarzenia,NrKsefSrc=DSSRC.NrKsef"
          lSqlCommand.From = "FROM tbDokumentySprzedazy INNER JOIN tbDokSprzRefItems AS DSREF ON tbDokumentySprzedazy.Id = DSREF.IdDokumentu INNER JOIN tbDokumentySprzedazy AS DSSRC ON DSREF.IdRef = DSSRC.Id"
          lSqlCommand.WhereItems.Add("DSREF.IdRefType = 10")
          lRet = lDbTools.ExecuteSqlCommand(lSqlCommand)

          ' A fresh command is needed here; reusing the first one would carry over its FROM and
          ' the condition already added to WhereItems.
          lSqlCommand = New CSqlCommand
          ' Copies every position of each type-10 source document under the referring document.
          ' IdDokumentuSprzedazy is DS.Id, and CrDateTime, UpDateTime and OwnerId are also taken
          ' from DS, not from the position. Document 7 referring to document 3, which has two
          ' positions, gets two rows, both with IdDokumentuSprzedazy 7.
          lSqlCommand.Command = "INSERT INTO tbPozycjeDokumentowSprzedazySrc (CrDateTime, UpDateTime, OwnerId, IdDokumentuSprzedazy,IdTowaru,Ilosc,IdJm, CenaNetto, CenaBrutto, IdStawkiVat,WrNetto,WrVat,WrBrutto) SELECT DS.CrDateTime, DS.UpDateTime, DS.OwnerId, DS.Id,PDSSRC.IdTowaru, PDSSRC.Ilosc, PDSSRC.IdJm, PDSSRC.CenaNetto, PDSSRC.CenaBrutto,PDSSRC.IdStawkiVat,PDSSRC.WrNetto,PDSSRC.WrVat,PDSSRC.WrBrutto"
          lSqlCommand.From = "FROM tbDokumentySprzedazy DS INNER JOIN tbDokSprzRefItems DSREF ON DS.Id = DSREF.IdDokumentu INNER JOIN tbDokumentySprzedazy DSSRC ON DSREF.IdRef = DSSRC.Id INNER JOIN tbPozycjeDokumentowSprzedazy PDSSRC ON PDSSRC.IdDokumentuSprzedazy = DSSRC.Id"
          ' Rows are inserted in the order of the source positions' Id.
          lSqlCommand.OrderBy = "ORDER BY PDSSRC.Id"
          lSqlCommand.WhereItems.Add("DSREF.IdRefType = 10")
          lRet = lDbTools.ExecuteSqlCommand(lSqlCommand)
        End If
      End If
    End If

    If lRet.BResult Then
      ' The rent part mirrors the sales part: the same seven header columns with the same types,
      ' widths and defaults.
      lTable = "tbDokumentyCzynszowe"
      If Not lDbTools.ExistColumn(lTable, "NrKsef") Then lRet = lDbTools.CreateColumn(lTable, "NrKsef", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "IdDokumentuSrc") Then lRet = lDbTools.CreateColumn(lTable, "IdDokumentuSrc", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      If Not lDbTools.ExistColumn(lTable, "RokDokumentuSrc") Then lRet = lDbTools.CreateColumn(lTable, "RokDokumentuSrc", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      If Not lDbTools.ExistColumn(lTable, "NrDokumentuSrc") Then lRet = lDbTools.CreateColumn(lTable, "NrDokumentuSrc", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "DataDokumentuSrc") Then lRet = lDbTools.CreateColumn(lTable, "DataDokumentuSrc", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If Not lDbTools.ExistColumn(lTable, "DataZdarzeniaSrc") Then lRet = lDbTools.CreateColumn(lTable, "DataZdarzeniaSrc", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If Not lDbTools.ExistColumn(lTable, "NrKsefSrc") Then lRet = lDbTools.CreateColumn(lTable, "NrKsefSrc", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
    End If

    If lRet.BResult Then
      lTable = "tbPozycjeDokumentowCzynszowychSrc"
      If Not lDbTools.ExistTable(lTable) Then
        lRet = lDbTools.CreatePVTable(lTable)

        ' IdSkladnika takes the place of IdTowaru from the sales table and is related to
        ' tbSkladniki below; the other columns match the sales source-position table.
        lRet = lDbTools.CreateColumn(lTable, "IdDokumentuCzynszowego", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "IdSkladnika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "Ilosc", CSqlDatabaseTools.eFieldType.[decimal], 19, 4, False, "0")
        lRet = lDbTools.CreateColumn(lTable, "IdJm", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "CenaNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "CenaBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "IdStawkiVat", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "WrNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "WrVat", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTable, "WrBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")

        lRet = lDbTools.CreateIndex(lTable, "IX_" & lTable & "_IdDokumentuCzynszowego", "IdDokumentuCzynszowego", False)
        lRet = lDbTools.CreateIndex(lTable, "IX_" & lTable & "_IdSkladnika", "IdSkladnika", False)
        lRet = lDbTools.CreateIndex(lTable, "IX_" & lTable & "_IdJm", "IdJm", False)
        lRet = lDbTools.CreateIndex(lTable, "IX_" & lTable & "_IdStawkiVat", "IdStawkiVat", False)

        lRet = lDbTools.CreateRelation(lTable, "IdDokumentuCzynszowego", "tbDokumentyCzynszowe", "Id", "")
        lRet = lDbTools.CreateRelation(lTable, "IdSkladnika", "tbSkladniki", "Id", "")
        lRet = lDbTools.CreateRelation(lTable, "IdJm", "tbJm", "Id", "")
        lRet = lDbTools.CreateRelation(lTable, "IdStawkiVat", "tbStawkiVat", "Id", "")
      End If

      ' Same run-once rule as the sales part: the copy runs only while
      ' tbPozycjeDokumentowCzynszowychSrc has no rows.
      If lRet.BResult Then
        Dim lisRows As Boolean = False
        lRet = lDbTools.HasRows("tbPozycjeDokumentowCzynszowychSrc", lisRows)

        If lRet.BResult And Not lisRows Then
          Dim lSqlCommand As New CSqlCommand

          ' Same header update as for sales, but driven by tbDokCzRefItems rows whose IdRefType is
          ' 2 rather than 10.
          lSqlCommand.Command = "UPDATE tbDokumentyCzynszowe SET IdDokumentuSrc=DCSRC.Id, RokDokumentuSrc=year(DCSRC.DataDokumentu), NrDokumentuSrc = DCSRC.NrDokumentu, DataDokumentuSrc=DCSRC.DataDokumentu,DataZdarzeniaSrc=DCSRC.DataZdarzenia,NrKsefSrc=DCSRC.NrKsef"
          lSqlCommand.From = "FROM tbDokumentyCzynszowe INNER JOIN tbDokCzRefItems AS DCREF ON tbDokumentyCzynszowe.Id = DCREF.IdDokumentu INNER JOIN tbDokumentyCzynszowe AS DCSRC ON DCREF.IdRef = DCSRC.Id"
          lSqlCommand.WhereItems.Add("DCREF.IdRefType = 2")
          lRet = lDbTools.ExecuteSqlCommand(lSqlCommand)

          lSqlCommand = New CSqlCommand
          ' Copies each referenced rent document's positions under the referring document, with
          ' timestamps and OwnerId taken from the referring document DC and rows ordered by the
          ' source position Id.
          lSqlCommand.Command = "INSERT INTO tbPozycjeDokumentowCzynszowychSrc (CrDateTime, UpDateTime, OwnerId, IdDokumentuCzynszowego,IdSkladnika,Ilosc,IdJm, CenaNetto, CenaBrutto, IdStawkiVat,WrNetto,WrVat,WrBrutto) SELECT DC.CrDateTime, DC.UpDateTime, DC.OwnerId, DC.Id,PDCSRC.IdSkladnika, PDCSRC.Ilosc, PDCSRC.IdJm, PDCSRC.CenaNetto, PDCSRC.CenaBrutto,PDCSRC.IdStawkiVat,PDCSRC.WrNetto,PDCSRC.WrVat,PDCSRC.WrBrutto"
          lSqlCommand.From = "FROM tbDokumentyCzynszowe DC INNER JOIN tbDokCzRefItems DCREF ON DC.Id = DCREF.IdDokumentu INNER JOIN tbDokumentyCzynszowe DCSRC ON DCREF.IdRef = DCSRC.Id INNER JOIN tbPozycjeDokumentowCzynszowych PDCSRC ON PDCSRC.IdDokumentuCzynszowego = DCSRC.Id"
          lSqlCommand.OrderBy = "ORDER BY PDCSRC.Id"
          lSqlCommand.WhereItems.Add("DCREF.IdRefType = 2")
          lRet = lDbTools.ExecuteSqlCommand(lSqlCommand)
        End If
      End If
    End If

    Return lRet
  End Function
#End Region

#Region "Integracja z KSeF - 17.21"
  ''' <summary>
  ''' Adds two columns to tbGlobalConfig, one to tbKraje and five to tbPozycjeSlownikow, in three
  ''' blocks; each block is gated on lRet from the block before.
  ''' </summary>
  Friend Function Chk_v17_21_Ksef() As CRet
    Dim lRet As New CRet
    Dim lTable As String

    If lRet.BResult Then
      lTable = "tbGlobalConfig"

      ' The default is the SQL literal 'PL' rather than '', so existing config rows get PL.
      If Not lDbTools.ExistColumn(lTable, "FirmaPrefiksPodatnika") Then lRet = lDbTools.CreateColumn(lTable, "FirmaPrefiksPodatnika", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "'PL'")
      If Not lDbTools.ExistColumn(lTable, "FirmaNrEORI") Then lRet = lDbTools.CreateColumn(lTable, "FirmaNrEORI", CSqlDatabaseTools.eFieldType.varchar, 256, 0, False, "''")
    End If

    If lRet.BResult Then
      lTable = "tbKraje"
      ' Kod is varchar(10) with '' as the default, so existing country rows start with an empty
      ' code.
      If Not lDbTools.ExistColumn(lTable, "Kod") Then lRet = lDbTools.CreateColumn(lTable, "Kod", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
    End If

    If lRet.BResult Then
      lTable = "tbPozycjeSlownikow"
      If Not lDbTools.ExistColumn(lTable, "NrEORI") Then lRet = lDbTools.CreateColumn(lTable, "NrEORI", CSqlDatabaseTools.eFieldType.varchar, 256, 0, False, "''")
      ' CStr of the enum member yields the literal "1", so existing dictionary entries get Typ 1.
      If Not lDbTools.ExistColumn(lTable, "Typ") Then lRet = lDbTools.CreateColumn(lTable, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, CStr(CPozycjaSlownika.ETyp.Krajowy))
      ' The remaining text columns default to '' with widths 20, 50 and 10.
      If Not lDbTools.ExistColumn(lTable, "NrVatUE") Then lRet = lDbTools.CreateColumn(lTable, "NrVatUE", CSqlDatabaseTools.eFieldType.varchar, 20, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "NrID") Then lRet = lDbTools.CreateColumn(lTable, "NrID", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If Not lDbTools.ExistColumn(lTable, "NrIDKodKraju") Then lRet = lDbTools.CreateColumn(lTable, "NrIDKodKraju", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
    End If

    Return lRet
  End Function
#End Region

#Region "GlosowanieLink"
  ''' <summary>
  ''' Adds a smallint defaulting to 0 and a varchar(200) defaulting to '' to tbGlosy. The second
  ''' block adds a text column to tbPrzesylkiEmail only if the first block left lRet successful.
  ''' </summary>
  Friend Function Chk_v17_15_GlosowanieLink() As CRet
    Dim lRet As New CRet
    Dim lTable As String

    If lRet.BResult Then
      lTable = "tbGlosy"
      If Not lDbTools.ExistColumn(lTable, "INetTyp") Then lRet = lDbTools.CreateColumn(lTable, "INetTyp", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      If Not lDbTools.ExistColumn(lTable, "INetLink") Then lRet = lDbTools.CreateColumn(lTable, "INetLink", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
    End If

    If lRet.BResult Then
      lTable = "tbPrzesylkiEmail"
      ' Uses the text type rather than a sized varchar, with '' as the default for existing rows.
      If Not lDbTools.ExistColumn(lTable, "TrescHtml") Then lRet = lDbTools.CreateColumn(lTable, "TrescHtml", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "''")
    End If

    Return lRet
  End Function
#End Region

#Region "Swiadectwa Energetyczne"
  ''' <summary>
  ''' Creates tbSwiadectwaEnergetyczne once, through the DbObject variant of the base-table helper.
  ''' If the table already exists, none of its columns or relations are checked.
  ''' </summary>
  Friend Function Chk_v17_11_SwiadectwaEnergetyczne() As CRet
    Dim lRet As New CRet

    If lRet.BResult Then
      Const C_Table As String = "tbSwiadectwaEnergetyczne"
      If Not lDbTools.ExistTable(C_Table) Then
        lRet = lDbTools.CreatePVTableDbObject(C_Table)

        ' Every column here is created without a default; the table has just been created, so no
        ' rows need a value.
        lRet = lDbTools.CreateColumn(C_Table, "IdLokalu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

        lRet = lDbTools.CreateColumn(C_Table, "NumerSwiadectwa", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "")

        ' decimal(14,4) holds up to 10 digits before the point and 4 after, so the largest value
        ' is 9999999999.9999; the five decimal columns below use the same size.
        lRet = lDbTools.CreateColumn(C_Table, "PowierzchniaRTP", CSqlDatabaseTools.eFieldType.[decimal], 14, 4, False, "")

        lRet = lDbTools.CreateColumn(C_Table, "DataWystawienia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(C_Table, "DataWaznosci", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")

        lRet = lDbTools.CreateColumn(C_Table, "IdJm", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(C_Table, "WRZEU", CSqlDatabaseTools.eFieldType.[decimal], 14, 4, False, "")
        lRet = lDbTools.CreateColumn(C_Table, "WRZEK", CSqlDatabaseTools.eFieldType.[decimal], 14, 4, False, "")
        lRet = lDbTools.CreateColumn(C_Table, "WRZNEP", CSqlDatabaseTools.eFieldType.[decimal], 14, 4, False, "")
        lRet = lDbTools.CreateColumn(C_Table, "JWECO2", CSqlDatabaseTools.eFieldType.[decimal], 14, 4, False, "")
        lRet = lDbTools.CreateColumn(C_Table, "UOZE", CSqlDatabaseTools.eFieldType.[decimal], 14, 4, False, "")

        lRet = lDbTools.CreateRelation(C_Table, "IdBudynku", "tbBudynki", "Id", "")
        ' The relations are created after the columns they use exist, and they need tbLokale and
        ' tbJm to exist with an Id column.
        lRet = lDbTools.CreateRelation(C_Table, "IdLokalu", "tbLokale", "Id", "")
        lRet = lDbTools.CreateRelation(C_Table, "IdJm", "tbJm", "Id", "")
      End If
    End If

    Return lRet
  End Function
#End Region

End Class
