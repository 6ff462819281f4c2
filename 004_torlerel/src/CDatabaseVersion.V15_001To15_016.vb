' Schema upgrade steps for the 1.5.x database releases: each Friend function returns a CRet and
' uses the shared lDbTools helper to add tables, columns, indexes, relations, a trigger or data
' updates. Nearly every step first checks ExistTable or ExistColumn, so running it again against a
' database that already has the object skips the creation. Inside a method the blocks run top to
' bottom, and each block starts only if lRet.BResult is set, so the result of the previous block's
' last call decides whether later blocks run. Referenced tables are always created before the
' tables whose relations point at them.
Partial Public Class CDatabaseVersion

#Region "aktualizacje bazy"

#Region "wersja 1.5.x"

  ''' <summary>
  ''' Builds a three-level hierarchy (groups, subgroups, features) plus a per-period table keyed by
  ''' feature, then links tbZapisy, tbKonta and tbSkladnikiDlaLokalu to it. The block order is
  ''' required because each CreateRelation needs its target table to exist already:
  ''' tbGrupyCechZapisow, then tbPodgrupyCechZapisow, then tbCechyZapisow, then the tables that
  ''' reference tbCechyZapisow.
  ''' </summary>
  Friend Function Chk_v15_016() As CRet
    Dim lRet As New CRet()
    Dim lTableName As String = ""

    lTableName = "tbGrupyCechZapisow"
    If lRet.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
        lRet = lDbTools.CreateColumn(lTableName, "Nr", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 3, 0, False, "")

        ' The unique index on Nr alone makes each group number appear once in the whole table.
        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Nr", "Nr", True)
      End If
    End If

    lTableName = "tbPodgrupyCechZapisow"
    If lRet.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
        lRet = lDbTools.CreateColumn(lTableName, "IdGrupy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Nr", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 3, 0, False, "")

        ' Unique on the pair, so Nr only has to be distinct within one group. For example, group 1
        ' and group 2 may each have a subgroup with Nr 1, but group 1 cannot hold Nr 1 twice.
        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdGrupy_Nr", "IdGrupy, Nr", True)

        lRet = lDbTools.CreateRelation(lTableName, "IdGrupy", "tbGrupyCechZapisow", "Id", "")
      End If
    End If

    lTableName = "tbCechyZapisow"
    If lRet.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
        lRet = lDbTools.CreateColumn(lTableName, "IdPodgrupy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Nr", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 3, 0, False, "")

        ' Same scheme one level down: Nr is unique within each IdPodgrupy.
        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdPodgrupy_Nr", "IdPodgrupy, Nr", True)

        lRet = lDbTools.CreateRelation(lTableName, "IdPodgrupy", "tbPodgrupyCechZapisow", "Id", "")
      End If
    End If

    lTableName = "tbObrotyCechZapisow"
    If lRet.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        ' This is the only table in the file built with plain CreateTable rather than a CreatePV
        ' helper, and the only one followed by DropTmpColumn once its real columns exist.
        lRet = lDbTools.CreateTable(lTableName)
        lRet = lDbTools.CreateColumn(lTableName, "RokMiesiac", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "IdCechyZapisu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WrWn", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WrMa", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WrNarWn", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WrNarMa", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
        lRet = lDbTools.DropTmpColumn(lTableName)

        ' The unique pair allows at most one row for each RokMiesiac and IdCechyZapisu
        ' combination, so a given feature has a single row per period.
        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_RokMiesiac_IdCechyZapisu", "RokMiesiac, IdCechyZapisu", True)

        ' Requires tbOkresy to already exist with a RokMiesiac column, since that is the relation
        ' target here rather than an Id.
        lRet = lDbTools.CreateRelation(lTableName, "RokMiesiac", "tbOkresy", "RokMiesiac", "")
        lRet = lDbTools.CreateRelation(lTableName, "IdCechyZapisu", "tbCechyZapisow", "Id", "")
      End If
    End If

    lTableName = "tbZapisy"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "IdCechyZapisu") Then
        ' Unlike the columns of the new tables, this link column is created with True and no
        ' default. The same pattern is used for every link column added to an already existing
        ' table in this file.
        lRet = lDbTools.CreateColumn(lTableName, "IdCechyZapisu", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdCechyZapisu", "IdCechyZapisu", False)

        lRet = lDbTools.CreateRelation(lTableName, "IdCechyZapisu", "tbCechyZapisow", "Id", "")
      End If

      If lRet.BResult Then
        Dim lSql As String = ""
        ' The trigger body is not in this code; it is read from the application's "Sql" resources
        ' under the trigger's own name and cast to String.
        lSql = CType(MdlMain.ObjApp.LoadResource("Sql", "TrUpdObrCech_15_0_16"), String)
        ' Runs on every call, not only when the column was just added. The IfNotExist variant
        ' skips the creation when a trigger with this name is already present, and the trigger
        ' fires on all three kinds of change to tbZapisy.
        lRet = lDbTools.CreateTriggerIfNotExist("TrUpdObrCech_15_0_16", "tbZapisy", " INSERT, UPDATE, DELETE ", lSql)
      End If
    End If

    lTableName = "tbKonta"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "IdGrupyCechyZapisu") Then
        lRet = lDbTools.CreateColumn(lTableName, "IdGrupyCechyZapisu", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdGrupyCechyZapisu", "IdGrupyCechyZapisu", False)

        lRet = lDbTools.CreateRelation(lTableName, "IdGrupyCechyZapisu", "tbGrupyCechZapisow", "Id", "")
      End If

      ' Integer flag with default 0, so existing accounts start with the flag off.
      If Not lDbTools.ExistColumn(lTableName, "WymagajCechZapisow") Then
        lRet = lDbTools.CreateColumn(lTableName, "WymagajCechZapisow", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If
    End If

    lTableName = "tbSkladnikiDlaLokalu"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "IdCechyZapisu") Then
        lRet = lDbTools.CreateColumn(lTableName, "IdCechyZapisu", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdCechyZapisu", "IdCechyZapisu", False)

        lRet = lDbTools.CreateRelation(lTableName, "IdCechyZapisu", "tbCechyZapisow", "Id", "")
      End If
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Adds columns for alternative account numbers and additional settlement items, creates the
  ''' tbDodPozycjeTypowRozliczen link table, and back-fills tbSkladnikiRozliczen.Typ from the
  ''' settlement type of each row.
  ''' </summary>
  Friend Function Chk_v15_015() As CRet
    Dim lRet As New CRet()
    Dim lTableName As String = ""

    lTableName = "tbPlatnicyLokali"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "InneKontoWn") Then
        lRet = lDbTools.CreateColumn(lTableName, "InneKontoWn", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If

      If Not lDbTools.ExistColumn(lTableName, "NrKontaWn") Then
        ' The default is the SQL literal '' (an empty string), so existing rows get an empty
        ' account number rather than no value.
        lRet = lDbTools.CreateColumn(lTableName, "NrKontaWn", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If
    End If

    lTableName = "tbDodPozycjeTypowRozliczen"
    If lRet.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        ' Both relations below point at tbTypyRozliczen and tbSkladniki, which this method does
        ' not create, so they must already exist.
        lRet = lDbTools.CreatePVTableDbObject("tbDodPozycjeTypowRozliczen")
        lRet = lDbTools.CreateColumn(lTableName, "IdTypuRozliczenia", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "IdSkladnika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

        lRet = lDbTools.CreateRelation(lTableName, "IdTypuRozliczenia", "tbTypyRozliczen", "Id", "")
        lRet = lDbTools.CreateRelation(lTableName, "IdSkladnika", "tbSkladniki", "Id", "")
      End If
    End If

    lTableName = "tbSkladnikiRozliczen"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "Typ") Then
        lRet = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If

      If Not lDbTools.ExistColumn(lTableName, "PozDod") Then
        lRet = lDbTools.CreateColumn(lTableName, "PozDod", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If

      If Not lDbTools.ExistColumn(lTableName, "IloscPozDod") Then
        lRet = lDbTools.CreateColumn(lTableName, "IloscPozDod", CSqlDatabaseTools.eFieldType.decimal, 10, 4, False, "0")
      End If

      ' The back-fill runs every time this block is reached, not only when Typ was just created.
      ' Any Typ value set on a matching row is therefore overwritten from its settlement type.
      If lRet.BResult Then
        Dim lCmd As New CSqlCommand()
        ' Walks tbSkladnikiRozliczen, then tbRozliczenia, then tbTypyRozliczen, and copies the
        ' type's Typ onto each component. For example, a component whose settlement has a type
        ' with Typ 2 gets Typ 2. A component whose type has Typ 4 is left alone, and keeps 0 if
        ' the column was just added.
        lCmd.Command = "UPDATE tbSkladnikiRozliczen SET tbSkladnikiRozliczen.Typ = tbTypyRozliczen.Typ"
        lCmd.From = "FROM tbRozliczenia INNER JOIN tbTypyRozliczen ON tbRozliczenia.IdTypuRozliczenia = tbTypyRozliczen.Id INNER JOIN tbSkladnikiRozliczen ON tbRozliczenia.Id = tbSkladnikiRozliczen.IdRozliczenia"
        lCmd.WhereItems.Add("tbTypyRozliczen.Typ = 1 OR tbTypyRozliczen.Typ = 2 OR tbTypyRozliczen.Typ = 3")

        lRet = lDbTools.ExecuteSqlCommand(lCmd)
      End If
    End If

    lTableName = "tbPozycjeDokumentowRozliczen"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "PozDod") Then
        lRet = lDbTools.CreateColumn(lTableName, "PozDod", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If

      If Not lDbTools.ExistColumn(lTableName, "LiczAuto") Then
        ' Unlike the other smallint flags in this file, this one defaults to 1, so existing
        ' document items start with it set.
        lRet = lDbTools.CreateColumn(lTableName, "LiczAuto", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
      End If
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Adds export account-number columns to the global config, components and local components, an
  ''' export flag on dictionary items, and an export register symbol on rent document types. Each is
  ''' a guarded single-column add.
  ''' </summary>
  Friend Function Chk_v15_014_NrKontaEksport() As CRet
    Dim lRet As New CRet()
    Dim lTableName As String = ""

    lTableName = "tbGlobalConfig"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "NrKonta2XXEksport") Then
        lRet = lDbTools.CreateColumn(lTableName, "NrKonta2XXEksport", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If
    End If

    lTableName = "tbSkladniki"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "NrKonta4XXEksport") Then
        lRet = lDbTools.CreateColumn(lTableName, "NrKonta4XXEksport", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If

      ' The VAT column is added only if the previous column step succeeded. Later blocks in this
      ' method use only the block-level check.
      If lRet.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "NrKontaVatEksport") Then
          lRet = lDbTools.CreateColumn(lTableName, "NrKontaVatEksport", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
        End If
      End If
    End If

    lTableName = "tbPozycjeSlownikow"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "EksportDokSprz") Then
        lRet = lDbTools.CreateColumn(lTableName, "EksportDokSprz", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If
    End If

    lTableName = "tbSkladnikiDlaLokalu"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "InneKontoMaNetto") Then
        lRet = lDbTools.CreateColumn(lTableName, "InneKontoMaNetto", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If

      If Not lDbTools.ExistColumn(lTableName, "NrKontaMaNetto") Then
        lRet = lDbTools.CreateColumn(lTableName, "NrKontaMaNetto", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If
    End If

    lTableName = "tbTypyDokumentowCzynszowych"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "SymbolRejestruEksport") Then
        ' Length 3, matching the Symbol columns of the feature tables created in Chk_v15_016.
        lRet = lDbTools.CreateColumn(lTableName, "SymbolRejestruEksport", CSqlDatabaseTools.eFieldType.varchar, 3, 0, False, "''")
      End If
    End If

    Return lRet
  End Function

  Friend Function Chk_v15_013_FormularzeIndex() As CRet
    Dim lRet As New CRet()
    Dim lTableName As String = ""

    lTableName = "tbFormularze"
    If lRet.BResult Then
      ' The result of DropIndex is not stored, so this method returns the CRet created at its
      ' start whatever the drop does.
      lDbTools.DropIndex(lTableName, "IX_tbFormularze_Typ_SubTyp_RokMiesiacOd_RokMiesiacDo")
    End If

    Return lRet
  End Function

  Friend Function Chk_v15_010_KasaInfoDod() As CRet
    Dim lRet As New CRet()
    Dim lTableName As String = ""

    lTableName = "tbDokumentyKasowe"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "InfoDod") Then
        lRet = lDbTools.CreateColumn(lTableName, "InfoDod", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
      End If
    End If

    Return lRet
  End Function

#Region "SprFinKrs"

  ''' <summary>
  ''' Only KwotaRBD1 is checked, so it is added last, once the other eight are in place. Needs
  ''' tbSFKrsPozycjeBRZR, which Chk_v15_SprFinKrs creates.
  ''' </summary>
  Friend Function Chk_v15_SprFinKrs_IDPD() As CRet
    ' Each CreateColumnIfNotExist below runs only if the previous one succeeded, so the chain
    ' stops at the first failure and KwotaRBD1 is not added. The next run then re-enters the chain
    ' because the marker column is still missing.
    Dim lRet As New CRet()
    Dim lTableName As String = ""

    lTableName = "tbSFKrsPozycjeBRZR"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "KwotaRBD1") Then
        lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KwotaRBD2", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KwotaRPD1", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "KwotaRPD2", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")

        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "TypIDPD", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Art", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Ust", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Pkt", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumnIfNotExist(lTableName, "Lit", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "''")
        If lRet.BResult Then lRet = lDbTools.CreateColumn(lTableName, "KwotaRBD1", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
      End If
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Creates the report header table first and then three child tables that each point at it
  ''' through IdSprawozdania. The header must come first because the children's relations need it.
  ''' </summary>
  Friend Function Chk_v15_SprFinKrs() As CRet
    Dim lRet As New CRet()
    Dim lTableName As String = ""

    lTableName = "tbSFKrsSprawozdania"
    If lRet.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        ' The header table uses CreatePVTableDbItem, while the child tables below use
        ' CreatePVTable. The same Id column name is the relation target for all of them.
        lRet = lDbTools.CreatePVTableDbItem(lTableName)
        lRet = lDbTools.CreateColumn(lTableName, "TypSprawozdania", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Waluta", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "DataSporzadzenia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")

        lRet = lDbTools.CreateColumn(lTableName, "KodSprKodSystemowy", CSqlDatabaseTools.eFieldType.varchar, 20, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTableName, "KodSprWersjaSchemy", CSqlDatabaseTools.eFieldType.varchar, 20, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTableName, "KodSprawozdaniaValue", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")

        lRet = lDbTools.CreateColumn(lTableName, "WariantSprawozdania", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")

        lRet = lDbTools.CreateColumn(lTableName, "WprTypWprowadzenia", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP2_DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP2_DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP3_DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP3_DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP4_In", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP4_MaMi", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP5_A", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP5_B", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP5_C", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP6_MaMi_A", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP6_MaMi_B", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP6_MaMi_C", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP6_In_A", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP6_In_B", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP7_In_A", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP7_In_B", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP7_In_C", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP7_In_D", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WprP9", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")

        lRet = lDbTools.CreateColumn(lTableName, "TypBilansu", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "TypRZiS", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "WariantRZiS", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "TypZZW", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "TypRP", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "TypInfoDod", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "TypIDPD", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
      End If
    End If

    lTableName = "tbSFKrsPozycjeUzytkownika"
    If lRet.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        ' User-defined items belong to one report through IdSprawozdania. Typ is stored with no
        ' default, as are the other smallint settings in this method.
        lRet = lDbTools.CreatePVTable(lTableName)
        lRet = lDbTools.CreateColumn(lTableName, "IdSprawozdania", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

        lRet = lDbTools.CreateColumn(lTableName, "NazwaPozycji", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTableName, "Opis", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")

        lRet = lDbTools.CreateRelation(lTableName, "IdSprawozdania", "tbSFKrsSprawozdania", "Id", "")
      End If
    End If

    lTableName = "tbSFKrsPozycjeBRZR"
    If lRet.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        lRet = lDbTools.CreatePVTable(lTableName)
        lRet = lDbTools.CreateColumn(lTableName, "IdSprawozdania", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        ' IdPozycjiNad is created with True and no default, unlike IdSprawozdania, so it is the
        ' column a row can leave empty when it has no parent item.
        lRet = lDbTools.CreateColumn(lTableName, "IdPozycjiNad", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

        lRet = lDbTools.CreateColumn(lTableName, "Nazwa", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")

        lRet = lDbTools.CreateColumn(lTableName, "IndexValue", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "")

        ' Poziom and Sort, together with IdPozycjiNad, let items be stored as an ordered tree
        ' within one report.
        lRet = lDbTools.CreateColumn(lTableName, "Poziom", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

        lRet = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

        lRet = lDbTools.CreateColumn(lTableName, "TypPozycji", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

        lRet = lDbTools.CreateColumn(lTableName, "TypAktywaPasywa", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

        lRet = lDbTools.CreateColumn(lTableName, "Sort", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTableName, "Formula", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTableName, "KwotaRB", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTableName, "KwotaRP", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "''")
        lRet = lDbTools.CreateColumn(lTableName, "TypKwoty", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Rozwin", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

        lRet = lDbTools.CreateRelation(lTableName, "IdSprawozdania", "tbSFKrsSprawozdania", "Id", "")
        ' Self-relation: IdPozycjiNad must match the Id of another row in the same table, forming
        ' the parent link of the item tree.
        lRet = lDbTools.CreateRelation(lTableName, "IdPozycjiNad", lTableName, "Id", "")
      End If
    End If

    lTableName = "tbSFKrsDodatkoweInformacje"
    If lRet.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        lRet = lDbTools.CreatePVTable(lTableName)
        lRet = lDbTools.CreateColumn(lTableName, "IdSprawozdania", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Opis", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "")
        lRet = lDbTools.CreateColumn(lTableName, "Plik_Nazwa", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
        ' Created with True and no default, as is IdPozycjiNad, so a row can exist without
        ' attached binary content.
        lRet = lDbTools.CreateColumn(lTableName, "BinaryData", CSqlDatabaseTools.eFieldType.binarymax, 0, 0, True, "")

        lRet = lDbTools.CreateRelation(lTableName, "IdSprawozdania", "tbSFKrsSprawozdania", "Id", "")
      End If
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Adds two company identifier columns to tbGlobalConfig. FirmaPkd is attempted only if the
  ''' FirmaKrs step succeeded.
  ''' </summary>
  Friend Function Chk_v15_Krs() As CRet
    Dim lRet As New CRet()
    Dim lTableName As String = ""

    lTableName = "tbGlobalConfig"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "FirmaKrs") Then
        lRet = lDbTools.CreateColumn(lTableName, "FirmaKrs", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
      End If

      If lRet.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "FirmaPkd") Then
          lRet = lDbTools.CreateColumn(lTableName, "FirmaPkd", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
        End If
      End If
    End If

    Return lRet
  End Function

#End Region

  ''' <summary>
  ''' Adds a Sort column to dictionary items and seeds it so that the current order is preserved.
  ''' </summary>
  Friend Function Chk_v15_001_PozSlownikow_Sort() As CRet
    Dim lRet As New CRet()
    Dim lTableName As String = ""

    lTableName = "tbPozycjeSlownikow"
    If lRet.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "Sort") Then
        lRet = lDbTools.CreateColumn(lTableName, "Sort", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        ' The index is non-unique because the column starts at 0 for every row until the update
        ' below runs, and because equal Sort values stay allowed afterwards.
        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Sort", "Sort", False)

        ' Copies each row's NrWSlowniku into Sort, so sorting by Sort initially gives the same
        ' order as sorting by NrWSlowniku. This runs only in the same pass that created the
        ' column, so later changes to Sort are not overwritten.
        lRet = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET Sort = NrWSlowniku")
      End If
    End If

    Return lRet
  End Function

#End Region

#End Region

End Class
