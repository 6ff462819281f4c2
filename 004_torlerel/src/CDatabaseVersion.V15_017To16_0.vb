Partial Public Class CDatabaseVersion

    ''' <summary>
    ''' Adds the JPK columns for VAT documents, dictionary entries, document types, goods and
    ''' components. Each block only adds what is missing, so the step can run again on an upgraded
    ''' database.
    ''' </summary>
    Friend Function Chk_v16_0_JPK_V7() As CRet

        ' Every block below is gated on lRet.bResult, so the method does any work only when a
        ' newly created CRet reports success. The same lRet is returned, so the caller sees the
        ' result of the last call that ran.
        Dim lRet As New CRet

        ' lTableName is set at the top of each block and then names the table for every
        ' ExistColumn and CreateColumn call in that block, so a copied block needs only its
        ' assignment changed.
        Dim lTableName As String = ""

        ' Each call replaces lRet, so the result of the last call in a block decides whether the
        ' next block runs.
        If lRet.bResult Then
            ' tbPozycjeSlownikow gets KodTIN as a five-character varchar. When the column already
            ' exists no call is made and lRet keeps its earlier success, so the following block
            ' still runs.
            lTableName = "tbPozycjeSlownikow"
            ' Defaults are passed as SQL literal text: strings inside single quotes, numbers bare.
            If Not lDbTools.ExistColumn(lTableName, "KodTIN") Then lRet = lDbTools.CreateColumn(lTableName, "KodTIN", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "'PL'")
        End If

        ' This block runs only if the KodTIN step succeeded or was skipped because the column was
        ' already there.
        If lRet.bResult Then
            lTableName = "tbDokumentyVat"
            ' Only JPK_TypDokumentu is checked here. When it exists, nothing in this block runs,
            ' so a column added to this list later never reaches a database that already has
            ' JPK_TypDokumentu. Such a column needs its own ExistColumn check, as in the blocks
            ' below.
            If Not lDbTools.ExistColumn(lTableName, "JPK_TypDokumentu") Then
                ' Each line in this group tests lRet.bResult first, so the first failing
                ' CreateColumn stops every later one, including the JPK_TypDokumentu marker at the
                ' end. Each column also has its own ExistColumn check, so a rerun after a partial
                ' failure adds only the columns still missing. JPK_GTU_01 to JPK_GTU_13 are
                ' thirteen separate smallint columns.
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_MPP") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_MPP", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_01") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_01", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_02") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_02", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_03") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_03", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_04") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_04", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_05") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_05", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_06") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_06", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_07") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_07", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_08") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_08", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_09") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_09", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_10") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_10", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_11") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_11", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_12") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_12", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_GTU_13") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU_13", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                ' JPK_SW through JPK_B_MPV_PROWIZJA have the same shape as the JPK_GTU columns:
                ' smallint, created with the literal default 0.
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_SW") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_SW", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_EE") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_EE", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_TP") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_TP", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_TT_WNT") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_TT_WNT", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_TT_D") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_TT_D", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_MR_T") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_MR_T", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_MR_UZ") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_MR_UZ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_I_42") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_I_42", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_I_63") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_I_63", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_B_SPV") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_B_SPV", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_B_SPV_DOSTAWA") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_B_SPV_DOSTAWA", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_B_MPV_PROWIZJA") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_B_MPV_PROWIZJA", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")

                ' JPK_KorektaPodstawyOpodt and the two lines after it sit past a blank line but
                ' are still inside the marker guard, so they are added only while JPK_TypDokumentu
                ' is missing.
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_KorektaPodstawyOpodt") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_KorektaPodstawyOpodt", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                ' JPK_DokumentZakupu is the only text column in the flag group: varchar(10) with
                ' '' as its default literal, the same definition later used for JPK_TypDokumentu.
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_DokumentZakupu") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_DokumentZakupu", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
                If lRet.bResult AndAlso Not lDbTools.ExistColumn(lTableName, "JPK_IMP") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_IMP", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                ' JPK_TypDokumentu is created last and without its own ExistColumn check, because
                ' the outer test has already found it absent. Since it is the column that outer
                ' test looks for, it appears only after every earlier column in the block
                ' succeeded; if one failed, the next run enters the block again and finishes the
                ' rest.
                If lRet.bResult Then lRet = lDbTools.CreateColumn(lTableName, "JPK_TypDokumentu", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
            End If
        End If

        ' The four tables that follow get one column each, each behind its own ExistColumn check,
        ' so they do not depend on the tbDokumentyVat marker and are added even on a database
        ' where that block was skipped.
        If lRet.bResult Then
            lTableName = "tbTypyDokumentowCzynszowych"
            ' Same varchar length, 10, as JPK_TypDokumentu in tbDokumentyVat.
            If Not lDbTools.ExistColumn(lTableName, "JPK_TypDokumentu") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_TypDokumentu", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
        End If

        If lRet.bResult Then
            ' tbRodzajeDokumentowSprzedazy gets exactly the JPK_TypDokumentu definition used on
            ' tbTypyDokumentowCzynszowych: varchar(10) with default ''.
            lTableName = "tbRodzajeDokumentowSprzedazy"
            If Not lDbTools.ExistColumn(lTableName, "JPK_TypDokumentu") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_TypDokumentu", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
        End If

        If lRet.bResult Then
            ' Goods in tbTowary get a single JPK_GTU text column, varchar(10), not the thirteen
            ' smallint JPK_GTU_nn columns used on tbDokumentyVat.
            lTableName = "tbTowary"
            If Not lDbTools.ExistColumn(lTableName, "JPK_GTU") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
        End If

        If lRet.bResult Then
            ' tbSkladniki receives the same JPK_GTU definition as tbTowary.
            lTableName = "tbSkladniki"
            If Not lDbTools.ExistColumn(lTableName, "JPK_GTU") Then lRet = lDbTools.CreateColumn(lTableName, "JPK_GTU", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
        End If

        ' If every column already existed, no create call ran and lRet is still the CRet made at
        ' the start.
        Return lRet
    End Function

    ''' <summary>
    ''' Adds columns to tables created in Chk_v15_022, so this step runs after it.
    ''' </summary>
    Friend Function Chk_v15_024() As CRet

        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.bResult Then
            ' These two columns are added with ExistColumn checks rather than in Chk_v15_022's
            ' create list, so they also reach databases where tbPolaEkspPP was built earlier.
            lTableName = "tbPolaEkspPP"
            ' Each column is checked on its own, so a table that already has one of them gets only
            ' the other.
            If Not lDbTools.ExistColumn(lTableName, "StalaDlaTypuPrzelewu") Then lRet = lDbTools.CreateColumn(lTableName, "StalaDlaTypuPrzelewu", CSqlDatabaseTools.eFieldType.varchar, 300, 0, False, "''")
            ' Neither call in this block tests lRet.bResult, so FormulaDlaTypuPrzelewu is still
            ' checked after a failed StalaDlaTypuPrzelewu, and lRet then holds the result of
            ' whichever call ran last. Both are varchar(300), twice the width of StalaWartosc.
            If Not lDbTools.ExistColumn(lTableName, "FormulaDlaTypuPrzelewu") Then lRet = lDbTools.CreateColumn(lTableName, "FormulaDlaTypuPrzelewu", CSqlDatabaseTools.eFieldType.varchar, 300, 0, False, "''")
        End If

        ' The tbPoleceniaPrzelewu block runs only when the last call made in the tbPolaEkspPP
        ' block succeeded, or when both of its columns already existed.
        If lRet.bResult Then
            lTableName = "tbPoleceniaPrzelewu"
            ' NumerZlec, NumerBenef and NrDokumentu are all varchar(50) with '' as default. As
            ' above, each is checked separately and a failure does not stop the next one.
            If Not lDbTools.ExistColumn(lTableName, "NumerZlec") Then lRet = lDbTools.CreateColumn(lTableName, "NumerZlec", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            If Not lDbTools.ExistColumn(lTableName, "NumerBenef") Then lRet = lDbTools.CreateColumn(lTableName, "NumerBenef", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            If Not lDbTools.ExistColumn(lTableName, "NrDokumentu") Then lRet = lDbTools.CreateColumn(lTableName, "NrDokumentu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
        End If

        ' lRet holds the result of the last CreateColumn call made, or the initial CRet when all
        ' five columns were already present.
        Return lRet
    End Function

    ''' <summary>
    ''' Tables are created in dependency order. tbFormatyEkspPP comes before tbPolaEkspPP and
    ''' tbBanki, and tbBanki comes before the branch, register and batch tables.
    ''' tbPaczkiPolecenPrzelewu comes before tbPoleceniaPrzelewu, because each relation needs its
    ''' target table.
    ''' </summary>
    Friend Function Chk_v15_022() As CRet

        Dim lRet As New CRet

        Dim lTableName As String = ""

        If lRet.bResult Then
            ' tbFormatyEkspPP has no relation of its own; tbPolaEkspPP and tbBanki both point
            ' their IdFormatuEkspPP column at its Id.
            lTableName = "tbFormatyEkspPP"
            ' Columns are created only together with a new table. A column added here later is not
            ' added to an existing table, so it needs an ExistColumn step like Chk_v15_024.
            If Not lDbTools.ExistTable(lTableName) Then
                ' CreatePVTableDbItem supplies the base table, including the Id column that the
                ' relations below point to.
                lRet = lDbTools.CreatePVTableDbItem(lTableName)

                ' Inside a new-table block the calls are not chained on lRet.bResult: every
                ' CreateColumn runs, and lRet ends up holding only the last call's result, which
                ' is what gates the next table. In this block that last call is CodePage.
                lRet = lDbTools.CreateColumn(lTableName, "TypPliku", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                ' SeparatorPol and SeparatorTekstu are varchar(1), so each holds a single
                ' character; the same width is used for the subfield and decimal separators in
                ' tbPolaEkspPP.
                lRet = lDbTools.CreateColumn(lTableName, "SeparatorPol", CSqlDatabaseTools.eFieldType.varchar, 1, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "SeparatorTekstu", CSqlDatabaseTools.eFieldType.varchar, 1, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "CodePage", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
            End If
        End If

        If lRet.bResult Then
            ' Each tbPolaEkspPP row is tied to one tbFormatyEkspPP row through IdFormatuEkspPP.
            ' Sort is a plain int with no index or constraint created here.
            lTableName = "tbPolaEkspPP"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)

                lRet = lDbTools.CreateColumn(lTableName, "Sort", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IdFormatuEkspPP", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "TypPola", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "TypWartosci", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IloscPodpol", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "DlugoscPodpola", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "SeparatorPodpol", CSqlDatabaseTools.eFieldType.varchar, 1, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "SeparatorDziesietny", CSqlDatabaseTools.eFieldType.varchar, 1, 0, False, "")
                ' StalaWartosc is varchar(150), while StalaDlaTypuPrzelewu, added to this table by
                ' Chk_v15_024, is varchar(300).
                lRet = lDbTools.CreateColumn(lTableName, "StalaWartosc", CSqlDatabaseTools.eFieldType.varchar, 150, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "FormatString", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                ' MinDlugosc and MaxDlugosc are independent int columns; nothing created here ties
                ' one to the other.
                lRet = lDbTools.CreateColumn(lTableName, "MinDlugosc", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "MaxDlugosc", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                ' The relation is created after IdFormatuEkspPP exists, since it is built on that
                ' column.
                lRet = lDbTools.CreateRelation(lTableName, "IdFormatuEkspPP", "tbFormatyEkspPP", "Id", "")
            End If
        End If

        If lRet.bResult Then
            ' tbBanki depends only on tbFormatyEkspPP. Being its own block, it is checked even
            ' when tbPolaEkspPP already existed and was skipped.
            lTableName = "tbBanki"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)

                ' Identyfikator is varchar(4); tbOddzialyBankow uses the same width for its own
                ' Identyfikator.
                lRet = lDbTools.CreateColumn(lTableName, "Identyfikator", CSqlDatabaseTools.eFieldType.varchar, 4, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IdFormatuEkspPP", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                ' This relation is the last call of the block, so its result alone decides whether
                ' the branch, register and batch tables are attempted.
                lRet = lDbTools.CreateRelation(lTableName, "IdFormatuEkspPP", "tbFormatyEkspPP", "Id", "")
            End If
        End If

        If lRet.bResult Then
            ' tbOddzialyBankow, tbEwidencjeBankow and tbPaczkiPolecenPrzelewu each carry an
            ' IdBanku related to tbBanki.Id, so all three need tbBanki to have been created now or
            ' to exist already.
            lTableName = "tbOddzialyBankow"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)

                lRet = lDbTools.CreateColumn(lTableName, "IdBanku", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Identyfikator", CSqlDatabaseTools.eFieldType.varchar, 4, 0, False, "")
                ' NrRozliczeniowy is varchar(8).
                lRet = lDbTools.CreateColumn(lTableName, "NrRozliczeniowy", CSqlDatabaseTools.eFieldType.varchar, 8, 0, False, "")

                lRet = lDbTools.CreateRelation(lTableName, "IdBanku", "tbBanki", "Id", "")
            End If
        End If

        If lRet.bResult Then
            lTableName = "tbEwidencjeBankow"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)

                ' SymbolEwidencji here is varchar(50), the same width as SymbolEwidencji in
                ' tbPoleceniaPrzelewu, but no relation links the two columns.
                lRet = lDbTools.CreateColumn(lTableName, "IdBanku", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Sort", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "SymbolEwidencji", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")

                lRet = lDbTools.CreateRelation(lTableName, "IdBanku", "tbBanki", "Id", "")
            End If
        End If

        If lRet.bResult Then
            lTableName = "tbPaczkiPolecenPrzelewu"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)

                lRet = lDbTools.CreateColumn(lTableName, "Data", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IdBanku", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Ilosc", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' Kwota is money, the same type used for Kwota and KwotaVat in
                ' tbPoleceniaPrzelewu.
                lRet = lDbTools.CreateColumn(lTableName, "Kwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "StatusWer", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Status", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataStatusu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")

                ' The batch table relates only to tbBanki; tbPoleceniaPrzelewu below points at it
                ' through IdPaczki.
                lRet = lDbTools.CreateRelation(lTableName, "IdBanku", "tbBanki", "Id", "")
            End If
        End If

        If lRet.bResult Then
            ' tbPoleceniaPrzelewu comes last because its only relation targets
            ' tbPaczkiPolecenPrzelewu; all its other columns are plain values.
            lTableName = "tbPoleceniaPrzelewu"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)

                lRet = lDbTools.CreateColumn(lTableName, "IdPaczki", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' SymbolEwidencji is stored as text, not as an id, so no relation is created for
                ' it.
                lRet = lDbTools.CreateColumn(lTableName, "SymbolEwidencji", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Data", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataPrzelewu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Kwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "KwotaVat", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "KodKrajuZlec", CSqlDatabaseTools.eFieldType.varchar, 2, 0, False, "")
                ' The Zlec and Benef column sets mirror each other in width: KodKraju 2,
                ' NrRachunku 26, Nazwa 70, Adres 70.
                lRet = lDbTools.CreateColumn(lTableName, "NrRachunkuZlec", CSqlDatabaseTools.eFieldType.varchar, 26, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NazwaZlec", CSqlDatabaseTools.eFieldType.varchar, 70, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "AdresZlec", CSqlDatabaseTools.eFieldType.varchar, 70, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "KodKrajuBenef", CSqlDatabaseTools.eFieldType.varchar, 2, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrRachunkuBenef", CSqlDatabaseTools.eFieldType.varchar, 26, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NazwaBenef", CSqlDatabaseTools.eFieldType.varchar, 70, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "AdresBenef", CSqlDatabaseTools.eFieldType.varchar, 70, 0, False, "")
                ' TytulPlatnosci is varchar(140); Waluta and InfoDod are both varchar(4).
                lRet = lDbTools.CreateColumn(lTableName, "TytulPlatnosci", CSqlDatabaseTools.eFieldType.varchar, 140, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Waluta", CSqlDatabaseTools.eFieldType.varchar, 4, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "InfoDod", CSqlDatabaseTools.eFieldType.varchar, 4, 0, False, "")

                ' This relation is the last call made, so its result is what the method returns
                ' when the table is created now.
                lRet = lDbTools.CreateRelation(lTableName, "IdPaczki", "tbPaczkiPolecenPrzelewu", "Id", "")
            End If
        End If

        ' When every table already existed, no call ran and lRet is still the initial CRet.
        Return lRet
    End Function

    ''' <summary>
    ''' No schema check guards this step. Every call reruns the script, empties tbObrotyCechZapisow
    ''' and touches every matching tbZapisy row.
    ''' </summary>
    Friend Function Chk_v15_021() As CRet

        Dim lRet As New CRet

        Dim lTableName As String = ""

        If lRet.bResult Then
            Dim lSql As String = ""

            ' The script text is loaded from the application's resources under the "Sql" category;
            ' CStr turns the returned object into the command string passed to ExecuteSqlCommand.
            lSql = CStr(MdlMain.ObjApp.LoadResource("Sql", "Update_TrUpdObrCech_15_0_16"))

            ' The script runs first, so whatever it sets up is in place before tbObrotyCechZapisow
            ' is emptied and tbZapisy is updated. If it fails, neither later statement runs and
            ' tbObrotyCechZapisow keeps its rows.
            lRet = lDbTools.ExecuteSqlCommand(lSql)

            ' If the DELETE fails, the UPDATE is skipped and the method returns that failure.
            If lRet.bResult Then
                ' tbObrotyCechZapisow is emptied before the update below. Whatever the fired
                ' triggers write to it therefore starts from an empty table.
                lRet = lDbTools.ExecuteSqlCommand("DELETE FROM tbObrotyCechZapisow")
                ' Assigning KwotaWn and KwotaMa to themselves changes no data, but it fires any
                ' UPDATE trigger on tbZapisy once for every row that has IdCechyZapisu set.
                If lRet.bResult Then lRet = lDbTools.ExecuteSqlCommand("UPDATE tbZapisy SET KwotaWn = KwotaWn, KwotaMa = KwotaMa WHERE IdCechyZapisu IS NOT NULL")
            End If
        End If

        ' lRet is the result of the last statement that ran: the script, the DELETE or the UPDATE.
        Return lRet
    End Function

    ''' <summary>
    ''' tbTypyMiernikow, tbLokale, tbPozycjeSlownikow and tbMierniki are not created here. They must
    ''' already exist for the relations below.
    ''' </summary>
    Friend Function Chk_v15_018() As CRet

        Dim lRet As New CRet

        Dim lTableName As String = ""

        If lRet.bResult Then
            lTableName = "tbMagazyny"
            ' NrKontaRozlZakupu is varchar(50) with '' as default.
            If Not lDbTools.ExistColumn(lTableName, "NrKontaRozlZakupu") Then lRet = lDbTools.CreateColumn(lTableName, "NrKontaRozlZakupu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
        End If

        If lRet.bResult Then
            lTableName = "tbTypyDokumentowCzynszowych"
            ' Dopisek is varchar(250) with '' as default.
            If Not lDbTools.ExistColumn(lTableName, "Dopisek") Then lRet = lDbTools.CreateColumn(lTableName, "Dopisek", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
        End If

        If lRet.bResult Then
            lTableName = "tbOdczyty"
            ' tbOdczyty has no relation of its own; both tables below point IdOdczytu at its Id.
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)

                lRet = lDbTools.CreateColumn(lTableName, "DataOdczytu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                ' Elvonix is the only tbOdczyty column given a default, the literal 0.
                lRet = lDbTools.CreateColumn(lTableName, "Elvonix", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        ' Relies on tbOdczyty from the block above, which must be created first.
        If lRet.bResult Then
            lTableName = "tbTypyMiernikowOdczytow"
            If Not lDbTools.ExistTable(lTableName) Then
                ' tbTypyMiernikowOdczytow and tbPozycjeOdczytow are built with
                ' CreatePVTableDbObject, while tbOdczyty uses CreatePVTableDbItem; the relations
                ' below still target the Id column of each referenced table.
                lRet = lDbTools.CreatePVTableDbObject(lTableName)

                lRet = lDbTools.CreateColumn(lTableName, "IdOdczytu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IdTypuMiernika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                ' The CreateIndex at the end of this block is its last call, so its result decides
                ' whether tbPozycjeOdczytow is attempted.
                lRet = lDbTools.CreateRelation(lTableName, "IdOdczytu", "tbOdczyty", "Id", "")
                lRet = lDbTools.CreateRelation(lTableName, "IdTypuMiernika", "tbTypyMiernikow", "Id", "")

                ' The index name is built from the table and its columns, e.g.
                ' IX_tbTypyMiernikowOdczytow_IdOdczytu_IdTypuMiernika. The column list is passed
                ' as one comma-separated string.
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdOdczytu_IdTypuMiernika", "IdOdczytu, IdTypuMiernika", True)
            End If
        End If

        If lRet.bResult Then
            lTableName = "tbPozycjeOdczytow"
            If Not lDbTools.ExistTable(lTableName) Then
                ' tbPozycjeOdczytow holds four ids related to tbOdczyty, tbLokale,
                ' tbPozycjeSlownikow and tbMierniki, and keeps its own DataOdczytu alongside the
                ' one on tbOdczyty.
                lRet = lDbTools.CreatePVTableDbObject(lTableName)

                lRet = lDbTools.CreateColumn(lTableName, "IdOdczytu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IdLokalu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IdPlatnika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IdMiernika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataOdczytu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                ' decimal(12,4) keeps four places after the point and up to eight before, e.g.
                ' 99999999.9999.
                lRet = lDbTools.CreateColumn(lTableName, "StanPop", CSqlDatabaseTools.eFieldType.decimal, 12, 4, False, "")
                ' StanAkt has the same decimal(12,4) precision and scale as StanPop.
                lRet = lDbTools.CreateColumn(lTableName, "StanAkt", CSqlDatabaseTools.eFieldType.decimal, 12, 4, False, "")
                ' Elvonix defaults to 0 as on tbOdczyty; ElvonixIp and ElvonixKlient default to
                ' '', while ElvonixDataGodzina is given no literal.
                lRet = lDbTools.CreateColumn(lTableName, "Elvonix", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                lRet = lDbTools.CreateColumn(lTableName, "ElvonixDataGodzina", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "ElvonixIp", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                lRet = lDbTools.CreateColumn(lTableName, "ElvonixKlient", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")

                ' IdPlatnika points at tbPozycjeSlownikow, the same table V_DOKUMENTY_CZYNSZOWE
                ' joins for payers.
                lRet = lDbTools.CreateRelation(lTableName, "IdOdczytu", "tbOdczyty", "Id", "")
                lRet = lDbTools.CreateRelation(lTableName, "IdLokalu", "tbLokale", "Id", "")
                lRet = lDbTools.CreateRelation(lTableName, "IdPlatnika", "tbPozycjeSlownikow", "Id", "")
                lRet = lDbTools.CreateRelation(lTableName, "IdMiernika", "tbMierniki", "Id", "")

                ' With four columns this name is
                ' IX_tbPozycjeOdczytow_IdOdczytu_IdLokalu_IdPlatnika_IdMiernika.
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdOdczytu_IdLokalu_IdPlatnika_IdMiernika", "IdOdczytu, IdLokalu, IdPlatnika, IdMiernika", True)
            End If
        End If

        ' The returned lRet reflects the CreateIndex call when tbPozycjeOdczytow is created now,
        ' otherwise the last earlier call that ran.
        Return lRet
    End Function

    ''' <summary>
    ''' Adds the Mpp columns and refreshes V_DOKUMENTY_CZYNSZOWE. The view block must stay after the
    ''' tbDokumentyCzynszowe block.
    ''' </summary>
    Friend Function Chk_v15_017() As CRet

        Dim lRet As New CRet

        Dim lTableName As String = ""

        If lRet.bResult Then
            lTableName = "tbSkladnikiRozliczen"
            ' Both columns default to 1, so existing rows get 1 rather than 0.
            If Not lDbTools.ExistColumn(lTableName, "DodPozTypCena") Then lRet = lDbTools.CreateColumn(lTableName, "DodPozTypCena", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
            ' DodPozTypIlosc is checked separately from DodPozTypCena, and neither call tests
            ' lRet.bResult first, so lRet ends on whichever ran last.
            If Not lDbTools.ExistColumn(lTableName, "DodPozTypIlosc") Then lRet = lDbTools.CreateColumn(lTableName, "DodPozTypIlosc", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
        End If

        If lRet.bResult Then
            lTableName = "tbTypyMiernikow"
            ' CenaDodOplaty is money with default 0; tbTypyMiernikow is also a relation target in
            ' Chk_v15_018.
            If Not lDbTools.ExistColumn(lTableName, "CenaDodOplaty") Then lRet = lDbTools.CreateColumn(lTableName, "CenaDodOplaty", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
        End If

        If lRet.bResult Then
            lTableName = "tbDokumentyCzynszowe"
            ' Mpp here and on tbDokumentySprzedazy below has the same shape: smallint, default 0.
            If Not lDbTools.ExistColumn(lTableName, "Mpp") Then lRet = lDbTools.CreateColumn(lTableName, "Mpp", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
        End If

        If lRet.bResult Then
            lTableName = "V_DOKUMENTY_CZYNSZOWE"
            ' The check is made on the view, not the table. Mpp must already exist in
            ' tbDokumentyCzynszowe (added above), because the new definition selects it.
            If Not lDbTools.ExistColumn(lTableName, "Mpp") Then
                ' CSqlCommand carries the select list in Command and the joins in From, and
                ' AlterView receives both. In the select list, Status is computed from Ksiegi: 1
                ' gives 'K', and any other value, NULL included, gives 'B'.
                Dim lSqlCommand As New CSqlCommand

                ' AlterView replaces the whole definition. Every column the view already exposes
                ' must be listed again here, or it disappears from the view.
                lSqlCommand.Command = "SELECT tbDokumentyCzynszowe.Id, tbDokumentyCzynszowe.OwnerId, tbDokumentyCzynszowe.IdOkresu, tbOkresy.RokMiesiac, tbDokumentyCzynszowe.IdTypuDokumentu, tbTypyDokumentowCzynszowych.Symbol AS SymbolTypuDokumentu, tbTypyDokumentowCzynszowych.Nazwa AS NazwaTypuDokumentu, tbDokumentyCzynszowe.NrKolejny, tbDokumentyCzynszowe.DataDokumentu, tbDokumentyCzynszowe.DataZdarzenia, tbDokumentyCzynszowe.NrDokumentu, tbDokumentyCzynszowe.Tresc, tbDokumentyCzynszowe.TerminPlatnosci, tbDokumentyCzynszowe.IdSposobuZaplaty, tbSposobyZaplaty.Nazwa AS NazwaSposobuZaplaty, tbDokumentyCzynszowe.DataOd, tbDokumentyCzynszowe.DataDo, tbDokumentyCzynszowe.IdTekstu, tbDokumentyCzynszowe.Ksiegi, CASE tbDokumentyCzynszowe.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, tbDokumentyCzynszowe.IdLokalu, tbLokale.NrLokalu, tbLokale.IdTypuLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbLokale.IdBudynku, tbBudynki.Nazwa AS NazwaBudynku, tbBudynki.Ulica AS UlicaBudynku, tbBudynki.Poczta AS PocztaBudynku, tbBudynki.IdOsiedla"
                ' Continuation strings begin with " , " because each earlier string ends on a
                ' column name with no trailing comma.
                lSqlCommand.Command = lSqlCommand.Command & " , tbOsiedla.Nazwa AS NazwaOsiedla, tbBudynki.IdNieruchomosci, tbNieruchomosci.Nazwa AS NazwaNieruchomosci, tbDokumentyCzynszowe.IdPlatnika, tbPlatnicy.Nazwa AS NazwaPlatnika, tbPlatnicy.Miejscowosc AS MiejscowoscPlatnika, tbPlatnicy.Ulica AS UlicaPlatnika, tbPlatnicy.Poczta AS PocztaPlatnika, tbPlatnicy.Nip AS NipPlatnika, tbPlatnicy.EmailSendOplaty AS EmailSendOplatyPlatnik, tbDokumentyCzynszowe.IdWlasciciela, tbWlasciciele.Nazwa AS NazwaWlasciciela, tbWlasciciele.Miejscowosc AS MiejscowoscWlasciciela, tbWlasciciele.Ulica AS UlicaWlasciciela, tbWlasciciele.Poczta AS PocztaWlasciciela, tbWlasciciele.Nip AS NipWlasciciela, tbWlasciciele.EmailSendOplaty AS EmailSendOplatyWlasciciel, tbDokumentyCzynszowe.WrNetto, tbDokumentyCzynszowe.WrVat, tbDokumentyCzynszowe.WrBrutto, tbDokumentyCzynszowe.VatOd, tbLokale.Powierzchnia, tbLokale.PowierzchniaDod, tbLokale.PowierzchniaDod2, tbDokumentyCzynszowe.IdOdbiorcy, tbPozycjeSlownikow.Nazwa AS NazwaOdbiorcy, tbPozycjeSlownikow.Miejscowosc AS MiejscowoscOdbiorcy"
                ' The last fragment ends on tbDokumentyCzynszowe.Mpp, the column this step adds.
                ' The unaliased tbPozycjeSlownikow columns here come from the recipient join on
                ' IdOdbiorcy, since payer and owner use the aliases tbPlatnicy and tbWlasciciele.
                lSqlCommand.Command = lSqlCommand.Command & " , tbPozycjeSlownikow.Ulica AS UlicaOdbiorcy, tbPozycjeSlownikow.Poczta AS PocztaOdbiorcy, tbPozycjeSlownikow.Nip AS NipOdbiorcy, tbPozycjeSlownikow.EmailSendOplaty AS EmailSendOplatyOdbiorca, tbDokumentyCzynszowe.Mpp"
                ' The inner joins keep only documents whose type, unit, building, estate,
                ' property, payer, owner and period rows all exist. The recipient and payment
                ' method are outer joined, so their columns are NULL when IdOdbiorcy or
                ' IdSposobuZaplaty has no match.
                lSqlCommand.From = "FROM  tbDokumentyCzynszowe INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id INNER JOIN tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id INNER JOIN tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN tbNieruchomosci ON tbBudynki.IdNieruchomosci = tbNieruchomosci.Id INNER JOIN tbPozycjeSlownikow AS tbPlatnicy ON tbDokumentyCzynszowe.IdPlatnika = tbPlatnicy.Id INNER JOIN tbPozycjeSlownikow AS tbWlasciciele ON tbDokumentyCzynszowe.IdWlasciciela = tbWlasciciele.Id INNER JOIN tbOkresy ON tbDokumentyCzynszowe.IdOkresu = tbOkresy.Id LEFT OUTER JOIN tbPozycjeSlownikow ON tbDokumentyCzynszowe.IdOdbiorcy = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbSposobyZaplaty ON tbDokumentyCzynszowe.IdSposobuZaplaty = tbSposobyZaplaty.Id"

                ' AlterView's result is not assigned to lRet, so the tbDokumentySprzedazy block
                ' runs whatever it returns, and the caller sees no failure from it. If the view
                ' keeps its old definition, ExistColumn still finds no Mpp on it and the next run
                ' tries again.
                lDbTools.AlterView("V_DOKUMENTY_CZYNSZOWE", lSqlCommand)
            End If
        End If

        If lRet.bResult Then
            ' tbDokumentySprzedazy gets its Mpp column after the view step, and nothing in the
            ' view depends on it.
            lTableName = "tbDokumentySprzedazy"
            If Not lDbTools.ExistColumn(lTableName, "Mpp") Then lRet = lDbTools.CreateColumn(lTableName, "Mpp", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
        End If

        ' lRet reflects the last column call that ran, never the AlterView call.
        Return lRet
    End Function

End Class
