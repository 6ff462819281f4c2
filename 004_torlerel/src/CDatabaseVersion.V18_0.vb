' Holds one schema upgrade step for version 18.0. It adds KsefNumber to the documents table and to
' the V_DOKUMENTY_KSIEGOWE view, and creates the Ksef document, subject, task and task-link
' tables. It adds Guid columns to two document tables and Ksef settings to the config and user
' tables. It then builds the ST lookup, scheme, asset and document tables. Every step goes through
' lDbTools, checks first whether its table or column exists, and runs only while the shared CRet
' still reports success, so a later run skips finished steps. Blocks run in written order because
' later tables create relations to tables built by earlier blocks.
Partial Public Class CDatabaseVersion

#Region "Aktualizacje bazy danych do wersji 18.0"

    ''' <summary>
    ''' Runs the 18.0 steps top to bottom and returns the CRet left by the last call made. Each
    ''' block is gated on oRet.bResult, so the first gate that sees a failure skips that block and
    ''' every block after it, and that failure is returned. Inside a block each call reassigns oRet,
    ''' so the next gate reflects only the most recent call. Inside a block, order matters where
    ''' relations are created: a relation can only point at a table that already exists.
    ''' </summary>
    Friend Function Chk_v18_0_SrodkiTrwale_Ksef() As CRet
        ' The first gate reads this fresh CRet, so nothing runs unless a new CRet starts with
        ' bResult set.
        Dim oRet As New CRet()
        Dim sTableName As String

        If oRet.bResult Then
            sTableName = "tbDokumenty"
            ' The column check makes this idempotent: on a second run KsefNumber exists and both
            ' the column and its index are skipped.
            If Not lDbTools.ExistColumn(sTableName, "KsefNumber") Then
                ' The default "''" is SQL text for an empty string literal, so a varchar(100)
                ' column added with it gives rows already in tbDokumenty an empty KsefNumber
                ' rather than nothing.
                oRet = lDbTools.CreateColumn(sTableName, "KsefNumber", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
                ' The index is non-unique, so several documents may share a KsefNumber, including
                ' the empty default every older row carries.
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_KsefNumber", "KsefNumber", False)
            End If
        End If

        If oRet.bResult Then
            sTableName = "V_DOKUMENTY_KSIEGOWE"
            ' The view is rebuilt only when it lacks KsefNumber. After the rebuild the same check
            ' finds the column and the block does nothing on later runs.
            If Not lDbTools.ExistColumn(sTableName, "KsefNumber") Then
                Dim oSqlCommand As CSqlCommand = Nothing
                oSqlCommand = New CSqlCommand()
                ' NrKsiegowy joins register symbol, period name and sequence number. For example,
                ' Symbol "RZ", period Nazwa "M01" and NrKolejny 7 give "RZ M01/7". Status maps
                ' Ksiegi 1 to 'K' and any other value to 'B'. KsefNumber is appended as the last
                ' column so the view exposes it.
                oSqlCommand.Command = "SELECT TOP (100) PERCENT tbDokumenty.Id, tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar) AS NrKsiegowy, tbDokumenty.DataDokumentu, tbDokumenty.NrDokumentu, tbDokumenty.Tresc, SUM(tbZapisy.KwotaWn) AS SumaWn, SUM(tbZapisy.KwotaMa) AS SumaMa, tbDokumenty.RokMiesiac, tbDokumenty.OwnerId, tbDokumenty.IdRejestru, tbDokumenty.NrKolejny, tbRejestryDokumentow.Nazwa AS NazwaRejestru, tbDokumenty.Ksiegi, CASE tbDokumenty.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, tbDokumenty.DataWprowadzenia, tbDokumenty.DataZdarzenia, tbDokumenty.TerminPlatnosci, tbDokumenty.KsefNumber"
                ' The RIGHT OUTER JOIN keeps documents that have no tbPozycjeDokumentow rows, and
                ' the LEFT OUTER JOIN keeps positions without tbZapisy rows. A document with no
                ' positions still yields one row, with SumaWn and SumaMa NULL because SUM over
                ' only NULLs is NULL.
                oSqlCommand.From = "FROM tbPozycjeDokumentow RIGHT OUTER JOIN tbDokumenty INNER JOIN tbOkresy ON tbDokumenty.RokMiesiac = tbOkresy.RokMiesiac INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id LEFT OUTER JOIN tbZapisy ON tbPozycjeDokumentow.Id = tbZapisy.IdPozycjiDokumentu"
                ' SQL Server requires every non-aggregated SELECT expression in GROUP BY.
                ' KsefNumber has to be listed here as well as in the SELECT, or the view
                ' definition is rejected. The NrKsiegowy expression is repeated verbatim for the
                ' same reason.
                oSqlCommand.GroupBy = "GROUP BY tbDokumenty.Id, tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar), tbDokumenty.DataDokumentu, tbDokumenty.NrDokumentu, tbDokumenty.Tresc, tbOkresy.Nazwa, tbDokumenty.RokMiesiac, tbDokumenty.OwnerId, tbDokumenty.IdRejestru, tbDokumenty.NrKolejny, tbRejestryDokumentow.Nazwa, tbDokumenty.Ksiegi, tbDokumenty.DataWprowadzenia, tbDokumenty.DataZdarzenia, tbDokumenty.TerminPlatnosci, tbDokumenty.KsefNumber"
                ' TOP (100) PERCENT in the SELECT is what lets SQL Server accept this ORDER BY.
                oSqlCommand.OrderBy = "ORDER BY tbDokumenty.RokMiesiac, tbDokumenty.IdRejestru, tbDokumenty.DataDokumentu"
                ' AlterView receives the command pieces assembled above, and its return value is
                ' not assigned, so oRet still holds the result of the tbDokumenty block.
                lDbTools.AlterView("V_DOKUMENTY_KSIEGOWE", oSqlCommand)
            End If
        End If

        ' Guarded by the table itself: once tbDokumentyKsef exists the whole block, columns and
        ' indexes included, is skipped on later runs. A column added to this list later therefore
        ' reaches only databases where the table is new, and existing ones need a separate
        ' ExistColumn block like the ones further down.
        If oRet.bResult Then
            sTableName = "tbDokumentyKsef"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbObject(sTableName)
                ' With newid() as the default, each inserted row gets its own Guid without the
                ' caller supplying one. That per-row value is what lets the unique index on Guid
                ' below be built and kept.
                oRet = lDbTools.CreateColumn(sTableName, "Guid", CSqlDatabaseTools.eFieldType.uniqueidentifier, 0, 0, False, "newid()")
                oRet = lDbTools.CreateColumn(sTableName, "StatusWew", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                oRet = lDbTools.CreateColumn(sTableName, "StatusWewOpis", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "Kontekst", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "DataWyslaniaOdebrania", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
                oRet = lDbTools.CreateColumn(sTableName, "Xml", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "HtmlPreview", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "Opis", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "''")

                oRet = lDbTools.CreateColumn(sTableName, "BuyerIdentifierType", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                oRet = lDbTools.CreateColumn(sTableName, "BuyerIdentifierValue", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "BuyerName", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "SellerNip", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "SellerName", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")

                oRet = lDbTools.CreateColumn(sTableName, "AcquisitionDate", CSqlDatabaseTools.eFieldType.DateTimeOffset, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "AuthorizedSubjectNip", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "AuthorizedSubjectName", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "AuthorizedSubjectRole", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")


                oRet = lDbTools.CreateColumn(sTableName, "Currency", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")

                oRet = lDbTools.CreateColumn(sTableName, "FormCodeSchemaVersion", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "FormCodeSystemCode", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "FormCodeValue", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "GrossAmount", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")

                oRet = lDbTools.CreateColumn(sTableName, "HasAttachment", CSqlDatabaseTools.eFieldType.boolean, 0, 0, False, "0")
                oRet = lDbTools.CreateColumn(sTableName, "HashOfCorrectedInvoice", CSqlDatabaseTools.eFieldType.varchar, 250, 0, True, "''")
                oRet = lDbTools.CreateColumn(sTableName, "InvoiceHash", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "InvoiceNumber", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "InvoiceType", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "InvoicingDate", CSqlDatabaseTools.eFieldType.DateTimeOffset, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "InvoicingMode", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                oRet = lDbTools.CreateColumn(sTableName, "IsSelfInvoicing", CSqlDatabaseTools.eFieldType.boolean, 0, 0, False, "0")

                oRet = lDbTools.CreateColumn(sTableName, "IssueDate", CSqlDatabaseTools.eFieldType.DateTimeOffset, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "KsefNumber", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "NetAmount", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                oRet = lDbTools.CreateColumn(sTableName, "PermanentStorageDate", CSqlDatabaseTools.eFieldType.DateTimeOffset, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "VatAmount", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")

                ' Unique on Guid, so no two Ksef document rows may share one, while KsefNumber on
                ' the next line is indexed without uniqueness.
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_Guid", "Guid", True)
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_KsefNumber", "KsefNumber", False)
            End If
        End If

        ' Must follow the tbDokumentyKsef block, because its relation targets tbDokumentyKsef.Id.
        If oRet.bResult Then
            sTableName = "tbDokumentyKsefThirdSubjects"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbObject(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "IdDokumentuKsef", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "IdentifierType", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                oRet = lDbTools.CreateColumn(sTableName, "IdentifierValue", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "Name", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "Role", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                ' Links each subject row to its Ksef document through IdDokumentuKsef, so a
                ' subject row must name an existing tbDokumentyKsef Id.
                oRet = lDbTools.CreateRelation(sTableName, "IdDokumentuKsef", "tbDokumentyKsef", "Id", "")
            End If
        End If

        ' Task table. Its only index is on Data, the one column indexed here.
        If oRet.bResult Then
            sTableName = "tbZadaniaKsef"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbObject(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "Data", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "DataRozpoczecia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "DataZakonczenia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "Status", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "ResultCode", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "ResultMessage", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "Log", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "Silent", CSqlDatabaseTools.eFieldType.boolean, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "UserName", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "Action", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "KontekstOdczyt", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")

                ' Non-unique, so several tasks may share the same Data value.
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_Data", "Data", False)
            End If
        End If

        ' Links tasks to documents. Columns IdZadania, RodzajDokumentu and IdDokumentu identify
        ' which document of which kind belongs to which task.
        If oRet.bResult Then
            sTableName = "tbDokumentyZadaniaKsef"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbObject(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "IdZadania", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "RodzajDokumentu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "IdDokumentu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "Xml", CSqlDatabaseTools.eFieldType.nvarchar_max, 0, 0, False, "''")

                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdZadania", "IdZadania", False)
                ' Unique over the three columns, so a document of one kind is linked to a task at
                ' most once. With IdZadania 5 and IdDokumentu 42, rows for RodzajDokumentu 1 and 2
                ' can both exist, but a second (5, 1, 42) row is rejected.
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdZadania_RodzajDokumentu_IdDokumentu", "IdZadania, RodzajDokumentu, IdDokumentu", True)
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdZadania_IdDokumentu", "IdZadania, IdDokumentu", False)
            End If
        End If

        ' Adds Guid to an existing table, checked per column so the step runs once per database.
        If oRet.bResult Then
            sTableName = "tbDokumentySprzedazy"
            If Not lDbTools.ExistColumn(sTableName, "Guid") Then
                ' The default must fill rows already in tbDokumentySprzedazy, and newid() is
                ' evaluated per row, so each existing row receives a distinct value.
                oRet = lDbTools.CreateColumn(sTableName, "Guid", CSqlDatabaseTools.eFieldType.uniqueidentifier, 0, 0, False, "newid()")
                ' Built after the column so the distinct per-row Guids already exist. Duplicate
                ' Guids would make this unique index fail.
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_Guid", "Guid", True)
            End If
        End If

        ' Same Guid step as for tbDokumentySprzedazy, with the column created before its unique
        ' index for the same reason.
        If oRet.bResult Then
            sTableName = "tbDokumentyCzynszowe"
            If Not lDbTools.ExistColumn(sTableName, "Guid") Then
                oRet = lDbTools.CreateColumn(sTableName, "Guid", CSqlDatabaseTools.eFieldType.uniqueidentifier, 0, 0, False, "newid()")
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_Guid", "Guid", True)
            End If
        End If

        If oRet.bResult Then
            sTableName = "tbGlobalConfig"
            ' This one check guards all four columns. Ksef is added last, only when the other three
            ' are in place, so a pass that stops partway is completed by the next one.
            If Not lDbTools.ExistColumn(sTableName, "Ksef") Then
                ' CreateColumnIfNotExist lets a rerun pass over columns a stopped earlier pass
                ' already added, instead of trying to create them again. Each later step runs only
                ' if the one before it succeeded.
                oRet = lDbTools.CreateColumnIfNotExist(sTableName, "KsefServiceName", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "''")
                If oRet.bResult Then oRet = lDbTools.CreateColumnIfNotExist(sTableName, "KsefServiceUrl", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "''")
                If oRet.bResult Then oRet = lDbTools.CreateColumnIfNotExist(sTableName, "KsefApp", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "''")
                ' Plain CreateColumn is enough here, because the outer check already proved Ksef
                ' absent.
                If oRet.bResult Then oRet = lDbTools.CreateColumn(sTableName, "Ksef", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        If oRet.bResult Then
            sTableName = "tbUsers"
            ' This one check on KsefLoginType guards all five user columns, so KsefLoginType is
            ' added last, only when the other four are in place.
            If Not lDbTools.ExistColumn(sTableName, "KsefLoginType") Then
                ' As in the config block, the IfNotExist calls let a rerun skip columns already
                ' added, and the If chain stops at the first failure.
                oRet = lDbTools.CreateColumnIfNotExist(sTableName, "KsefToken", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                If oRet.bResult Then oRet = lDbTools.CreateColumnIfNotExist(sTableName, "KsefRefreshToken", CSqlDatabaseTools.eFieldType.varchar, 2000, 0, False, "''")
                ' getdate() as the default gives every user row already present the time of the
                ' upgrade as KsefRefreshTokenValidUntil.
                If oRet.bResult Then oRet = lDbTools.CreateColumnIfNotExist(sTableName, "KsefRefreshTokenValidUntil", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "getdate()")
                If oRet.bResult Then oRet = lDbTools.CreateColumnIfNotExist(sTableName, "XadesPersonalCertName", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                ' Added last and without an existence check, because the outer check already found
                ' it missing.
                If oRet.bResult Then oRet = lDbTools.CreateColumn(sTableName, "KsefLoginType", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        ' tbGrupyST must exist before tbPodgrupyST, whose relation points at it.
        If oRet.bResult Then
            sTableName = "tbGrupyST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)
            End If
        End If

        ' Subgroups reference groups, and tbSrodkiTrwale later references subgroups, so this block
        ' must sit between the two.
        If oRet.bResult Then
            sTableName = "tbPodgrupyST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "IdGrupyST", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' Each subgroup row has to carry the Id of an existing tbGrupyST row.
                oRet = lDbTools.CreateRelation(sTableName, "IdGrupyST", "tbGrupyST", "Id", "")
            End If
        End If

        If oRet.bResult Then
            ' Lookup table that tbSrodkiTrwale.IdSposobuNabycia later points at, so it has to be
            ' created before that block.
            sTableName = "tbSposobyNabyciaST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "Rola", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

            End If
        End If

        If oRet.bResult Then
            sTableName = "tbMiejscaUzytkowaniaST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)
            End If
        End If

        If oRet.bResult Then
            ' tbSrodkiTrwale.IdMetodyAmortyzacji relates here, which is why this block precedes
            ' the asset table.
            sTableName = "tbMetodyAmortyzacjiST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)

                oRet = lDbTools.CreateColumn(sTableName, "Rola", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

            End If
        End If

        If oRet.bResult Then
            ' Referenced by tbDokumentyST.IdPrzyczynyLikwidacji, so it must exist before that
            ' block creates its relations.
            sTableName = "tbPrzyczynyLikwidacjiST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)

                oRet = lDbTools.CreateColumn(sTableName, "Rola", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

            End If
        End If

        ' Scheme header table, the target of relations from tbPozycjeSchematowKsST,
        ' tbRodzajeDokumentowST and tbSrodkiTrwale, so it is built before all three.
        If oRet.bResult Then
            sTableName = "tbSchematyKsST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)

                ' These varchar columns get an empty default string, unlike most varchar columns
                ' in this routine, which pass "''".
                oRet = lDbTools.CreateColumn(sTableName, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKontaRozlZakupu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKontaST", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKontaSTWBudowie", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKontaUmorzenia", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKontaKoszty4XX", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKontaKoszty490", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKontaKoszty5XX", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKontaPozPrzychOper", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKontaPozKosztyOper", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")


            End If
        End If

        ' Scheme positions form the middle level: tbSchematyKsST, then tbPozycjeSchematowKsST,
        ' then tbZapisyPozycjiSchematowKsST, each relating to the level above.
        If oRet.bResult Then
            sTableName = "tbPozycjeSchematowKsST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "IdSchematuKsST", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' A position must belong to an existing scheme, referenced through IdSchematuKsST.
                oRet = lDbTools.CreateRelation(sTableName, "IdSchematuKsST", "tbSchematyKsST", "Id", "")
            End If
        End If

        If oRet.bResult Then
            sTableName = "tbZapisyPozycjiSchematowKsST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "IdPozycjiSchematuKsST", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKonta", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "Strona", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                ' With 10 and 9 as precision and scale, one digit is left before the decimal
                ' point. The default of 1 fits, and any stored value must stay below 10.
                oRet = lDbTools.CreateColumn(sTableName, "Wskaznik", CSqlDatabaseTools.eFieldType.decimal, 10, 9, False, "1")
                oRet = lDbTools.CreateColumn(sTableName, "RodzajKwoty", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                ' Entries attach to scheme positions, so this relation requires the
                ' tbPozycjeSchematowKsST block above to have run first.
                oRet = lDbTools.CreateRelation(sTableName, "IdPozycjiSchematuKsST", "tbPozycjeSchematowKsST", "Id", "")
            End If
        End If

        ' Document kinds for ST documents, referenced later by tbDokumentyST.IdRodzajuDokumentuST.
        If oRet.bResult Then
            sTableName = "tbRodzajeDokumentowST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbItemSort(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "Rola", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "SposobKsiegowania", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                ' These two foreign key columns pass True where the mandatory ones in this routine
                ' pass False, and get no default.
                oRet = lDbTools.CreateColumn(sTableName, "IdRejestruDokumentow", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                oRet = lDbTools.CreateColumn(sTableName, "IdSchematuKsST", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

                ' tbRejestryDokumentow is not created in this routine, so it must already exist
                ' when this relation is made.
                oRet = lDbTools.CreateRelation(sTableName, "IdRejestruDokumentow", "tbRejestryDokumentow", "Id", "")
                oRet = lDbTools.CreateRelation(sTableName, "IdSchematuKsST", "tbSchematyKsST", "Id", "")
            End If
        End If

        'budowa skladników majatku trwałego
        If oRet.bResult Then
            sTableName = "tbSrodkiTrwale"
            If Not lDbTools.ExistTable(sTableName) Then
                ' Unlike the ST lookup tables, which use CreatePVTableDbItemSort, this table is
                ' created with CreatePVTableDbItem.
                oRet = lDbTools.CreatePVTableDbItem(sTableName)

                ' Date columns in this table are created with an empty default string, while the
                ' varchar columns get "''".
                oRet = lDbTools.CreateColumn(sTableName, "DataNabycia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "IdSposobuNabycia", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                oRet = lDbTools.CreateColumn(sTableName, "NrDokNabycia", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                'data przyjęcia do używania
                'to musi być jak dane nabycia bo potem budowa nowych sk tr będzie tego dotyczyła
                oRet = lDbTools.CreateColumn(sTableName, "DataPrzDoUzytk", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")

                oRet = lDbTools.CreateColumn(sTableName, "NrDokumentuOT", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrInwentarzowy", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")

                oRet = lDbTools.CreateColumn(sTableName, "SymbolKST", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "ZmianaKST", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

                oRet = lDbTools.CreateColumn(sTableName, "Rodzaj", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "IdDostawcy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrFabryczny", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                oRet = lDbTools.CreateColumn(sTableName, "IdPodgrupyST", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "IdMetodyAmortyzacji", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "Czestotliwosc", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "DataRozpAmort", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "Aktywny", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                ' The Stawka columns are stored as money, the same type used for amounts elsewhere
                ' in this routine.
                oRet = lDbTools.CreateColumn(sTableName, "StawkaKSTPodProc", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "StawkaKSTPodKwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "StawkaWsp", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "StawkaPodProc", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "StawkaPodKwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "StawkaRachProc", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "StawkaRachKwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "AmortPodIRach", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "AmortGenerujNKUP", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "Likwidacja", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

                ' IdSchematuKs is created with True, unlike the mandatory foreign keys above, and
                ' relates to tbSchematyKsST below.
                oRet = lDbTools.CreateColumn(sTableName, "IdSchematuKs", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

                ' Every target of these relations was created by an earlier block except
                ' tbPozycjeSlownikow, which must already be present in the database.
                oRet = lDbTools.CreateRelation(sTableName, "IdSposobuNabycia", "tbSposobyNabyciaST", "Id", "")
                oRet = lDbTools.CreateRelation(sTableName, "IdDostawcy", "tbPozycjeSlownikow", "Id", "")

                oRet = lDbTools.CreateRelation(sTableName, "IdPodgrupyST", "tbPodgrupyST", "Id", "")
                oRet = lDbTools.CreateRelation(sTableName, "IdMetodyAmortyzacji", "tbMetodyAmortyzacjiST", "Id", "")
                oRet = lDbTools.CreateRelation(sTableName, "IdSchematuKs", "tbSchematyKsST", "Id", "")
            End If
        End If


        ' Created before tbDokumentyST, so its relations to tbDokumentyST and tbGlobalRefItems are
        ' added later, inside the tbDokumentyST block, once tbDokumentyST exists.
        If oRet.bResult Then
            sTableName = "tbDokSTRefItems"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbObject(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "IdDokumentu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "IdGlobalRef", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "IdRef", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "IdRefType", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                ' Unique on IdDokumentu alone, so each ST document appears in at most one row of
                ' this table.
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdDokumentu", "IdDokumentu", True)
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdDokumentu_IdGlobalRef", "IdDokumentu, IdGlobalRef", True)
                ' Non-unique, so many rows may point at the same IdGlobalRef.
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdGlobalRef", "IdGlobalRef", False)
            End If
        End If


        ' Its relations point at tbOkresy, tbRodzajeDokumentowST, tbSrodkiTrwale,
        ' tbMiejscaUzytkowaniaST and tbPrzyczynyLikwidacjiST, so this block must come after all
        ' the ST blocks above.
        If oRet.bResult Then
            sTableName = "tbDokumentyST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbObject(sTableName)

                ' Unlike the other table blocks, columns, indexes and relations here are attempted
                ' only if creating the table succeeded.
                If oRet.bResult Then
                    oRet = lDbTools.CreateColumn(sTableName, "IdOkresu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    oRet = lDbTools.CreateColumn(sTableName, "RokMiesiac", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    oRet = lDbTools.CreateColumn(sTableName, "NrKolejny", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    oRet = lDbTools.CreateColumn(sTableName, "DataDokumentu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    oRet = lDbTools.CreateColumn(sTableName, "DataZdarzenia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    oRet = lDbTools.CreateColumn(sTableName, "TerminPlatnosci", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")

                    oRet = lDbTools.CreateColumn(sTableName, "NrDokumentu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                    oRet = lDbTools.CreateColumn(sTableName, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 150, 0, False, "''")

                    oRet = lDbTools.CreateColumn(sTableName, "Ksiegi", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

                    oRet = lDbTools.CreateColumn(sTableName, "IdRodzajuDokumentuST", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    oRet = lDbTools.CreateColumn(sTableName, "IdSrodkaTrwalego", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    oRet = lDbTools.CreateColumn(sTableName, "IdMiejscaUzytkowania", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    oRet = lDbTools.CreateColumn(sTableName, "IdPrzyczynyLikwidacji", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

                    oRet = lDbTools.CreateColumn(sTableName, "WrPocz", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    oRet = lDbTools.CreateColumn(sTableName, "WrPod_Art_15_Ust_5_CIT", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    oRet = lDbTools.CreateColumn(sTableName, "WrPoczPod", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    oRet = lDbTools.CreateColumn(sTableName, "WrPoczPodWrAkt", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    oRet = lDbTools.CreateColumn(sTableName, "WrPoczPod", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")

                    oRet = lDbTools.CreateColumn(sTableName, "WrAmortPod", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    oRet = lDbTools.CreateColumn(sTableName, "WrAmortPodWrAkt", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    oRet = lDbTools.CreateColumn(sTableName, "WrAmortNKUP", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")

                    oRet = lDbTools.CreateColumn(sTableName, "WrRach_Art_31_Ust_3_UoR", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    oRet = lDbTools.CreateColumn(sTableName, "WrPoczRach", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    oRet = lDbTools.CreateColumn(sTableName, "WrPoczRachWrAkt", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    oRet = lDbTools.CreateColumn(sTableName, "WrAmortRach", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
                    oRet = lDbTools.CreateColumn(sTableName, "WrAmortRachWrAkt", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")

                    oRet = lDbTools.CreateColumn(sTableName, "WrLikwidacji", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")

                    oRet = lDbTools.CreateColumn(sTableName, "WrDokumentu", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")


                    oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdOkresu", "IdOkresu", False)
                    oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_RokMiesiac", "RokMiesiac", False)
                    oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_DataDokumentu", "DataDokumentu", False)
                    ' Unique over period, document kind and sequence number, so numbering restarts
                    ' per period and kind. Two documents in period 3 of kind 2 cannot both be
                    ' NrKolejny 1, but period 4 of kind 2 may reuse 1.
                    oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}IdOkresu_IdRodzajuDokumentuST_NrKolejny", "IdOkresu,IdRodzajuDokumentuST, NrKolejny", True)

                    oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdRodzajuDokumentuST", "IdRodzajuDokumentuST", False)

                    oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdSrodkaTrwalego", "IdSrodkaTrwalego", False)
                    oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdMiejscaUzytkowania", "IdMiejscaUzytkowania", False)
                    If lDbTools.ExistColumn(sTableName, "SymbolKST") Then
                        oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_SymbolKST", "SymbolKST", False)
                    End If

                    ' Relations are created after every column and index, so each referencing
                    ' column already exists when its relation is made.
                    oRet = lDbTools.CreateRelation(sTableName, "IdOkresu", "tbOkresy", "Id", "")
                    oRet = lDbTools.CreateRelation(sTableName, "IdRodzajuDokumentuST", "tbRodzajeDokumentowST", "Id", "")
                    oRet = lDbTools.CreateRelation(sTableName, "IdSrodkaTrwalego", "tbSrodkiTrwale", "Id", "")
                    oRet = lDbTools.CreateRelation(sTableName, "IdMiejscaUzytkowania", "tbMiejscaUzytkowaniaST", "Id", "")
                    oRet = lDbTools.CreateRelation(sTableName, "IdPrzyczynyLikwidacji", "tbPrzyczynyLikwidacjiST", "Id", "")

                    ' tbDokSTRefItems gets its relations here, not in its own block, because
                    ' tbDokumentyST did not exist yet when that block ran. The tbGlobalRefItems
                    ' target must already exist in the database.
                    oRet = lDbTools.CreateRelation("tbDokSTRefItems", "IdDokumentu", "tbDokumentyST", "Id", "")
                    oRet = lDbTools.CreateRelation("tbDokSTRefItems", "IdGlobalRef", "tbGlobalRefItems", "Id", "")
                End If
            End If
        End If

        ' Links ST documents to Ksef numbers. It must come after tbDokumentyST, which its relation
        ' targets.
        If oRet.bResult Then
            sTableName = "tbDokumentyKsefDokST"
            If Not lDbTools.ExistTable(sTableName) Then
                oRet = lDbTools.CreatePVTableDbObject(sTableName)
                oRet = lDbTools.CreateColumn(sTableName, "IdDokumentuST", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                oRet = lDbTools.CreateColumn(sTableName, "NrKsef", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")

                ' Non-unique, so one ST document may be linked to several Ksef numbers.
                oRet = lDbTools.CreateIndex(sTableName, $"IX_{sTableName}_IdDokumentuST", "IdDokumentuST", False)
                oRet = lDbTools.CreateRelation(sTableName, "IdDokumentuST", "tbDokumentyST", "Id", "")
            End If
        End If

        ' Assigning to the function name sets the return value: either the result of the last call
        ' made, or the failure that stopped the remaining blocks.
        Chk_v18_0_SrodkiTrwale_Ksef = oRet
    End Function

#End Region

End Class
