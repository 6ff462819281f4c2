' Creates a set of tables, with their columns, indexes and foreign-key relations, for any table
' that is missing from the database, so an older database gains them and one that already has them
' is left unchanged. All the work runs in one method that handles twelve tables in a fixed order,
' each in its own block, through the shared lDbTools helper. Every block first checks the running
' CRet and then ExistTable, so a failure stops every later block and a table that already exists
' is skipped whole. The order matters: each relation points at a table that either must already
' exist or was created by an earlier block in the same run.
Partial Public Class CDatabaseVersion

#Region "13.001"

    ''' <summary>
    ''' Gets its result by passing one CRet through every block in turn. Whatever the last executed
    ''' call returned is what the caller receives. A False BResult at any block boundary makes the
    ''' rest of the method fall straight through to the Return.
    ''' </summary>
    Friend Function Chk_v13_001DbVersionSprzedazMagazyn() As CRet
        ' The first guard reads BResult of this fresh CRet, so the whole method relies on a new
        ' CRet reporting success before any call is made.
        Dim lret As New CRet
        ' Reused by every block. Each block sets it first, so the index names and CreateColumn
        ' calls below always refer to the current table.
        Dim lTableName As String = ""
        'tbMagazyny
        lTableName = "tbMagazyny"
        ' This block is the only one that gates each column and index call on the previous result,
        ' so it stops at the first failing call instead of carrying on.
        If lret.BResult Then
            ' An existing table is skipped entirely. Columns are never added here to a table that
            ' already exists, so a partly built table stays as it is.
            If Not lDbTools.ExistTable(lTableName) Then
                ' Columns are only added if the base table was created. The base call decides the
                ' leading columns, including the Id that other tables' relations point at.
                lret = lDbTools.CreatePVTableDbItemSort(lTableName)
                If lret.BResult Then
                    ' The call shape is table, column name, type, size, scale, a Boolean flag and
                    ' default text. Int and smallint columns pass 0 for both size and scale.
                    lret = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    If lret.BResult Then lret = lDbTools.CreateColumn(lTableName, "IdTypu", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    ' For varchar the size argument is the length, so Symbol is limited to 5
                    ' characters. The unique-flagged index below is built on this column.
                    If lret.BResult Then lret = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "")

                    If lret.BResult Then lret = lDbTools.CreateColumn(lTableName, "NrKonta", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    If lret.BResult Then lret = lDbTools.CreateColumn(lTableName, "CenaEwidencyjna", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    If lret.BResult Then lret = lDbTools.CreateColumn(lTableName, "NrKontaVatNaliczony", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")


                    ' Index names follow IX_ + table + _ + column. For this table that gives
                    ' IX_tbMagazyny_UniId. The True flag is passed here and on Symbol, while
                    ' IdTypu gets False.
                    If lret.BResult Then lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_UniId", "UniId", True)
                    If lret.BResult Then lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdTypu", "IdTypu", False)
                    ' Two indexes are flagged True on this table, UniId and Symbol. IdTypu is
                    ' indexed with False only.
                    If lret.BResult Then lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_Symbol", "Symbol", True)
                End If
            End If
        End If

        'tbRodzajeDokumentowMagazynowych
        lTableName = "tbRodzajeDokumentowMagazynowych"
        ' From here on the block checks lret only before and after creating the base table. The
        ' calls inside it overwrite lret one after another, so only the last one's result reaches
        ' the next block's guard.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then

                ' Must run after the tbMagazyny block. A failure there leaves lret False, so this
                ' block never starts.
                lret = lDbTools.CreatePVTableDbItemSort(lTableName)
                If lret.BResult Then
                    ' Unlike the first block, each CreateColumn here runs whatever the previous
                    ' one returned.
                    lret = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    ' The default text is passed through as SQL, so the quoted literal gives an
                    ' empty-string default, while other columns pass 0 or nothing.
                    lret = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "''")
                    ' This is the only column in the table passed True for the Boolean flag. It is
                    ' also the column the relation at the end of the block is built on.
                    lret = lDbTools.CreateColumn(lTableName, "IdRejestruDokumentow", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdTypu", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")


                    ' The default text 0 is given for VatOd here, and on every other table below
                    ' that has a VatOd column.
                    lret = lDbTools.CreateColumn(lTableName, "VatOd", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "RodzajDok", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrKontaMatTow", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "NrKontaPrzeciw", CSqlDatabaseTools.eFieldType.varchar, 150, 0, False, "''") 'wiele przypadków musi być zależnych od typu dokumentu
                    lret = lDbTools.CreateColumn(lTableName, "RodzajKontaMatTow", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "RodzajKontaPrzeciw", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")


                    ' Same naming rule as before, for example
                    ' IX_tbRodzajeDokumentowMagazynowych_Symbol. Both UniId and Symbol get the
                    ' True flag again.
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_UniId", "UniId", True)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_Symbol", "Symbol", True)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdRejestruDokumentow", "IdRejestruDokumentow", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdTypu", "IdTypu", False)

                    ' tbRejestryDokumentow is not created in this method, so it must already exist
                    ' for this foreign key to be built. As in every relation here, the target
                    ' column is Id.
                    lret = lDbTools.CreateRelation(lTableName, "IdRejestruDokumentow", "tbRejestryDokumentow", "Id", "")

                End If
            End If

        End If

        'tbRodzajeDokumentowSprzedazy
        lTableName = "tbRodzajeDokumentowSprzedazy"

        ' This block is placed after tbRodzajeDokumentowMagazynowych because its last relation
        ' points at that table.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then

                lret = lDbTools.CreatePVTableDbItemSort(lTableName)
                If lret.BResult Then
                    lret = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "IdRejestruDokumentow", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdRejestruVat", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

                    lret = lDbTools.CreateColumn(lTableName, "IdTypu", CSqlDatabaseTools.eFieldType.smallint, 0, 0, True, "")
                    ' The default text 14 is given, so a row inserted without this value gets 14
                    ' from the database.
                    lret = lDbTools.CreateColumn(lTableName, "DniTerminuPlatnosci", CSqlDatabaseTools.eFieldType.smallint, 0, 0, True, "14")

                    lret = lDbTools.CreateColumn(lTableName, "IdSposobuZaplaty", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    lret = lDbTools.CreateColumn(lTableName, "VatOd", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "VatTerminPlatnosci", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                    ' This column references the table built in the previous block through the
                    ' relation at the end of this block.
                    lret = lDbTools.CreateColumn(lTableName, "IdRodzajuDokumentuMagazynowego", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                    lret = lDbTools.CreateColumn(lTableName, "NrKontaBrutto", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "NrKontaNetto", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "NrKontaVat", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")

                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_UniId", "UniId", True)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_Symbol", "Symbol", True)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdRejestruDokumentow", "IdRejestruDokumentow", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdRejestruVat", "IdRejestruVat", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdTypu", "IdTypu", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdSposobuZaplaty", "IdSposobuZaplaty", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdRodzajuDokumentuMagazynowego", "IdRodzajuDokumentuMagazynowego", False)


                    ' tbRejestryDokumentow and tbRejestryVat come from outside this method and
                    ' must exist before these relations can be created.
                    lret = lDbTools.CreateRelation(lTableName, "IdRejestruDokumentow", "tbRejestryDokumentow", "Id", "")
                    lret = lDbTools.CreateRelation(lTableName, "IdRejestruVat", "tbRejestryVat", "Id", "")
                    ' The target table name is passed exactly as written. The tbDokumentySprzedazy
                    ' block passes its own spelling of the same-looking name.
                    lret = lDbTools.CreateRelation(lTableName, "IdSposobuZaplaty", "tbSposobyzaplaty", "Id", "")
                    ' This points at tbRodzajeDokumentowMagazynowych, which the earlier block in
                    ' this run creates if it was missing.
                    lret = lDbTools.CreateRelation(lTableName, "IdRodzajuDokumentuMagazynowego", "tbRodzajeDokumentowMagazynowych", "Id", "")

                End If
            End If
        End If

        'tbGrupyTowarow
        lTableName = "tbGrupyTowarow"
        ' Comes before tbTowary because tbTowary's IdGrupyTowarow relation needs this table to
        ' exist.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                lret = lDbTools.CreatePVTableDbItemSort(lTableName)
                If lret.BResult Then
                    lret = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    ' The three account columns differ only by the digit in their names. Each is a
                    ' varchar of length 50 with no default text.
                    lret = lDbTools.CreateColumn(lTableName, "NrKonta3", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrKonta4", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrKonta5", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_UniId", "UniId", True)
                End If
            End If
        End If

        'tbTowary
        lTableName = "tbTowary"
        ' The relations at the end of this block need tbGrupyTowarow from the previous block, plus
        ' tbJm and tbStawkiVat, which come from outside this method.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                lret = lDbTools.CreatePVTableDbItemSort(lTableName)
                If lret.BResult Then
                    lret = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "ObslugaMagazynu", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    ' This is a plain int column that the relation below ties to
                    ' tbGrupyTowarow.Id.
                    lret = lDbTools.CreateColumn(lTableName, "IdGrupyTowarow", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdJm", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdStawkiVat", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "VatOd", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                    ' The money columns get the default text 0, so a new product row without
                    ' prices reads as zero.
                    lret = lDbTools.CreateColumn(lTableName, "CenaNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "CenaBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "Pkwiu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "OpisDod", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
                    ' For decimal the size and scale arguments become precision 19 and scale 4.
                    ' That allows up to 15 digits before the point and 4 after.
                    lret = lDbTools.CreateColumn(lTableName, "Waga", CSqlDatabaseTools.eFieldType.[decimal], 19, 4, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "Precyzja", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "IloscNaDok", CSqlDatabaseTools.eFieldType.[decimal], 19, 4, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "StanMin", CSqlDatabaseTools.eFieldType.[decimal], 19, 4, False, "0")

                    ' Only UniId gets the True flag here. The reference columns get plain indexes,
                    ' which support the joins through the relations below.
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_UniId", "UniId", True)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdGrupyTowarow", "IdGrupyTowarow", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdJm", "IdJm", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdStawkiVat", "IdStawkiVat", False)
                    ' All three relations target Id. The indexes above are created first, so each
                    ' foreign-key column is already indexed when its relation is added.
                    lret = lDbTools.CreateRelation(lTableName, "IdJm", "tbJm", "Id", "")
                    lret = lDbTools.CreateRelation(lTableName, "IdGrupyTowarow", "tbGrupyTowarow", "Id", "")
                    lret = lDbTools.CreateRelation(lTableName, "IdStawkiVat", "tbStawkiVat", "Id", "")
                End If
            End If
        End If

        'tbDokMagRefItems
        lTableName = "tbDokMagRefItems"
        ' Created before tbDokumentyMagazynowe, but its relations are added inside that table's
        ' block, once the target exists. If tbDokumentyMagazynowe already existed, they are not
        ' added.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then

                ' Uses the DbObject base-table call. Here the columns that follow are added
                ' without first checking this call's result.
                lret = lDbTools.CreatePVTableDbObject(lTableName)
                lret = lDbTools.CreateColumn(lTableName, "IdDokumentu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdGlobalRef", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdRef", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdRefType", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                ' Two indexes are flagged True on this table: this one on IdDokumentu alone and
                ' the next one on IdDokumentu plus IdGlobalRef.
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdDokumentu", "IdDokumentu", True)
                ' The column list is passed as one comma-separated string, and the name joins the
                ' same columns with underscores: IX_tbDokMagRefItems_IdDokumentu_IdGlobalRef.
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdDokumentu_IdGlobalRef", "IdDokumentu, IdGlobalRef", True)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdGlobalRef", "IdGlobalRef", False)

            End If
        End If

        'tbDokumentyMagazynowe
        lTableName = "tbDokumentyMagazynowe"
        ' This block also finishes tbDokMagRefItems by adding its two relations at the end.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                ' The result of the base-table call is checked here before any columns are added,
                ' unlike in tbDokMagRefItems.
                lret = lDbTools.CreatePVTableDbObject(lTableName)
                If lret.BResult Then
                    lret = lDbTools.CreateColumn(lTableName, "IdOkresu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "RokMiesiac", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrKolejny", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    ' These datetime columns are given no default text. Any insert has to supply
                    ' the dates itself.
                    lret = lDbTools.CreateColumn(lTableName, "DataDokumentu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "DataZdarzenia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "TerminPlatnosci", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrDokumentu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 150, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "Ksiegi", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdRodzajuDokumentu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdMagazynu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    ' IdMagazynu2, IdKontrahenta and IdDokumentuSprzedazy are the only columns
                    ' here passed True. IdMagazynu passes False.
                    lret = lDbTools.CreateColumn(lTableName, "IdMagazynu2", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdKontrahenta", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    lret = lDbTools.CreateColumn(lTableName, "DataDowoduDostawy", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrDowoduDostawy", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "VatOd", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "WrNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "WrVat", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "WrBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "Zatwierdzony", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "IdDokumentuSprzedazy", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrKontaPrzeciw", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")

                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdOkresu", "IdOkresu", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_RokMiesiac", "RokMiesiac", False)
                    ' The composite index covers IdMagazynu, IdRodzajuDokumentu and NrKolejny, in
                    ' that order, and is flagged True. It is named
                    ' IX_tbDokumentyMagazynowe_IdMagazynu_IdRodzajuDokumentu_NrKolejny.
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdMagazynu_IdRodzajuDokumentu_NrKolejny", "IdMagazynu, IdRodzajuDokumentu, NrKolejny", True)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_DataDokumentu", "DataDokumentu", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdRodzajuDokumentu", "IdRodzajuDokumentu", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdMagazynu", "IdMagazynu", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdMagazynu2", "IdMagazynu2", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdKontrahenta", "IdKontrahenta", False)

                    ' tbOkresy and tbPozycjeSlownikow come from outside this method. tbMagazyny
                    ' and the document-type table were built earlier in this run.
                    lret = lDbTools.CreateRelation(lTableName, "IdOkresu", "tbOkresy", "Id", "")
                    lret = lDbTools.CreateRelation(lTableName, "IdRodzajuDokumentu", "tbRodzajeDokumentowMagazynowych", "Id", "") 'byle jaki link
                    lret = lDbTools.CreateRelation(lTableName, "IdMagazynu", "tbMagazyny", "Id", "")
                    lret = lDbTools.CreateRelation(lTableName, "IdMagazynu2", "tbMagazyny", "Id", "")
                    ' IdKontrahenta is nullable by its flag above but still gets a foreign key to
                    ' tbPozycjeSlownikow.Id.
                    lret = lDbTools.CreateRelation(lTableName, "IdKontrahenta", "tbPozycjeSlownikow", "Id", "")

                    ' These relations belong to tbDokMagRefItems. They are placed here because
                    ' only now does tbDokumentyMagazynowe exist as a target.
                    lret = lDbTools.CreateRelation("tbDokMagRefItems", "IdDokumentu", "tbDokumentyMagazynowe", "Id", "")
                    ' tbGlobalRefItems is not created in this method, so this relation depends on
                    ' it existing already.
                    lret = lDbTools.CreateRelation("tbDokMagRefItems", "IdGlobalRef", "tbGlobalRefItems", "Id", "")
                End If

            End If
        End If


        'tbPozycjeDokumentowMagazynowych
        lTableName = "tbPozycjeDokumentowMagazynowych"
        ' Must follow tbDokumentyMagazynowe and tbTowary, since the relations below target both.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then

                ' No BResult check follows this call. If the base table fails to appear, the later
                ' calls still run and the last call's result is what carries on.
                lret = lDbTools.CreatePVTableDbObject(lTableName)
                lret = lDbTools.CreateColumn(lTableName, "IdDokumentuMagazynowego", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdTowaru", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' Ilosc uses the same decimal(19,4) shape as the quantity columns of tbTowary,
                ' with default text 0.
                lret = lDbTools.CreateColumn(lTableName, "Ilosc", CSqlDatabaseTools.eFieldType.[decimal], 19, 4, False, "0")
                lret = lDbTools.CreateColumn(lTableName, "IdJm", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "CenaNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "CenaBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdStawkiVat", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "WrNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "WrVat", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "WrBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "DataDostawy", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                ' Passed True like IdDokumentuSprz. The relation below points this column back at
                ' this same table.
                lret = lDbTools.CreateColumn(lTableName, "IdPozycjiRef", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

                ' No index or relation is created for this column in this block.
                lret = lDbTools.CreateColumn(lTableName, "IdDokumentuSprz", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdDokumentuMagazynowego", "IdDokumentuMagazynowego", False)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdTowaru", "IdTowaru", False)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdJm", "IdJm", False)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdStawkiVat", "IdStawkiVat", False)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdPozycjiRef", "IdPozycjiRef", False)
                lret = lDbTools.CreateRelation(lTableName, "IdDokumentuMagazynowego", "tbDokumentyMagazynowe", "Id", "")
                lret = lDbTools.CreateRelation(lTableName, "IdTowaru", "tbTowary", "Id", "")
                lret = lDbTools.CreateRelation(lTableName, "IdJm", "tbJm", "Id", "")
                lret = lDbTools.CreateRelation(lTableName, "IdStawkiVat", "tbStawkiVat", "Id", "")
                ' This relation points back at the same table. It can be created because the table
                ' was created at the start of this block.
                lret = lDbTools.CreateRelation(lTableName, "IdPozycjiRef", "tbPozycjeDokumentowMagazynowych", "Id", "")

            End If
        End If
        'tbDokSprzRefItems
        lTableName = "tbDokSprzRefItems"
        ' Mirrors tbDokMagRefItems, and its relations are likewise deferred to the
        ' tbDokumentySprzedazy block.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                ' As with the other ref-items table, the columns are added without checking
                ' whether this base call succeeded.
                lret = lDbTools.CreatePVTableDbObject(lTableName)
                lret = lDbTools.CreateColumn(lTableName, "IdDokumentu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdGlobalRef", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdRef", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdRefType", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                ' The same pair of indexes flagged True as on tbDokMagRefItems: IdDokumentu alone,
                ' and IdDokumentu with IdGlobalRef.
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdDokumentu", "IdDokumentu", True)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdDokumentu_IdGlobalRef", "IdDokumentu, IdGlobalRef", True)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdGlobalRef", "IdGlobalRef", False)

            End If
        End If

        'tbDokumentySprzedazy
        lTableName = "tbDokumentySprzedazy"
        ' Comes after tbRodzajeDokumentowSprzedazy and tbMagazyny, both targets of its relations.
        ' It also completes the relations of tbDokSprzRefItems.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then

                ' The base-table result is checked before columns are added. Once inside, later
                ' calls overwrite lret without checks.
                lret = lDbTools.CreatePVTableDbObject(lTableName)
                If lret.BResult Then
                    lret = lDbTools.CreateColumn(lTableName, "IdOkresu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "RokMiesiac", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrKolejny", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "DataDokumentu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "DataZdarzenia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "TerminPlatnosci", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrDokumentu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 150, 0, False, "''")
                    lret = lDbTools.CreateColumn(lTableName, "Ksiegi", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "VatOd", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "IdMagazynu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdRodzajuDokumentu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdSposobuZaplaty", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdKontrahenta", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    ' IdOdbiorcy and IdKontrahenta both point at tbPozycjeSlownikow.Id through
                    ' separate relations below. Both pass False for the flag.
                    lret = lDbTools.CreateColumn(lTableName, "IdOdbiorcy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "NrRachunkuBankowego", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")

                    lret = lDbTools.CreateColumn(lTableName, "WrNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "WrVat", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "WrBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")

                    ' The smallint flags Fiskalny and Zatwierdzony both get the default text 0.
                    lret = lDbTools.CreateColumn(lTableName, "Fiskalny", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                    lret = lDbTools.CreateColumn(lTableName, "Zatwierdzony", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")

                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdOkresu", "IdOkresu", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_RokMiesiac", "RokMiesiac", False)
                    ' This is the same three-column index, flagged True, that
                    ' tbDokumentyMagazynowe has, built here for this table's rows.
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdMagazynu_IdRodzajuDokumentu_NrKolejny", "IdMagazynu, IdRodzajuDokumentu, NrKolejny", True)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_DataDokumentu", "DataDokumentu", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdRodzajuDokumentu", "IdRodzajuDokumentu", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdMagazynu", "IdMagazynu", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdSposobuZaplaty", "IdSposobuZaplaty", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdKontrahenta", "IdKontrahenta", False)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdOdbiorcy", "IdOdbiorcy", False)

                    ' tbOkresy and tbPozycjeSlownikow come from outside this method. The other
                    ' targets were built earlier in this run.
                    lret = lDbTools.CreateRelation(lTableName, "IdOkresu", "tbOkresy", "Id", "")
                    ' This links to the table created in the third block, not to the warehouse
                    ' document-type table used by tbDokumentyMagazynowe.
                    lret = lDbTools.CreateRelation(lTableName, "IdRodzajuDokumentu", "tbRodzajeDokumentowSprzedazy", "Id", "") 'byle jaki link
                    lret = lDbTools.CreateRelation(lTableName, "IdSposobuZaplaty", "tbSposobyZaplaty", "Id", "")
                    lret = lDbTools.CreateRelation(lTableName, "IdKontrahenta", "tbPozycjeSlownikow", "Id", "")
                    lret = lDbTools.CreateRelation(lTableName, "IdOdbiorcy", "tbPozycjeSlownikow", "Id", "")
                    lret = lDbTools.CreateRelation(lTableName, "IdMagazynu", "tbMagazyny", "Id", "")

                    ' These are the deferred relations of tbDokSprzRefItems. They are added here
                    ' because tbDokumentySprzedazy now exists.
                    lret = lDbTools.CreateRelation("tbDokSprzRefItems", "IdDokumentu", "tbDokumentySprzedazy", "Id", "")
                    lret = lDbTools.CreateRelation("tbDokSprzRefItems", "IdGlobalRef", "tbGlobalRefItems", "Id", "")

                End If
            End If
        End If

        'tbPozycjeDokumentowSprzedazy
        lTableName = "tbPozycjeDokumentowSprzedazy"
        ' Must follow tbDokumentySprzedazy, tbTowary and tbPozycjeDokumentowMagazynowych, all
        ' three being relation targets below.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                ' No BResult check follows this base-table call, so the column and index calls run
                ' regardless of its outcome.
                lret = lDbTools.CreatePVTableDbObject(lTableName)
                lret = lDbTools.CreateColumn(lTableName, "IdDokumentuSprzedazy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdTowaru", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "Ilosc", CSqlDatabaseTools.eFieldType.[decimal], 19, 4, False, "0")
                lret = lDbTools.CreateColumn(lTableName, "IdJm", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "CenaNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "CenaBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "IdStawkiVat", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "WrNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "WrVat", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lret = lDbTools.CreateColumn(lTableName, "WrBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                ' This is the only column here passed True. It ties a row to a row of
                ' tbPozycjeDokumentowMagazynowych through the last relation.
                lret = lDbTools.CreateColumn(lTableName, "IdPozycjiDokumentuMagazynowego", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                lret = lDbTools.CreateColumn(lTableName, "TypPozycji", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")

                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdDokumentuSprzedazy", "IdDokumentuSprzedazy", False)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdTowaru", "IdTowaru", False)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdJm", "IdJm", False)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdStawkiVat", "IdStawkiVat", False)
                lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdPozycjiDokumentuMagazynowego", "IdPozycjiDokumentuMagazynowego", False)
                lret = lDbTools.CreateRelation(lTableName, "IdDokumentuSprzedazy", "tbDokumentySprzedazy", "Id", "")
                lret = lDbTools.CreateRelation(lTableName, "IdTowaru", "tbTowary", "Id", "")
                lret = lDbTools.CreateRelation(lTableName, "IdJm", "tbJm", "Id", "")
                lret = lDbTools.CreateRelation(lTableName, "IdStawkiVat", "tbStawkiVat", "Id", "")
                ' This target table is created by the earlier block in this run if it was missing,
                ' so the relation has something to point at.
                lret = lDbTools.CreateRelation(lTableName, "IdPozycjiDokumentuMagazynowego", "tbPozycjeDokumentowMagazynowych", "Id", "")

            End If
        End If

        'tbDokumentyMagazynoweDokumentowSprzedazy
        lTableName = "tbDokumentyMagazynoweDokumentowSprzedazy"
        ' This is the last block. Its two relations need both document tables, which are created
        ' above.
        If lret.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                ' Uses the plain CreatePVTable base, not the DbItemSort or DbObject variants used
                ' for the other tables.
                lret = lDbTools.CreatePVTable(lTableName)
                If lret.BResult Then
                    lret = lDbTools.CreateColumn(lTableName, "IdDokumentuSprzedazy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "IdDokumentuMagazynowego", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lret = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

                    ' The composite index, flagged True, covers IdDokumentuSprzedazy then
                    ' IdDokumentuMagazynowego. A separate index follows for each column alone.
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdDokumentuSprzedazy_IdDokumentuMagazynowego", "IdDokumentuSprzedazy, IdDokumentuMagazynowego", True)
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdDokumentuSprzedazy", "IdDokumentuSprzedazy", False)
                    ' The single-column index on IdDokumentuMagazynowego is passed True, while the
                    ' one on IdDokumentuSprzedazy above is passed False.
                    lret = lDbTools.CreateIndex(lTableName, "IX_" + lTableName + "_IdDokumentuMagazynowego", "IdDokumentuMagazynowego", True)

                    ' Both relations target Id of tables created earlier in this method. Neither
                    ' can be built if the method was run with those blocks failing.
                    lret = lDbTools.CreateRelation(lTableName, "IdDokumentuSprzedazy", "tbDokumentySprzedazy", "Id", "")
                    lret = lDbTools.CreateRelation(lTableName, "IdDokumentuMagazynowego", "tbDokumentyMagazynowe", "Id", "")

                End If

            End If

        End If

        ' The returned CRet comes from the last call that ran. When every table already existed,
        ' no call runs and the initial CRet is returned unchanged.
        Return lret
    End Function

#End Region
End Class
