' Brings the database schema up to the layout each numbered check expects by adding tables,
' columns, indexes and relations only where they are missing, so a check can run again on a
' database that already has them. Each function starts a fresh CRet, asks lDbTools whether a table
' or column exists, calls a create method when it does not, and returns the CRet so the caller can
' read BResult. The shown checks share no state beyond lDbTools and can run in any order among
' themselves. Chk006DzialTech creates its lookup tables before the tables whose relations point at
' them, and skips all work for product versions below 12.
Partial Public Class CDatabaseVersion

    ''' <summary>
    ''' Adds the Zaliczki flag to settlement components and a payment-due date to settlements. Each
    ''' step runs only while lRet.BResult is true, so a failed first column leaves the second
    ''' untouched and the failure is returned.
    ''' </summary>
    Friend Function Chk009RozliczeniaZaliczkiTerminPlatnosci() As CRet

        Dim lRet As New CRet
        Dim lTableName As String = ""

        '####################################################################
        '
        '
        '#### UWAGI KONWERSJI - tbSkladnikiRozliczen(Zaliczki) NULL ZAMIENIC NA 1
        '
        '
        '####################################################################

        If lRet.BResult Then
            ' The existing row values for this new boolean column are what the note above refers
            ' to; CreateColumn is given 1 as the default.
            lTableName = "tbSkladnikiRozliczen"
            If Not lDbTools.ExistColumn(lTableName, "Zaliczki") Then
                lRet = lDbTools.CreateColumn(lTableName, "Zaliczki", CSqlDatabaseTools.eFieldType.boolean, 0, 0, False, 1)
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbRozliczenia"
            If Not lDbTools.ExistColumn(lTableName, "TerminPlatnosci") Then
                ' The default is passed as the SQL text getdate(), a SQL Server function, not as a
                ' quoted literal. Compare the "''" defaults used for varchar columns elsewhere.
                lRet = lDbTools.CreateColumn(lTableName, "TerminPlatnosci", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "getdate()")
            End If
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Adds Mnoznik, Symbol and Formula to tbRaportyKs. The three additions are chained on
    ''' lRet.BResult, so the first failing CreateColumn stops the rest and its CRet is returned.
    ''' </summary>
    Friend Function Chk008RaportyKsFormulaMnoznikPozycji() As CRet

        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbRaportyKs"
            If Not lDbTools.ExistColumn(lTableName, "Mnoznik") Then
                ' The money column gets the default "1" as a string, while money columns in
                ' Chk006DzialTech pass 0 as a number.
                lRet = lDbTools.CreateColumn(lTableName, "Mnoznik", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "1")
            End If

            If lRet.BResult AndAlso Not lDbTools.ExistColumn(lTableName, "Symbol") Then
                ' For varchar columns the default is written as the SQL literal '' wrapped in a VB
                ' string, giving an empty-text default. The length argument is 50 here and 200 for
                ' Formula.
                lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If

            If lRet.BResult AndAlso Not lDbTools.ExistColumn(lTableName, "Formula") Then
                lRet = lDbTools.CreateColumn(lTableName, "Formula", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            End If

        End If


        Return lRet
    End Function

    ''' <summary>
    ''' Adds the same NrKontaMaOdsetek varchar(50) column to tbKonta and tbKontaPozaksiegowe, so
    ''' both tables keep the same shape for this field. The second table is processed only if the
    ''' first step left BResult true.
    ''' </summary>
    Friend Function Chk007PlanKontKontoOdsetek() As CRet

        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbKonta"
            If Not lDbTools.ExistColumn(lTableName, "NrKontaMaOdsetek") Then
                lRet = lDbTools.CreateColumn(lTableName, "NrKontaMaOdsetek", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbKontaPozaksiegowe"
            If Not lDbTools.ExistColumn(lTableName, "NrKontaMaOdsetek") Then
                lRet = lDbTools.CreateColumn(lTableName, "NrKontaMaOdsetek", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
        End If

        Return lRet
    End Function

    Friend Function Chk006DzialTech() As CRet


        Dim lRet As New CRet
        Dim lTableName As String = ""


        'prg updates
        '-----------------------------------------------------------------
        If CInt(Left(System.Windows.Forms.Application.ProductVersion, 2)) < "12" Then Return lRet
        '-----------------------------------------------------------------

        lTableName = "tbTypyInstalacji"
        ' The three lookup tables are created first because later sections add relations from
        ' tbUsterki, tbInstalacje and tbRemontyBudynkow to their Id columns. Each one returns at
        ' once on failure, before any dependent table is touched.
        If Not lDbTools.ExistTable(lTableName) Then
            lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
        End If
        If Not lRet.BResult Then Return lRet

        lTableName = "tbTypyRemontow"
        If Not lDbTools.ExistTable(lTableName) Then
            lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
        End If
        If Not lRet.BResult Then Return lRet

        lTableName = "tbTypyUsterek"
        If Not lDbTools.ExistTable(lTableName) Then
            lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
        End If
        If Not lRet.BResult Then Return lRet

        lTableName = "tbUsterki"
        If Not lDbTools.ExistTable(lTableName) Then
            ' tbUsterki is built with CreatePVTableDbObject, while tbInstalacje, tbRemontyBudynkow
            ' and tbPraceRemontow use CreatePVTableDbItem and the lookup tables use
            ' CreatePVTableDbItemSort. The column block below runs only when this creation
            ' succeeded or the table already existed with lRet still true.
            lRet = lDbTools.CreatePVTableDbObject(lTableName)
        End If
        ' Inside this block the column checks are not chained on BResult. Every missing column is
        ' attempted even after an earlier call returns a failure.
        If lRet.BResult Then
            If Not lDbTools.ExistColumn(lTableName, "IdTypuUsterki") Then
                lRet = lDbTools.CreateColumn(lTableName, "IdTypuUsterki", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
                ' Within each group, CreateColumn, CreateIndex and CreateRelation each overwrite
                ' lRet. The value carried forward is the result of the last call made, not of the
                ' column creation. Index names follow "IX_" & table & "_" & column, e.g.
                ' IX_tbUsterki_IdTypuUsterki.
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdTypuUsterki", "IdTypuUsterki", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdTypuUsterki", "tbTypyUsterek", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IdBudynku") Then
                lRet = lDbTools.CreateColumn(lTableName, "IdBudynku", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdBudynku", "IdBudynku", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdBudynku", "tbBudynki", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IdLokalu") Then
                ' Unlike IdBudynku above, IdLokalu is created with the sixth argument True and an
                ' empty default instead of False and 0.
                lRet = lDbTools.CreateColumn(lTableName, "IdLokalu", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdLokalu", "IdLokalu", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdLokalu", "tbLokale", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "Lokalizacja") Then
                lRet = lDbTools.CreateColumn(lTableName, "Lokalizacja", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "RokMiesiac") Then
                lRet = lDbTools.CreateColumn(lTableName, "RokMiesiac", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_RokMiesiac", "RokMiesiac", False)
            End If
            If Not lDbTools.ExistColumn(lTableName, "NrKolejny") Then
                lRet = lDbTools.CreateColumn(lTableName, "NrKolejny", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
                ' This is the only index here built over two columns, RokMiesiac and NrKolejny,
                ' and the only one passing True as the last argument. RokMiesiac must exist first,
                ' which the check order above ensures on a fresh table.
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_RokMiesiac_NrKolejny", "RokMiesiac,NrKolejny", True)
            End If
            If Not lDbTools.ExistColumn(lTableName, "NrDokumentu") Then
                lRet = lDbTools.CreateColumn(lTableName, "NrDokumentu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "DataZgl") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataZgl", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "OsobaZgl") Then
                lRet = lDbTools.CreateColumn(lTableName, "OsobaZgl", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "OpisZgl") Then
                lRet = lDbTools.CreateColumn(lTableName, "OpisZgl", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "DataUsun") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataUsun", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "OpisUsun") Then
                lRet = lDbTools.CreateColumn(lTableName, "OpisUsun", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IdWykonawcy") Then
                lRet = lDbTools.CreateColumn(lTableName, "IdWykonawcy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdWykonawcy", "IdWykonawcy", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdWykonawcy", "tbPozycjeSlownikow", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IloscGodzin") Then
                lRet = lDbTools.CreateColumn(lTableName, "IloscGodzin", CSqlDatabaseTools.eFieldType.money, 0, 0, False, 0)
            End If

            If Not lDbTools.ExistColumn(lTableName, "Status") Then
                lRet = lDbTools.CreateColumn(lTableName, "Status", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
            End If

        End If

        ' lRet carries over from the tbUsterki section. If tbInstalacje already exists and that
        ' section ended with BResult false, the column block below is skipped; if the table is
        ' missing, the CreatePVTableDbItem result replaces lRet.
        lTableName = "tbInstalacje"
        If Not lDbTools.ExistTable(lTableName) Then
            lRet = lDbTools.CreatePVTableDbItem(lTableName)
        End If
        If lRet.BResult Then
            If Not lDbTools.ExistColumn(lTableName, "IdTypuInstalacji") Then
                lRet = lDbTools.CreateColumn(lTableName, "IdTypuInstalacji", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdTypuInstalacji", "IdTypuInstalacji", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdTypuInstalacji", "tbTypyInstalacji", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IdBudynku") Then
                ' The three location links IdBudynku, IdOsiedla and IdNieruchomosci are all
                ' created with the sixth argument True and an empty default. Each gets its own
                ' index and a relation to its table's Id.
                lRet = lDbTools.CreateColumn(lTableName, "IdBudynku", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdBudynku", "IdBudynku", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdBudynku", "tbBudynki", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IdOsiedla") Then
                lRet = lDbTools.CreateColumn(lTableName, "IdOsiedla", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdOsiedla", "IdOsiedla", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdOsiedla", "tbOsiedla", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IdNieruchomosci") Then
                lRet = lDbTools.CreateColumn(lTableName, "IdNieruchomosci", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdNieruchomosci", "IdNieruchomosci", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdNieruchomosci", "tbNieruchomosci", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "NrInstalacji") Then
                lRet = lDbTools.CreateColumn(lTableName, "NrInstalacji", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "Lokalizacja") Then
                lRet = lDbTools.CreateColumn(lTableName, "Lokalizacja", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "DataOddania") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataOddania", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "DataPrzegladu") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataPrzegladu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_DataPrzegladu", "DataPrzegladu", False)
            End If
            If Not lDbTools.ExistColumn(lTableName, "Status") Then
                lRet = lDbTools.CreateColumn(lTableName, "Status", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
            End If
        End If

        ' tbRemontyBudynkow is handled before tbPraceRemontow because
        ' tbPraceRemontow.IdRemontuBudynku gets a relation to this table's Id.
        lTableName = "tbRemontyBudynkow"
        If Not lDbTools.ExistTable(lTableName) Then
            lRet = lDbTools.CreatePVTableDbItem(lTableName)
        End If
        If lRet.BResult Then
            If Not lDbTools.ExistColumn(lTableName, "IdBudynku") Then
                ' IdBudynku here passes False with an empty default, a different combination from
                ' the same column in tbUsterki (False, 0) and tbInstalacje (True, "").
                lRet = lDbTools.CreateColumn(lTableName, "IdBudynku", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdBudynku", "IdBudynku", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdBudynku", "tbBudynki", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IdTypuRemontu") Then
                lRet = lDbTools.CreateColumn(lTableName, "IdTypuRemontu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdTypuRemontu", "IdTypuRemontu", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdTypuRemontu", "tbTypyRemontow", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IdWykonawcy") Then
                lRet = lDbTools.CreateColumn(lTableName, "IdWykonawcy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdWykonawcy", "IdWykonawcy", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdWykonawcy", "tbPozycjeSlownikow", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "DataOd") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "DataDo") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "Status") Then
                lRet = lDbTools.CreateColumn(lTableName, "Status", CSqlDatabaseTools.eFieldType.int, 0, 0, False, 0)
            End If
        End If

        lTableName = "tbPraceRemontow"
        If Not lDbTools.ExistTable(lTableName) Then
            lRet = lDbTools.CreatePVTableDbItem(lTableName)
        End If
        If lRet.BResult Then
            If Not lDbTools.ExistColumn(lTableName, "IdRemontuBudynku") Then
                ' The relation target tbRemontyBudynkow was created or confirmed in the previous
                ' section. Its creation result is not checked before this call.
                lRet = lDbTools.CreateColumn(lTableName, "IdRemontuBudynku", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdRemontuBudynku", "IdRemontuBudynku", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdRemontuBudynku", "tbRemontyBudynkow", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "IloscGodzin") Then
                lRet = lDbTools.CreateColumn(lTableName, "IloscGodzin", CSqlDatabaseTools.eFieldType.money, 0, 0, False, 0)
            End If
            If Not lDbTools.ExistColumn(lTableName, "IdStawkiVat") Then
                ' IdStawkiVat relates to tbStawkiVat, which this function never creates, so it
                ' must already be present in the schema.
                lRet = lDbTools.CreateColumn(lTableName, "IdStawkiVat", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdStawkiVat", "IdStawkiVat", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdStawkiVat", "tbStawkiVat", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "WrNetto") Then
                lRet = lDbTools.CreateColumn(lTableName, "WrNetto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, 0)
            End If
            If Not lDbTools.ExistColumn(lTableName, "WrVat") Then
                lRet = lDbTools.CreateColumn(lTableName, "WrVat", CSqlDatabaseTools.eFieldType.money, 0, 0, False, 0)
            End If
            If Not lDbTools.ExistColumn(lTableName, "WrBrutto") Then
                lRet = lDbTools.CreateColumn(lTableName, "WrBrutto", CSqlDatabaseTools.eFieldType.money, 0, 0, False, 0)
            End If
        End If

        ' The returned CRet reflects only the last call that assigned lRet. A failure in an
        ' earlier section can be overwritten by a later success.
        Return lRet
    End Function

End Class
