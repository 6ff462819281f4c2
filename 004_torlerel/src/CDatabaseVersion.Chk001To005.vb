' Brings the database schema up to what the cash, bank-account, statement, report, meter and
' building features read and write, one step per function, each returning a CRet. Every step
' checks with lDbTools.ExistTable or ExistColumn before it calls CreatePVTable, CreateColumn,
' CreateIndex, CreateConstraint or CreateRelation, so running a step again skips objects that are
' already there. Each creation call overwrites the function's result variable, so the CRet handed
' back holds the outcome of the last call made, not a combined status. Inside a step, blocks are
' ordered so that a table exists before any relation points at it. The functions share no state
' beyond lDbTools and do not call each other, so the order of steps is left to the caller.
Partial Public Class CDatabaseVersion

    ''' <summary>
    ''' Builds the seven cash-module tables in dependency order. Unlike Chk001 and Chk003, it also
    ''' adds missing columns to tables that already exist, so it can complete a schema that an
    ''' earlier run only partly built. In each of the first six blocks, the column additions run
    ''' only while the current result has BResult True. The last block has no such check.
    ''' </summary>
    Friend Function Chk005Kasa() As CRet
        Chk005Kasa = New CRet
        ' Holds the name of the table the current block works on and is reassigned at the start of
        ' each block, so every ExistColumn, CreateColumn and index name in a block refers to that
        ' table.
        Dim lMinVerDatabase As String = ""
        If CInt(Left(Application.ProductVersion, 2)) < "12" Then Exit Function

        ' tbKasy comes first because the IdKasy relation on tbRaportyKasowe, added further down,
        ' targets it.
        lMinVerDatabase = "tbKasy"
        If Not lDbTools.ExistTable(lMinVerDatabase) Then
            Chk005Kasa = lDbTools.CreatePVTable(lMinVerDatabase)
            ' This assignment replaces the result of CreatePVTable. For a new table, the BResult
            ' tested below therefore reflects the OwnerId relation, not the table creation.
            Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")
        End If
        ' If the table was just created, this tests the relation result. If the table already
        ' existed, it tests whatever the CRet held on entry to the block. For tbKasy that is the
        ' CRet made at the top. For the later blocks it is the last call of the previous block, so
        ' a failed step there skips this block's columns.
        If Chk005Kasa.BResult = True Then
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Nazwa") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Nazwa", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Opis") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Opis", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Sort") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Sort", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Symbol") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 4, 0, False, "''")
                ' Makes Symbol unique within tbKasy. The constraint is added only when the Symbol
                ' column itself is new, so an existing Symbol column never gets it from this code.
                Chk005Kasa = lDbTools.CreateConstraint(lMinVerDatabase, "IX_Symbol", "Symbol", True)
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "NrKonta") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "NrKonta", CSqlDatabaseTools.eFieldType.varchar, 15, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "UserId") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "UserId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                ' Links UserId to tbUsers in the same way OwnerId is linked when the table is
                ' created. The column itself defaults to 0.
                Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "UserId", "tbUsers", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdRejestruDokumentow") Then
                ' Unlike the other Id columns in this step, IdRejestruDokumentow gets neither an
                ' index nor a relation, so no link to another table is enforced here.
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdRejestruDokumentow", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            End If
        End If

        ' The cash reports table relates to tbKasy, created above, and to tbOkresy. tbOkresy must
        ' already exist for the IdOkresu relation below to be made.
        lMinVerDatabase = "tbRaportyKasowe"
        If Not lDbTools.ExistTable(lMinVerDatabase) Then
            Chk005Kasa = lDbTools.CreatePVTable(lMinVerDatabase)
            Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")
        End If
        ' When tbRaportyKasowe already existed, this reads the result left by the last call in the
        ' tbKasy block.
        If Chk005Kasa.BResult = True Then
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdKasy") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdKasy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                ' The index name is built from the table name. Here it becomes
                ' "IX_tbRaportyKasowe_IdKasy". The index is created before the relation to tbKasy
                ' that uses the same column.
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdKasy", "IdKasy", False)
                Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdKasy", "tbKasy", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "NrKolejny") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "NrKolejny", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                ' Unique over the pair IdKasy and NrKolejny, so one cash register cannot hold two
                ' reports with the same sequence number. The IdKasy column it relies on is added
                ' in the block just above, which always runs first.
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdKasy_NrKolejny", "IdKasy,NrKolejny", True)
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "NrDokumentu") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "NrDokumentu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdOkresu") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdOkresu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdOkresu", "IdOkresu", False)
                ' Links the report to a row of tbOkresy. That table must exist at this point.
                Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdOkresu", "tbOkresy", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "DataOd") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "DataDo") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            ' WrP and WrK are money columns defaulting to 0, so existing and new rows start with
            ' zero amounts.
            If Not lDbTools.ExistColumn(lMinVerDatabase, "WrP") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "WrP", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "WrK") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "WrK", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Status") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Status", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        End If

        ' Document types are created before templates and documents because both of those add
        ' relations that target this table.
        lMinVerDatabase = "tbTypyDokumentowKasowych"
        If Not lDbTools.ExistTable(lMinVerDatabase) Then
            Chk005Kasa = lDbTools.CreatePVTable(lMinVerDatabase)
            Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")
        End If
        If Chk005Kasa.BResult = True Then
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Nazwa") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Nazwa", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Opis") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Opis", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Sort") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Sort", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Symbol") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 4, 0, False, "''")
                ' Makes Symbol unique in this table, added only together with a new Symbol column,
                ' as in tbKasy.
                Chk005Kasa = lDbTools.CreateConstraint(lMinVerDatabase, "IX_Symbol", "Symbol", True)
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdTypuKpw") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdTypuKpw", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        End If

        ' Templates come after document types because of the IdTypuDokumentuKasowego relation
        ' below, and before documents because tbDokumentyKasowe links to them through IdWzorca.
        lMinVerDatabase = "tbWzorceDokumentowKasowych"
        If Not lDbTools.ExistTable(lMinVerDatabase) Then
            Chk005Kasa = lDbTools.CreatePVTable(lMinVerDatabase)
            Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")
        End If
        If Chk005Kasa.BResult = True Then
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Nazwa") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Nazwa", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Opis") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Opis", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Sort") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Sort", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdTypuDokumentuKasowego") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdTypuDokumentuKasowego", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdTypuDokumentuKasowego", "IdTypuDokumentuKasowego", False)
                ' Each template points at one row of tbTypyDokumentowKasowych through a non-unique
                ' index and a relation.
                Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdTypuDokumentuKasowego", "tbTypyDokumentowKasowych", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Tresc") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "NrKontaOd") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "NrKontaOd", CSqlDatabaseTools.eFieldType.varchar, 15, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "NrKontaDo") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "NrKontaDo", CSqlDatabaseTools.eFieldType.varchar, 15, 0, False, "''")
        End If

        ' Documents are created after reports, document types and templates, because this block
        ' adds relations to all three.
        lMinVerDatabase = "tbDokumentyKasowe"
        If Not lDbTools.ExistTable(lMinVerDatabase) Then
            Chk005Kasa = lDbTools.CreatePVTable(lMinVerDatabase)
            Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")
        End If
        If Chk005Kasa.BResult = True Then
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdOkresu") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdOkresu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdOkresu", "IdOkresu", False)
                Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdOkresu", "tbOkresy", "Id", "")
            End If
            ' NrKolejny must be added before the IdTypuDokumentuKasowego block, whose unique index
            ' includes this column.
            If Not lDbTools.ExistColumn(lMinVerDatabase, "NrKolejny") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "NrKolejny", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "DataDokumentu") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "DataDokumentu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "DataZdarzenia") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "DataZdarzenia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "TerminPlatnosci") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "TerminPlatnosci", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "NrDokumentu") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "NrDokumentu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Tresc") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Ksiegi") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Ksiegi", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            ' Links each document to its cash report, with an index named
            ' "IX_tbDokumentyKasowe_IdRaportuKasowego".
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdRaportuKasowego") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdRaportuKasowego", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdRaportuKasowego", "IdRaportuKasowego", False)
                Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdRaportuKasowego", "tbRaportyKasowe", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdTypuDokumentuKasowego") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdTypuDokumentuKasowego", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdTypuDokumentuKasowego", "IdTypuDokumentuKasowego", False)
                Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdTypuDokumentuKasowego", "tbTypyDokumentowKasowych", "Id", "")
                ' Unique over the report, document type and sequence number. Numbering must
                ' therefore be distinct per type within one report, while two types may both use
                ' number 1. It is created only when IdTypuDokumentuKasowego is new. It relies on
                ' IdRaportuKasowego and NrKolejny, which the earlier blocks in this method add
                ' first.
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdRaportuKasowego_IdTypuDokumentuKasowego_NrKolejny", "IdRaportuKasowego,IdTypuDokumentuKasowego,NrKolejny", True)
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdWzorca") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdWzorca", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdWzorca", "IdWzorca", False)
                Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdWzorca", "tbWzorceDokumentowKasowych", "Id", "")
            End If
            ' The counterparty name, street and post office are stored as plain text on the
            ' document, not linked to another table.
            If Not lDbTools.ExistColumn(lMinVerDatabase, "KontrahentNazwa") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "KontrahentNazwa", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "KontrahentUlica") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "KontrahentUlica", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "KontrahentPoczta") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "KontrahentPoczta", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Kwota") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Kwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "NrKonta") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "NrKonta", CSqlDatabaseTools.eFieldType.varchar, 15, 0, False, "''")
        End If

        ' Uses CreatePVTableDbItem, not CreatePVTable, and adds no OwnerId relation. Its BResult
        ' check therefore follows the creation result directly when the table is new.
        lMinVerDatabase = "tbPozycjeDokumentowKasowych"
        If Not lDbTools.ExistTable(lMinVerDatabase) Then
            Chk005Kasa = lDbTools.CreatePVTableDbItem(lMinVerDatabase)
        End If
        If Chk005Kasa.BResult = True Then
            ' Each item belongs to a document in tbDokumentyKasowe, which the previous block
            ' ensures exists.
            If Not lDbTools.ExistColumn(lMinVerDatabase, "IdDokumentu") Then
                Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdDokumentu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdDokumentu", "IdDokumentu", False)
                Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdDokumentu", "tbDokumentyKasowe", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Tresc") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            If Not lDbTools.ExistColumn(lMinVerDatabase, "Kwota") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "Kwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
        End If

        ' Reference rows link a cash document to rows of tbGlobalRefItems. That table must already
        ' exist for the relation below.
        lMinVerDatabase = "tbDokKasRefItems"
        If Not lDbTools.ExistTable(lMinVerDatabase) Then
            Chk005Kasa = lDbTools.CreatePVTable(lMinVerDatabase)
            Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")
        End If

        ' From here on, column additions are not guarded by a BResult check, so they are attempted
        ' even if the table creation or relation above failed.
        If Not lDbTools.ExistColumn(lMinVerDatabase, "IdDokumentu") Then
            Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdDokumentu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdDokumentu", "IdDokumentu", False)
            Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdDokumentu", "tbDokumentyKasowe", "Id", "")
        End If
        If Not lDbTools.ExistColumn(lMinVerDatabase, "IdGlobalRef") Then
            Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdGlobalRef", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdGlobalRef", "IdGlobalRef", False)
            ' Unique over the document and global reference pair, so one document cannot reference
            ' the same global item twice. IdDokumentu comes from the block just above.
            Chk005Kasa = lDbTools.CreateIndex(lMinVerDatabase, "IX_" & lMinVerDatabase & "_IdDokumentu_IdGlobalRef", "IdDokumentu,IdGlobalRef", True)
            Chk005Kasa = lDbTools.CreateRelation(lMinVerDatabase, "IdGlobalRef", "tbGlobalRefItems", "Id", "")
        End If
        ' IdRef and IdRefType are plain integer columns with no index or relation, so nothing in
        ' the schema ties them to a table.
        If Not lDbTools.ExistColumn(lMinVerDatabase, "IdRef") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdRef", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        If Not lDbTools.ExistColumn(lMinVerDatabase, "IdRefType") Then Chk005Kasa = lDbTools.CreateColumn(lMinVerDatabase, "IdRefType", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")

        ' Returns the result of the last call made, or the CRet made at the top if every object
        ' already existed.
        Return Chk005Kasa
    End Function

    ''' <summary>
    ''' Adds four columns to tbRachunkiBankowe, which this step expects to exist already. There is
    ''' no Return statement, so the function yields its own name variable: the result of the last
    ''' CreateColumn that ran, or the new CRet when all four columns are present.
    ''' </summary>
    Friend Function Chk004RachunkiWirtualne() As CRet

        '-------------------------------
        ' Wer: 17.13.20.1 - 20181022

        Chk004RachunkiWirtualne = New CRet

        ' RachunkiWirt and FormatPlikuWb are smallint flags or codes defaulting to 0. The two
        ' account-number columns are varchar(50) defaulting to an empty string.
        If Not lDbTools.ExistColumn("tbRachunkiBankowe", "RachunkiWirt") Then Chk004RachunkiWirtualne = lDbTools.CreateColumn("tbRachunkiBankowe", "RachunkiWirt", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
        If Not lDbTools.ExistColumn("tbRachunkiBankowe", "NrKontaBank") Then Chk004RachunkiWirtualne = lDbTools.CreateColumn("tbRachunkiBankowe", "NrKontaBank", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
        If Not lDbTools.ExistColumn("tbRachunkiBankowe", "NrKontaRozr") Then Chk004RachunkiWirtualne = lDbTools.CreateColumn("tbRachunkiBankowe", "NrKontaRozr", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
        If Not lDbTools.ExistColumn("tbRachunkiBankowe", "FormatPlikuWb") Then Chk004RachunkiWirtualne = lDbTools.CreateColumn("tbRachunkiBankowe", "FormatPlikuWb", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
    End Function

    ''' <summary>
    ''' Creates the three statement tables: headers, positions and the accounts attached to
    ''' positions. A table's relation and columns are added only in the run that creates it, so a
    ''' table that already exists is left as it is, even if some columns are missing.
    ''' </summary>
    Friend Function Chk003ZestawieniaKs() As CRet
        '---
        ' Wer: 15.05.1.5
        ' Data: 2017-06-22
        '---
        Chk003ZestawieniaKs = New CRet
        Dim lMinVerDatabase As String = ""

        lMinVerDatabase = "tbZestawieniaKs"                                     '----------------------------------------- tbZestawieniaKs
        If lDbTools.ExistTable(lMinVerDatabase) = False Then
            Chk003ZestawieniaKs = lDbTools.CreatePVTable(lMinVerDatabase)           ' Tworzenie tabeli i dodawania kolumn  tylko wtedy gdy jest to tabela nowa
            ' Unlike Chk005, this check sits right after CreatePVTable. A failed table creation
            ' therefore skips its relation and every column, and BResult here reflects the
            ' creation itself.
            If Chk003ZestawieniaKs.BResult = True Then
                Chk003ZestawieniaKs = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")

                If lDbTools.ExistColumn(lMinVerDatabase, "Nazwa") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Nazwa", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "Opis") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Opis", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "AutoLp") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "AutoLp", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

                ' IdZestLastYear is passed True with an empty default, like the key columns linked
                ' below, but no relation is created for it.
                If lDbTools.ExistColumn(lMinVerDatabase, "IdZestLastYear") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "IdZestLastYear", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
            End If
        End If

        ' Positions are created after tbZestawieniaKs because their IdZestawienia relation targets
        ' it.
        lMinVerDatabase = "tbPozycjeZestawienKs"                                '----------------------------------------- tbPozycjeZestawienKs
        If lDbTools.ExistTable(lMinVerDatabase) = False Then
            Chk003ZestawieniaKs = lDbTools.CreatePVTable(lMinVerDatabase)
            If Chk003ZestawieniaKs.BResult = True Then
                Chk003ZestawieniaKs = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")

                If lDbTools.ExistColumn(lMinVerDatabase, "Nazwa") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Nazwa", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "Opis") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Opis", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "Sort") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Sort", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")

                If lDbTools.ExistColumn(lMinVerDatabase, "IdZestawienia") = False Then
                    ' IdZestawienia is passed True and no default, unlike the 0-defaulted key
                    ' columns elsewhere, and is then linked to tbZestawieniaKs.
                    Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "IdZestawienia", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    Chk003ZestawieniaKs = lDbTools.CreateRelation(lMinVerDatabase, "IdZestawienia", "tbZestawieniaKs", "Id", "")
                End If
                If lDbTools.ExistColumn(lMinVerDatabase, "IdParent") = False Then
                    Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "IdParent", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    ' Self-relation: IdParent points at the Id of another row of the same table,
                    ' so positions can form a tree.
                    Chk003ZestawieniaKs = lDbTools.CreateRelation(lMinVerDatabase, "IdParent", lMinVerDatabase, "Id", "")
                End If

                If lDbTools.ExistColumn(lMinVerDatabase, "Lp") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Lp", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "Poz") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Poz", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "PozValue") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "PozValue", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                ' KwotaPop and Kwota are money columns, each paired with a smallint type column
                ' (TypKwotyPop, TypKwoty) defaulting to 0.
                If lDbTools.ExistColumn(lMinVerDatabase, "KwotaPop") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "KwotaPop", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "Kwota") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Kwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "TypKwotyPop") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "TypKwotyPop", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "TypKwoty") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "TypKwoty", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "Formula") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Formula", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "NewPage") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "NewPage", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        ' Account rows are created after positions because IdPozycji relates to
        ' tbPozycjeZestawienKs.
        lMinVerDatabase = "tbKontaZestawienKs"                                  '----------------------------------------- tbKontaZestawienKs
        If lDbTools.ExistTable(lMinVerDatabase) = False Then
            Chk003ZestawieniaKs = lDbTools.CreatePVTable(lMinVerDatabase)
            If Chk003ZestawieniaKs.BResult = True Then
                Chk003ZestawieniaKs = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")

                If lDbTools.ExistColumn(lMinVerDatabase, "IdPozycji") = False Then
                    Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "IdPozycji", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                    Chk003ZestawieniaKs = lDbTools.CreateRelation(lMinVerDatabase, "IdPozycji", "tbPozycjeZestawienKs", "Id", "")
                End If
                If lDbTools.ExistColumn(lMinVerDatabase, "NrKontaValue") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "NrKontaValue", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                ' Mnoznik defaults to 1, unlike the 0 default of the other money columns, so a row
                ' without an explicit value carries a multiplier of 1.
                If lDbTools.ExistColumn(lMinVerDatabase, "Mnoznik") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Mnoznik", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "1")
                If lDbTools.ExistColumn(lMinVerDatabase, "TypKwoty") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "TypKwoty", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "Kwota") = False Then Chk003ZestawieniaKs = lDbTools.CreateColumn(lMinVerDatabase, "Kwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
            End If
        End If

        ' Returns the result of the last call made. It is still the CRet made at the top if all
        ' three tables already existed.
        Return Chk003ZestawieniaKs
    End Function

    ''' <summary>
    ''' Adds DataDo to tbMierniki when it is missing. There is no Return statement, so the function
    ''' yields the CreateColumn result or the new CRet.
    ''' </summary>
    Friend Function Chk002A_Mierniki() As CRet
        Chk002A_Mierniki = New CRet

        ' The default is the date five years after today, formatted as yyyyMMdd (four-digit year,
        ' then two-digit month and day, no separators) and wrapped in single quotes so it is
        ' passed as a SQL string literal. It is fixed at the moment the column is created and does
        ' not move forward later.
        If lDbTools.ExistColumn("tbMierniki", "DataDo") = False Then Chk002A_Mierniki = lDbTools.CreateColumn("tbMierniki", "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "'" & Format(DateAdd(DateInterval.Year, 5, Now.Date), "yyyyMMdd") & "'")

    End Function

    ''' <summary>
    ''' Adds NrEw, a varchar(10) defaulting to an empty string, to tbBudynki. It yields the
    ''' CreateColumn result, or a fresh CRet when the column already exists.
    ''' </summary>
    Friend Function Chk002Budynki_NrEw() As CRet
        '-------------------------------
        ' Wer: 15.08.3.20 - 20170508

        Chk002Budynki_NrEw = New CRet

        If lDbTools.ExistColumn("tbBudynki", "NrEw") = False Then Chk002Budynki_NrEw = lDbTools.CreateColumn("tbBudynki", "NrEw", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
    End Function

    ''' <summary>
    ''' Creates the report-definition table and its amounts table, following the same pattern as
    ''' Chk003. Relations and columns are added only in the run that creates each table, and a
    ''' failed CreatePVTable skips that table's remaining work.
    ''' </summary>
    Friend Function Chk001RaportyKs() As CRet
        '---
        ' Wer: 15.02.2.10
        ' Data: 2017-03-05
        '---
        Chk001RaportyKs = New CRet
        Dim lMinVerDatabase As String = ""


        lMinVerDatabase = "tbRaportyKs"                             '----------------------------------------- tbRaportyKs
        If lDbTools.ExistTable(lMinVerDatabase) = False Then
            Chk001RaportyKs = lDbTools.CreatePVTable(lMinVerDatabase)   ' Tworzenie tabeli i dodawania kolumn  tylko wtedy gdy jest to tabela nowa
            If Chk001RaportyKs.BResult = True Then
                Chk001RaportyKs = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")
                If lDbTools.ExistColumn(lMinVerDatabase, "Nazwa") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "Nazwa", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "Opis") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "Opis", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "Sort") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "Sort", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "IdParent") = False Then
                    Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "IdParent", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    ' Self-relation: IdParent links a row to another row of tbRaportyKs, giving
                    ' the report lines a parent-child hierarchy that Poziom and TypSumowania sit
                    ' alongside.
                    Chk001RaportyKs = lDbTools.CreateRelation(lMinVerDatabase, "IdParent", lMinVerDatabase, "Id", "")
                End If
                If lDbTools.ExistColumn(lMinVerDatabase, "Lp") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "Lp", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "Poz") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "Poz", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "PozValue") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "PozValue", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                If lDbTools.ExistColumn(lMinVerDatabase, "Poziom") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "Poziom", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "TypSumowania") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "TypSumowania", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "Ukryj") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "Ukryj", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lDbTools.ExistColumn(lMinVerDatabase, "NewPage") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "NewPage", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        ' The amounts table is created after tbRaportyKs because its IdPozycji relation targets
        ' that table.
        lMinVerDatabase = "tbKwotyRaportowKs"                                         '----------------------------------------- tbKwotyRaportowKs
        If lDbTools.ExistTable(lMinVerDatabase) = False Then
            Chk001RaportyKs = lDbTools.CreatePVTable(lMinVerDatabase)
            If Chk001RaportyKs.BResult = True Then
                Chk001RaportyKs = lDbTools.CreateRelation(lMinVerDatabase, "OwnerId", "tbUsers", "Id", "")
                If lDbTools.ExistColumn(lMinVerDatabase, "IdPozycji") = False Then
                    Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "IdPozycji", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
                    Chk001RaportyKs = lDbTools.CreateRelation(lMinVerDatabase, "IdPozycji", "tbRaportyKs", "Id", "")
                End If
                If lDbTools.ExistColumn(lMinVerDatabase, "NrKontaValue") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "NrKontaValue", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                ' Mnoznik defaults to 1, as in tbKontaZestawienKs, while every other numeric
                ' column here defaults to 0.
                If lDbTools.ExistColumn(lMinVerDatabase, "Mnoznik") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "Mnoznik", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "1")
                If lDbTools.ExistColumn(lMinVerDatabase, "TypKwoty") = False Then Chk001RaportyKs = lDbTools.CreateColumn(lMinVerDatabase, "TypKwoty", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            End If
        End If

        ' Returns the result of the last call made, or the CRet made at the top when both tables
        ' already existed.
        Return Chk001RaportyKs

    End Function

End Class
