' Upgrades the database schema for three program versions by adding missing columns, and in one
' case an index, to a fixed list of tables, so each check can run again on a database that is
' already upgraded. Each function starts its own CRet and guards each table section with
' lRet.BResult, so a failed column creation skips every later section and is returned to the
' caller. All database work goes through the shared lDbTools helper: ExistColumn or
' CreateColumnIfNotExist decides whether a column is added, CreateColumn alters the table, and
' GetDataTableOrNothing with ExecuteNonQuerySqlCommand fills new text columns from the dictionary,
' goods and component tables. The 18.0.6 check covers Ksef sending, per-document status and name
' snapshots, while the 18.0.3 and 18.0.2 checks add ZnacznikKsef, SymbolKsef and an indexed
' KsefNumber.
Partial Public Class CDatabaseVersion

  ''' <summary>
  ''' Adds the Ksef settings, task, status and snapshot columns across fifteen tables and fills the
  ''' new name and address columns of existing rows from their lookup tables. Sections run top to
  ''' bottom, and each one runs only while lRet still reports success.
  ''' </summary>
  Friend Function Chk_v18_0_6_Ksef() As CRet
    Dim lRet As New CRet
    ' Reassigned at the start of each section and used both as the ALTER target and inside the
    ' backfill SELECT strings.
    Dim lTableName As String


    ' Every section opens with this test, so once a step fails lRet keeps that failing result and
    ' no later table is altered.
    If lRet.BResult Then
      ' Configuration table: gets a country code, a taxpayer status and the KsefSend flag.
      lTableName = "tbGlobalConfig"

      'Kod kraju
      If Not lDbTools.ExistColumn(lTableName, "FirmaKodKraju") Then
        ' The existence check sits outside the BResult test, and CreateColumn adds a varchar
        ' column of size 3 whose default is passed as the SQL literal 'PL' with its quotes, while
        ' numeric defaults below are passed bare.
        If lRet.BResult Then lRet = lDbTools.CreateColumn(lTableName, "FirmaKodKraju", CSqlDatabaseTools.eFieldType.varchar, 3, 0, False, "'PL'")
      End If

      'Status podatnika
      If Not lDbTools.ExistColumn(lTableName, "FirmaStatusPodatnika") Then
        ' When the column already exists nothing is assigned, so lRet keeps whatever the previous
        ' step left in it.
        If lRet.BResult Then lRet = lDbTools.CreateColumn(lTableName, "FirmaStatusPodatnika", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      End If

      'Prześlij dokument w Ksef
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KsefSend", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
    End If


    'Tabela tbPozycjeSlownikow
    '-------------------------

    If lRet.BResult Then
      ' Dictionary table: besides gaining JST, GV and IDWew it is the source that the KNazwa and
      ' KNazwaSrc backfills below join to.
      lTableName = "tbPozycjeSlownikow"

      'JST
      If Not lDbTools.ExistColumn(lTableName, "JST") Then
        ' Same ExistColumn then CreateColumn pattern as above: lRet is replaced only when the
        ' column is actually created.
        If lRet.BResult Then lRet = lDbTools.CreateColumn(lTableName, "JST", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      End If

      'GV
      If Not lDbTools.ExistColumn(lTableName, "GV") Then
        If lRet.BResult Then lRet = lDbTools.CreateColumn(lTableName, "GV", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      End If

      'IDWew
      If Not lDbTools.ExistColumn(lTableName, "IDWew") Then
        ' String columns are created not null with the quoted empty literal as their default, so
        ' existing rows get a value rather than NULL.
        If lRet.BResult Then lRet = lDbTools.CreateColumn(lTableName, "IDWew", CSqlDatabaseTools.eFieldType.varchar, 20, 0, False, "''")
      End If
    End If


    'Tabela tbZadaniaKsef
    '------------------------------------------
    If lRet.BResult Then
      ' Task table: gets the session reference and the service name.
      lTableName = "tbZadaniaKsef"


      ' CreateColumnIfNotExist does its own existence check, so unlike the ExistColumn pattern it
      ' assigns lRet on every call, including when the column is already there.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "SessionReferenceNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KsefServiceName", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")

    End If

    'Tabela tbDokumentyZadaniaKsef
    '------------------------------------------
    If lRet.BResult Then
      ' Per-document rows of a task: they receive the same status set that tbDokumentyCzynszowe
      ' and tbDokumentySprzedazy receive below, with matching names and sizes except for
      ' InvoicingMode.
      lTableName = "tbDokumentyZadaniaKsef"

      'Numer dokumentu
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "NrDokumentu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")


      'Status ksef
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "SessionReferenceNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      ' InvoiceNumber is varchar of size 256, while the other reference and hash columns are size
      ' 50.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoiceNumber", CSqlDatabaseTools.eFieldType.varchar, 256, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KsefNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "ReferenceNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoiceHash", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      ' Date columns are created with the flag set to True and an empty default, unlike the text
      ' and number columns, which use False with a literal default.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "AcquisitionDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoicingDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "PermanentStorageDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      ' UpoDownloadUrl and StatusDescription get size 3000, and StatusDetails gets nvarchar_max.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "UpoDownloadUrl", CSqlDatabaseTools.eFieldType.varchar, 3000, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "UpoDownloadUrlExpirationDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      ' In this table InvoicingMode takes the True flag with an empty default, whereas the two
      ' document tables below create it with False and a default of -1; code reading the column
      ' should allow for both.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoicingMode", CSqlDatabaseTools.eFieldType.smallint, 0, 0, True, "")
      ' The int default is passed as the string "0" here, while the smallint columns pass a bare
      ' 0.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusCode", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusDescription", CSqlDatabaseTools.eFieldType.varchar, 3000, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusDetails", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")

    End If


    'Tabela tbDokumentyCzynszowe
    '------------------------------------------
    If lRet.BResult Then
      ' Rent documents: period, XML and HTML preview, the Ksef status set, the restorable session
      ' fields and the payer name and address snapshots.
      lTableName = "tbDokumentyCzynszowe"

      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "OkresFA", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)

      ' Xml and HtmlPreview are nvarchar_max and not null with an empty literal default.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Xml", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "HtmlPreview", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")


      'Status ksef
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusKsef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      ' Same status columns, sizes and defaults as tbDokumentyZadaniaKsef, with the InvoicingMode
      ' difference noted there.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoiceNumber", CSqlDatabaseTools.eFieldType.varchar, 256, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KsefNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "ReferenceNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoiceHash", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "AcquisitionDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoicingDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "PermanentStorageDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "UpoDownloadUrl", CSqlDatabaseTools.eFieldType.varchar, 3000, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "UpoDownloadUrlExpirationDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      ' InvoicingMode here is not null with -1 as its default.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoicingMode", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, -1)
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusCode", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusDescription", CSqlDatabaseTools.eFieldType.varchar, 3000, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusDetails", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")


      'Pola do przywrócenia
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "SessionReferenceNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      ' SessionReferenceNumber and KsefServiceName also exist on tbZadaniaKsef and
      ' tbDokumentyZadaniaKsef with the same sizes.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KsefServiceName", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")


      ' This block runs while any of KNazwa, KUlica or KPoczta is missing, so a pass that stops
      ' partway is completed by the next one.
      If lDbTools.ExistColumn(lTableName, "KNazwa") = False OrElse lDbTools.ExistColumn(lTableName, "KUlica") = False OrElse lDbTools.ExistColumn(lTableName, "KPoczta") = False Then
        'Dane historyczne

        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KNazwa", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
        ' The lengths 250, 100 and 100 are repeated for the Src columns and for the sales table
        ' below.
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KUlica", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KPoczta", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")

        ' The backfill runs only if all three columns were created, so the UPDATE never names a
        ' column that is missing.
        If lRet.BResult Then
          ' A TOP(1) probe asks only whether any row still has an empty KNazwa, so the join UPDATE
          ' is skipped on empty tables or when every row is already filled.
          Dim lTmp As DataTable = lDbTools.GetDataTableOrNothing("SELECT TOP(1) Id FROM " & lTableName & " WHERE KNazwa = ''")
          ' If the probe returns Nothing the backfill is skipped silently and lRet is left
          ' unchanged.
          If IsNothing(lTmp) = False Then
            If lTmp.Rows.Count > 0 Then
              Dim lCmd As New CSqlCommand
              ' An UPDATE with a join: CSqlCommand holds the SET part, the FROM and JOIN part and
              ' the WHERE items separately. For example, a document with IdPlatnika 17 and KNazwa
              ' '' gets the Nazwa, Ulica and Poczta of dictionary row Id 17.
              lCmd.Command = "UPDATE tbDokumentyCzynszowe SET tbDokumentyCzynszowe.KNazwa = PS.Nazwa, tbDokumentyCzynszowe.KUlica = PS.Ulica, tbDokumentyCzynszowe.KPoczta = PS.Poczta"
              ' Because of the inner join, a document whose IdPlatnika matches no dictionary row
              ' is not updated and keeps ''. Once all three columns exist the whole block is
              ' skipped, so such rows are not revisited on later passes.
              lCmd.From = "FROM tbDokumentyCzynszowe DC INNER JOIN tbPozycjeSlownikow PS ON DC.IdPlatnika = PS.Id"
              ' Only rows still empty are written, so names already stored on a document are not
              ' overwritten by later dictionary changes.
              lCmd.WhereItems.Add("DC.KNazwa = ''")
              Dim lAffectedRows As Integer = 0
              ' The affected-row count is returned through the ByRef argument and not read, and
              ' the call's outcome is not assigned to lRet, so the remaining sections run whatever
              ' the UPDATE does.
              lDbTools.ExecuteNonQuerySqlCommand(lCmd, lAffectedRows)

            End If
          End If
        End If

      End If

      ' Like the KNazwa block, this runs while any of the Src columns is missing.
      If lDbTools.ExistColumn(lTableName, "KNazwaSrc") = False OrElse lDbTools.ExistColumn(lTableName, "KUlicaSrc") = False OrElse lDbTools.ExistColumn(lTableName, "KPocztaSrc") = False Then
        ' Src snapshot columns are the same width as KNazwa, KUlica and KPoczta.
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KNazwaSrc", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KUlicaSrc", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KPocztaSrc", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")

        If lRet.BResult Then
          ' The probe also requires a non-empty NrDokumentuSrc, so only rows that carry a source
          ' document number are considered for the Src backfill.
          Dim lTmp As DataTable = lDbTools.GetDataTableOrNothing("SELECT TOP(1) Id FROM " & lTableName & " WHERE NrDokumentuSrc <> '' AND KNazwaSrc = '' ")
          If IsNothing(lTmp) = False Then
            If lTmp.Rows.Count > 0 Then
              Dim lCmd As New CSqlCommand
              ' The Src columns are filled from the same dictionary row as the non-Src ones,
              ' reached through IdPlatnika.
              lCmd.Command = "UPDATE tbDokumentyCzynszowe SET tbDokumentyCzynszowe.KNazwaSrc = PS.Nazwa, tbDokumentyCzynszowe.KUlicaSrc = PS.Ulica, tbDokumentyCzynszowe.KPocztaSrc = PS.Poczta"
              lCmd.From = "FROM tbDokumentyCzynszowe DC INNER JOIN tbPozycjeSlownikow PS ON DC.IdPlatnika = PS.Id"
              ' The WHERE clause repeats the probe's filter, so exactly the rows the probe looked
              ' for are the ones updated.
              lCmd.WhereItems.Add("DC.NrDokumentuSrc <> '' AND DC.KNazwaSrc = ''")
              Dim lAffectedRows As Integer = 0
              lDbTools.ExecuteNonQuerySqlCommand(lCmd, lAffectedRows)
            End If
          End If
        End If
      End If
    End If


    'Tabela tbDokumentySprzedazy
    '-----------------------------------
    If lRet.BResult Then
      ' Sales documents: the same columns as rent documents, plus the DataOd and DataDo dates.
      lTableName = "tbDokumentySprzedazy"

      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "OkresFA", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)

      'Domyślnie okres obowiązywania
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      ' DataOd and DataDo are created with the True flag and an empty default, like the Ksef date
      ' columns.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")

      ' Same nvarchar_max XML and preview columns as on rent documents.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Xml", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "HtmlPreview", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")


      'Status ksef
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusKsef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      ' Same Ksef status set and sizes as on rent documents, including InvoicingMode with a
      ' default of -1.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoiceNumber", CSqlDatabaseTools.eFieldType.varchar, 256, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KsefNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "ReferenceNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoiceHash", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "AcquisitionDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoicingDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "PermanentStorageDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "UpoDownloadUrl", CSqlDatabaseTools.eFieldType.varchar, 3000, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "UpoDownloadUrlExpirationDate", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "InvoicingMode", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, -1)
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusCode", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusDescription", CSqlDatabaseTools.eFieldType.varchar, 3000, 0, False, "''")
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "StatusDetails", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")


      'Pola do przywrócenia
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "SessionReferenceNumber", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      ' Same restorable session fields as on the rent documents.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KsefServiceName", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")


      ' Same rule as for the rent documents: the block runs while any of KNazwa, KUlica or
      ' KPoczta is missing.
      If lDbTools.ExistColumn(lTableName, "KNazwa") = False OrElse lDbTools.ExistColumn(lTableName, "KUlica") = False OrElse lDbTools.ExistColumn(lTableName, "KPoczta") = False Then
        'Dane historyczne

        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KNazwa", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
        ' Sales snapshot columns get the same lengths as on rent documents.
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KUlica", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KPoczta", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")

        If lRet.BResult Then
          ' The same TOP(1) probe decides whether the sales backfill runs at all.
          Dim lTmp As DataTable = lDbTools.GetDataTableOrNothing("SELECT TOP(1) Id FROM " & lTableName & " WHERE KNazwa = ''")
          If IsNothing(lTmp) = False Then
            If lTmp.Rows.Count > 0 Then
              Dim lCmd As New CSqlCommand
              lCmd.Command = "UPDATE tbDokumentySprzedazy SET tbDokumentySprzedazy.KNazwa = PS.Nazwa, tbDokumentySprzedazy.KUlica = PS.Ulica, tbDokumentySprzedazy.KPoczta = PS.Poczta"
              ' Sales documents reach the dictionary through IdKontrahenta, whereas rent documents
              ' use IdPlatnika. Unmatched ids are left at '' by the inner join.
              lCmd.From = "FROM tbDokumentySprzedazy DS INNER JOIN tbPozycjeSlownikow PS ON DS.IdKontrahenta = PS.Id"
              lCmd.WhereItems.Add("DS.KNazwa = ''")
              Dim lAffectedRows As Integer = 0
              ' As in the rent section, the outcome does not feed lRet.
              lDbTools.ExecuteNonQuerySqlCommand(lCmd, lAffectedRows)

            End If
          End If
        End If

      End If

      ' The Src block runs while any of the three Src columns is missing, the same rule as the
      ' KNazwa block.
      If lDbTools.ExistColumn(lTableName, "KNazwaSrc") = False OrElse lDbTools.ExistColumn(lTableName, "KUlicaSrc") = False OrElse lDbTools.ExistColumn(lTableName, "KPocztaSrc") = False Then
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KNazwaSrc", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KUlicaSrc", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KPocztaSrc", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")

        If lRet.BResult Then
          ' The probe is limited to rows with a source document number and an empty KNazwaSrc.
          Dim lTmp As DataTable = lDbTools.GetDataTableOrNothing("SELECT TOP(1) Id FROM " & lTableName & " WHERE NrDokumentuSrc <> '' AND KNazwaSrc = '' ")
          If IsNothing(lTmp) = False Then
            If lTmp.Rows.Count > 0 Then
              Dim lCmd As New CSqlCommand
              lCmd.Command = "UPDATE tbDokumentySprzedazy SET tbDokumentySprzedazy.KNazwaSrc = PS.Nazwa, tbDokumentySprzedazy.KUlicaSrc = PS.Ulica, tbDokumentySprzedazy.KPocztaSrc = PS.Poczta"
              ' Src values come from the dictionary row of IdKontrahenta, the same row used for
              ' KNazwa.
              lCmd.From = "FROM tbDokumentySprzedazy DS INNER JOIN tbPozycjeSlownikow PS ON DS.IdKontrahenta = PS.Id"
              lCmd.WhereItems.Add("DS.NrDokumentuSrc <> '' AND DS.KNazwaSrc = ''")
              Dim lAffectedRows As Integer = 0
              lDbTools.ExecuteNonQuerySqlCommand(lCmd, lAffectedRows)
            End If
          End If
        End If
      End If
    End If

    'Tabela tbPozycjeDokumentowCzynszowych
    '--------------------------------------
    If lRet.BResult Then
      ' Rent document lines: SNazwa stores the name of the component the line refers to.
      lTableName = "tbPozycjeDokumentowCzynszowych"

      ' Guarded by the single column: after SNazwa is created, later passes skip the block, so the
      ' backfill happens only on the pass that adds the column.
      If lDbTools.ExistColumn(lTableName, "SNazwa") = False Then
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "SNazwa", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")

        If lRet.BResult Then
          ' The probe finds whether any line still has an empty SNazwa after the column was added
          ' with its empty default.
          Dim lTmp As DataTable = lDbTools.GetDataTableOrNothing("SELECT TOP(1) Id FROM " & lTableName & " WHERE SNazwa=''")
          If IsNothing(lTmp) = False Then
            If lTmp.Rows.Count > 0 Then
              Dim lCmd As New CSqlCommand
              lCmd.Command = "UPDATE tbPozycjeDokumentowCzynszowych SET tbPozycjeDokumentowCzynszowych.SNazwa = SK.Nazwa"
              ' Lines reach tbSkladniki through IdSkladnika. Lines whose IdSkladnika matches no
              ' component are left empty by the inner join.
              lCmd.From = "FROM tbPozycjeDokumentowCzynszowych PDC INNER JOIN tbSkladniki SK ON PDC.IdSkladnika = SK.Id"
              lCmd.WhereItems.Add("PDC.SNazwa = ''")
              Dim lAffectedRows As Integer = 0
              ' The affected-row count is ignored, and the UPDATE's outcome does not change lRet.
              lDbTools.ExecuteNonQuerySqlCommand(lCmd, lAffectedRows)
            End If
          End If
        End If

      End If
    End If

    'Tabela tbPozycjeDokumentowCzynszowychSrc
    '--------------------------------------
    If lRet.BResult Then
      ' The Src copy of the rent lines gets the same SNazwa column and the same one-time backfill
      ' from tbSkladniki.
      lTableName = "tbPozycjeDokumentowCzynszowychSrc"

      If lDbTools.ExistColumn(lTableName, "SNazwa") = False Then
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "SNazwa", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")

        If lRet.BResult Then
          ' Same probe as for the main lines table, run against the Src table.
          Dim lTmp As DataTable = lDbTools.GetDataTableOrNothing("SELECT TOP(1) Id FROM " & lTableName & " WHERE SNazwa=''")
          If IsNothing(lTmp) = False Then
            If lTmp.Rows.Count > 0 Then
              Dim lCmd As New CSqlCommand
              lCmd.Command = "UPDATE tbPozycjeDokumentowCzynszowychSrc SET tbPozycjeDokumentowCzynszowychSrc.SNazwa = SK.Nazwa"
              ' The join and the alias PDC are the same as in the main lines section, but applied
              ' to the Src table.
              lCmd.From = "FROM tbPozycjeDokumentowCzynszowychSrc PDC INNER JOIN tbSkladniki SK ON PDC.IdSkladnika = SK.Id"
              lCmd.WhereItems.Add("PDC.SNazwa = ''")
              Dim lAffectedRows As Integer = 0
              lDbTools.ExecuteNonQuerySqlCommand(lCmd, lAffectedRows)
            End If
          End If
        End If

      End If
    End If

    'Tabela tbPozycjeDokumentowSprzedazy
    If lRet.BResult Then
      ' Sales document lines: TNazwa stores the name of the goods item, taken from tbTowary.
      lTableName = "tbPozycjeDokumentowSprzedazy"

      ' As with SNazwa, only the pass that creates TNazwa performs the backfill.
      If lDbTools.ExistColumn(lTableName, "TNazwa") = False Then
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "TNazwa", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")

        'Aktualizacja
        If lRet.BResult Then
          ' The probe checks for lines still holding the empty default in TNazwa.
          Dim lTmp As DataTable = lDbTools.GetDataTableOrNothing("SELECT TOP(1) Id FROM " & lTableName & " WHERE TNazwa=''")
          If IsNothing(lTmp) = False Then
            If lTmp.Rows.Count > 0 Then
              Dim lCmd As New CSqlCommand
              lCmd.Command = "UPDATE tbPozycjeDokumentowSprzedazy SET tbPozycjeDokumentowSprzedazy.TNazwa = T.Nazwa"
              ' Lines reach tbTowary through IdTowaru. Lines whose IdTowaru matches no item keep
              ' ''.
              lCmd.From = "FROM tbPozycjeDokumentowSprzedazy PDS INNER JOIN tbTowary T ON PDS.IdTowaru = T.Id"
              lCmd.WhereItems.Add("PDS.TNazwa = ''")
              Dim lAffectedRows As Integer = 0
              lDbTools.ExecuteNonQuerySqlCommand(lCmd, lAffectedRows)
            End If
          End If
        End If

      End If
    End If


    'Tabela tbPozycjeDokumentowSprzedazySrc
    If lRet.BResult Then
      ' The Src copy of the sales lines is handled exactly like the main sales lines table.
      lTableName = "tbPozycjeDokumentowSprzedazySrc"

      If lDbTools.ExistColumn(lTableName, "TNazwa") = False Then
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "TNazwa", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")

        'Aktualizacja
        If lRet.BResult Then
          ' The same TNazwa probe runs against the Src table.
          Dim lTmp As DataTable = lDbTools.GetDataTableOrNothing("SELECT TOP(1) Id FROM " & lTableName & " WHERE TNazwa=''")
          If IsNothing(lTmp) = False Then
            If lTmp.Rows.Count > 0 Then
              Dim lCmd As New CSqlCommand
              lCmd.Command = "UPDATE tbPozycjeDokumentowSprzedazySrc SET tbPozycjeDokumentowSprzedazySrc.TNazwa = T.Nazwa"
              ' The same join through IdTowaru fills the Src lines.
              lCmd.From = "FROM tbPozycjeDokumentowSprzedazySrc PDS INNER JOIN tbTowary T ON PDS.IdTowaru = T.Id"
              lCmd.WhereItems.Add("PDS.TNazwa = ''")
              Dim lAffectedRows As Integer = 0
              lDbTools.ExecuteNonQuerySqlCommand(lCmd, lAffectedRows)
            End If
          End If
        End If

      End If
    End If


    'Tabela tbTypyDokumentowCzynszowych
    '-----------------------------------
    If lRet.BResult Then
      ' Rent document types get a Ksef flag and a Ksef document type text, matching the sales
      ' document kinds below.
      lTableName = "tbTypyDokumentowCzynszowych"

      ' The Ksef flag defaults to 0 for existing types.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Ksef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "TypDokumentuKsef", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
    End If


    'Tabela tbRodzajeDokumentowSprzedazy
    '-----------------------------------
    If lRet.BResult Then
      ' Sales document kinds get the same two columns as the rent document types.
      lTableName = "tbRodzajeDokumentowSprzedazy"

      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Ksef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "TypDokumentuKsef", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")

    End If


    'Tabela tbSkladniki
    '-----------------------------------
    If lRet.BResult Then
      ' Components get an exemption flag and a legal basis text. The same pair is added to
      ' tbTowary.
      lTableName = "tbSkladniki"

      ' The Zwolnienie flag defaults to 0, and ZwolnieniePrzepis is a 250-character text with an
      ' empty default.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Zwolnienie", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "ZwolnieniePrzepis", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")

    End If


    'Tabela tbTowary
    '-----------------------------------
    If lRet.BResult Then
      ' Goods items get the same two exemption columns as the components.
      lTableName = "tbTowary"

      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Zwolnienie", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "ZwolnieniePrzepis", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")

    End If

    'Tabela tbSposobyZaplaty
    '-----------------------------------
    If lRet.BResult Then
      ' Payment methods get a payment form code and a free-text description of up to 100
      ' characters.
      lTableName = "tbSposobyZaplaty"

      ' Existing payment methods receive 6 as their FormaPlatnosci default.
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "FormaPlatnosci", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 6)
      If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "PlatnoscInnaOpis", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")

    End If

    ' Returns the CRet of the last step that ran, which is the failing result if any column
    ' creation failed.
    Return lRet
  End Function

  ''' <summary>
  ''' Adds ZnacznikKsef, a smallint defaulting to 3, to both document type tables and both document
  ''' tables. It uses its own CRet, so it does not depend on the result of the other checks.
  ''' </summary>
  Friend Function Chk_v18_0_3_JPK_VAT_3_FV() As CRet
    Dim lRet As New CRet
    Dim lTableName As String


    'Tabela tbTypyDokumentowCzynszowych
    '-----------------------------------
    If lRet.BResult Then
      ' Each of the four sections below has the same shape and differs only in the table name.
      lTableName = "tbTypyDokumentowCzynszowych"

      If lDbTools.ExistColumn(lTableName, "ZnacznikKsef") = False Then
        ' CreateColumn is called without an inner BResult test, because the section guard has just
        ' checked it.
        lRet = lDbTools.CreateColumn(lTableName, "ZnacznikKsef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 3)
      End If

    End If


    'Tabela tbRodzajeDokumentowSprzedazy
    '-----------------------------------
    If lRet.BResult Then
      ' The same marker column is added to the sales document kinds.
      lTableName = "tbRodzajeDokumentowSprzedazy"

      If lDbTools.ExistColumn(lTableName, "ZnacznikKsef") = False Then
        lRet = lDbTools.CreateColumn(lTableName, "ZnacznikKsef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 3)
      End If

    End If

    'Tabela tbDokumentyCzynszowe
    '-----------------------------------
    If lRet.BResult Then
      ' The same marker is added to the rent documents, with the same default of 3 for existing
      ' rows.
      lTableName = "tbDokumentyCzynszowe"

      If lDbTools.ExistColumn(lTableName, "ZnacznikKsef") = False Then
        lRet = lDbTools.CreateColumn(lTableName, "ZnacznikKsef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 3)
      End If

    End If

    'Tabela tbDokumentySprzedazy
    '-----------------------------------
    If lRet.BResult Then
      ' The same marker is added to the sales documents.
      lTableName = "tbDokumentySprzedazy"

      If lDbTools.ExistColumn(lTableName, "ZnacznikKsef") = False Then
        lRet = lDbTools.CreateColumn(lTableName, "ZnacznikKsef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 3)
      End If

    End If


    ' Returns the result of the last CreateColumn that ran, or the initial CRet when all four
    ' columns already existed.
    Return lRet
  End Function

  ''' <summary>
  ''' Adds SymbolKsef to the VAT rate table, and ZnacznikKsef and an indexed KsefNumber to
  ''' tbDokumentyVat, each only when it is absent.
  ''' </summary>
  Friend Function Chk_v18_0_2_JPK_VAT_3() As CRet
    Dim lRet As New CRet
    Dim lTableName As String

    'Tabela tbStawkiVat
    '------------------
    If lRet.BResult Then
      ' VAT rates get a 50-character Ksef symbol with an empty default.
      lTableName = "tbStawkiVat"

      If lDbTools.ExistColumn(lTableName, "SymbolKsef") = False Then
        ' The column is created only when ExistColumn reports it absent, so rerunning this check
        ' leaves lRet untouched for this table.
        lRet = lDbTools.CreateColumn(lTableName, "SymbolKsef", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If

    End If

    'Tabela tbDokumentyVat
    '---------------------
    If lRet.BResult Then
      ' VAT documents get the same ZnacznikKsef marker, with a default of 3, as the four tables of
      ' the 18.0.3 check.
      lTableName = "tbDokumentyVat"

      'ZnacznikKsef
      If lDbTools.ExistColumn(lTableName, "ZnacznikKsef") = False Then
        ' The result is assigned to lRet only when the column is actually created.
        lRet = lDbTools.CreateColumn(lTableName, "ZnacznikKsef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 3)
      End If

      'KsefNumber
      If lRet.BResult AndAlso lDbTools.ExistColumn(lTableName, "KsefNumber") = False Then
        ' This block runs only if ZnacznikKsef succeeded, so a failure there is kept in lRet.
        lRet = lDbTools.CreateColumn(lTableName, "KsefNumber", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
        ' The index name is built from the table and column names, giving
        ' IX_tbDokumentyVat_KsefNumber. It is created only on the pass that adds KsefNumber,
        ' because later passes find the column and skip this block.
        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_KsefNumber", "KsefNumber", False)
      End If


    End If

    ' Returns the CRet of the last step that ran in this check.
    Return lRet
  End Function


End Class
