' Adds database upgrade steps covering versions 14.004 to 15.0.0, each one a Friend function of
' CDatabaseVersion that works through the class's lDbTools object. Each step creates whatever
' tables, columns, indexes and relations are still missing. Two steps also move data: one fills a
' new account-type column and one copies assignments into a new table, and the 15.0.0 step also
' rebuilds a view. Every function starts from a new CRet and tests its BResult before each block,
' so a failing assignment skips the blocks after it and is returned to the caller. Every change
' sits behind an ExistTable or ExistColumn check, so running a step again leaves the parts already
' applied alone. Within a step, a table that a relation points to is created before the table that
' refers to it, and a column is created before its index and relation.
Imports System.Data.SqlClient
Imports ksiegi.CSqlDatabase

Partial Public Class CDatabaseVersion

    ''' <summary>
    ''' Applies the 15.0.0 changes in six blocks whose order matters: the view block has to come
    ''' after the tbDokumentyCzynszowe block, because the new view selects
    ''' tbDokumentyCzynszowe.IdOdbiorcy and that column exists only once the earlier block has added
    ''' it.
    ''' </summary>
    Friend Function Chk_v15_0_0() As CRet
        ' The function name serves as the result variable, and each block below tests its BResult
        ' first, so once an assigned call reports failure, the blocks after it do not run.
        Chk_v15_0_0 = New CRet

        ' lTable is reassigned at the start of each block and is only passed on to lDbTools.
        Dim lTable As String = ""

        If Chk_v15_0_0.BResult Then
            lTable = "tbPozycjeSlownikow"

            ' KodVatEu is added as a non-nullable varchar(4) with default '', so existing
            ' dictionary rows receive an empty code instead of needing a value.
            If Not lDbTools.ExistColumn(lTable, "KodVatEu") Then
                Chk_v15_0_0 = lDbTools.CreateColumn(lTable, "KodVatEu", CSqlDatabaseTools.eFieldType.varchar, 4, 0, False, "''")
            End If
        End If

        If Chk_v15_0_0.BResult Then
            lTable = "tbKonta"

            ' The TypAPPK fill below runs only in the call that creates the column; on later runs
            ' the column already exists, so values edited since then are not overwritten.
            If Not lDbTools.ExistColumn(lTable, "TypAPPK") Then
                ' The column is created non-nullable with default 101, so every existing account
                ' starts with that value; an account whose number matches none of the prefixes
                ' below keeps it, e.g. numbers starting with '04', '37' or '9'.
                Chk_v15_0_0 = lDbTools.CreateColumn(lTable, "TypAPPK", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "101")
                ' CStr turns each eTypAPPK member into its numeric text, so the SQL stores a
                ' number. The statements run in this order, so for accounts matched by several
                ' prefixes, the statement that runs last decides the value.
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Aktywa) & " WHERE LEFT(NrKonta,2) = '01' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Aktywa) & " WHERE LEFT(NrKonta,2) = '02' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Aktywa) & " WHERE LEFT(NrKonta,2) = '03' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Pasywa) & " WHERE LEFT(NrKonta,2) = '07' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Aktywa) & " WHERE LEFT(NrKonta,2) = '08' ")
                ' The one-character prefix '1' takes in every account starting with 1, and no
                ' longer '1x' prefix follows, so all of them end as Aktywa.
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Aktywa) & " WHERE LEFT(NrKonta,1) = '1' ")
                ' The whole of class 2 becomes AktywaPasywa; class 3 is handled per two-digit
                ' prefix below, with '30' to '36' and '39' set individually.
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.AktywaPasywa) & " WHERE LEFT(NrKonta,1) = '2' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.AktywaPasywa) & " WHERE LEFT(NrKonta,2) = '30' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Aktywa) & " WHERE LEFT(NrKonta,2) = '31' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Aktywa) & " WHERE LEFT(NrKonta,2) = '32' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Aktywa) & " WHERE LEFT(NrKonta,2) = '33' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.AktywaPasywa) & " WHERE LEFT(NrKonta,2) = '34' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.AktywaPasywa) & " WHERE LEFT(NrKonta,2) = '35' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.AktywaPasywa) & " WHERE LEFT(NrKonta,2) = '36' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Pozabilansowe) & " WHERE LEFT(NrKonta,2) = '39' ")
                ' Classes 4 and 5 are both set to Koszty by their one-digit prefixes.
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Koszty) & " WHERE LEFT(NrKonta,1) = '4' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Koszty) & " WHERE LEFT(NrKonta,1) = '5' ")
                ' Order matters here: this line marks every class-6 account as Aktywa, and the
                ' next line then re-marks the '64' subset. For example, '640-1' is Aktywa after
                ' this line and AktywaPasywa after the next; swapping the two lines would leave it
                ' Aktywa.
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Aktywa) & " WHERE LEFT(NrKonta,1) = '6' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.AktywaPasywa) & " WHERE LEFT(NrKonta,2) = '64' ")
                ' The same override pattern as class 6: '7' sets Przychody for the whole class,
                ' then '71' changes e.g. '710' to Koszty, while '700' stays Przychody.
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Przychody) & " WHERE LEFT(NrKonta,1) = '7' ")
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Koszty) & " WHERE LEFT(NrKonta,2) = '71' ")
                ' Class 8 is set by a single one-digit prefix and has no later override.
                lDbTools.ExecuteSqlCommand("UPDATE tbKonta SET TypAPPK = " & CStr(CKonto.eTypAPPK.Pasywa) & " WHERE LEFT(NrKonta,1) = '8' ")
            End If
        End If

        If Chk_v15_0_0.BResult Then
            lTable = "tbPlatnicyLokali"

            ' IdOdbiorcy is a nullable int, so existing payer rows need no recipient. The relation
            ' to tbPozycjeSlownikow.Id is created right after the column it uses.
            If Not lDbTools.ExistColumn(lTable, "IdOdbiorcy") Then
                Chk_v15_0_0 = lDbTools.CreateColumn(lTable, "IdOdbiorcy", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                Chk_v15_0_0 = lDbTools.CreateRelation(lTable, "IdOdbiorcy", "tbPozycjeSlownikow", "Id", "IdOdbiorcy")
            End If
        End If

        If Chk_v15_0_0.BResult Then
            lTable = "tbDokumentyCzynszowe"

            ' This adds the same nullable IdOdbiorcy and relation to the documents table; the view
            ' rebuilt in the next block reads this column.
            If Not lDbTools.ExistColumn(lTable, "IdOdbiorcy") Then
                Chk_v15_0_0 = lDbTools.CreateColumn(lTable, "IdOdbiorcy", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                Chk_v15_0_0 = lDbTools.CreateRelation(lTable, "IdOdbiorcy", "tbPozycjeSlownikow", "Id", "IdOdbiorcy")
            End If
        End If

        If Chk_v15_0_0.BResult Then
            lTable = "V_DOKUMENTY_CZYNSZOWE"

            ' The test looks for IdOdbiorcy among the view's columns, so the view is replaced once
            ' and left alone once it exposes that column.
            If Not lDbTools.ExistColumn(lTable, "IdOdbiorcy") Then
                Dim lSqlCommand As CSqlCommand = Nothing
                lSqlCommand = New CSqlCommand
                ' The select list is built from three concatenated strings; each continuation
                ' starts with ", " so they join into one comma-separated list. Status is 'K' when
                ' Ksiegi is 1 and 'B' for any other value, e.g. Ksiegi 0 gives 'B'.
                lSqlCommand.Command = "SELECT tbDokumentyCzynszowe.Id, tbDokumentyCzynszowe.OwnerId, tbDokumentyCzynszowe.IdOkresu, tbOkresy.RokMiesiac, tbDokumentyCzynszowe.IdTypuDokumentu, tbTypyDokumentowCzynszowych.Symbol AS SymbolTypuDokumentu, tbTypyDokumentowCzynszowych.Nazwa AS NazwaTypuDokumentu, tbDokumentyCzynszowe.NrKolejny, tbDokumentyCzynszowe.DataDokumentu, tbDokumentyCzynszowe.DataZdarzenia, tbDokumentyCzynszowe.NrDokumentu, tbDokumentyCzynszowe.Tresc, tbDokumentyCzynszowe.TerminPlatnosci, tbDokumentyCzynszowe.IdSposobuZaplaty, tbSposobyZaplaty.Nazwa AS NazwaSposobuZaplaty, tbDokumentyCzynszowe.DataOd, tbDokumentyCzynszowe.DataDo, tbDokumentyCzynszowe.IdTekstu, tbDokumentyCzynszowe.Ksiegi, CASE tbDokumentyCzynszowe.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, tbDokumentyCzynszowe.IdLokalu, tbLokale.NrLokalu, tbLokale.IdTypuLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbLokale.IdBudynku, tbBudynki.Nazwa AS NazwaBudynku, tbBudynki.Ulica AS UlicaBudynku, tbBudynki.Poczta AS PocztaBudynku, tbBudynki.IdOsiedla"
                lSqlCommand.Command += ", tbOsiedla.Nazwa AS NazwaOsiedla, tbBudynki.IdNieruchomosci, tbNieruchomosci.Nazwa AS NazwaNieruchomosci, tbDokumentyCzynszowe.IdPlatnika, tbPlatnicy.Nazwa AS NazwaPlatnika, tbPlatnicy.Miejscowosc AS MiejscowoscPlatnika, tbPlatnicy.Ulica AS UlicaPlatnika, tbPlatnicy.Poczta AS PocztaPlatnika, tbPlatnicy.Nip AS NipPlatnika, tbPlatnicy.EmailSendOplaty AS EmailSendOplatyPlatnik, tbDokumentyCzynszowe.IdWlasciciela, tbWlasciciele.Nazwa AS NazwaWlasciciela, tbWlasciciele.Miejscowosc AS MiejscowoscWlasciciela, tbWlasciciele.Ulica AS UlicaWlasciciela, tbWlasciciele.Poczta AS PocztaWlasciciela, tbWlasciciele.Nip AS NipWlasciciela, tbWlasciciele.EmailSendOplaty AS EmailSendOplatyWlasciciel, tbDokumentyCzynszowe.WrNetto, tbDokumentyCzynszowe.WrVat, tbDokumentyCzynszowe.WrBrutto, tbDokumentyCzynszowe.VatOd, tbLokale.Powierzchnia, tbLokale.PowierzchniaDod, tbLokale.PowierzchniaDod2, tbDokumentyCzynszowe.IdOdbiorcy, tbPozycjeSlownikow.Nazwa AS NazwaOdbiorcy, tbPozycjeSlownikow.Miejscowosc AS MiejscowoscOdbiorcy"
                ' The Odbiorcy columns come from the unaliased tbPozycjeSlownikow in the FROM
                ' clause, which is the recipient join. The payer and owner data come from the
                ' tbPlatnicy and tbWlasciciele aliases of the same table.
                lSqlCommand.Command += ", tbPozycjeSlownikow.Ulica AS UlicaOdbiorcy, tbPozycjeSlownikow.Poczta AS PocztaOdbiorcy, tbPozycjeSlownikow.Nip AS NipOdbiorcy, tbPozycjeSlownikow.EmailSendOplaty AS EmailSendOplatyOdbiorca"
                ' tbPozycjeSlownikow is joined three times. The payer and owner joins are INNER,
                ' so a document appears only when both of those rows exist. The recipient join is
                ' LEFT OUTER, so a document with a null IdOdbiorcy still appears, with null
                ' recipient columns. A missing payment method likewise gives a null
                ' NazwaSposobuZaplaty.
                lSqlCommand.From = "FROM  tbDokumentyCzynszowe INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id INNER JOIN tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id INNER JOIN tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN tbNieruchomosci ON tbBudynki.IdNieruchomosci = tbNieruchomosci.Id INNER JOIN tbPozycjeSlownikow AS tbPlatnicy ON tbDokumentyCzynszowe.IdPlatnika = tbPlatnicy.Id INNER JOIN tbPozycjeSlownikow AS tbWlasciciele ON tbDokumentyCzynszowe.IdWlasciciela = tbWlasciciele.Id INNER JOIN tbOkresy ON tbDokumentyCzynszowe.IdOkresu = tbOkresy.Id LEFT OUTER JOIN tbPozycjeSlownikow ON tbDokumentyCzynszowe.IdOdbiorcy = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbSposobyZaplaty ON tbDokumentyCzynszowe.IdSposobuZaplaty = tbSposobyZaplaty.Id"

                ' The view is redefined from the SELECT text plus the FROM clause. This call's
                ' CRet is not assigned to the result, so the next block tests the value left by
                ' the documents block.
                lDbTools.AlterView("V_DOKUMENTY_CZYNSZOWE", lSqlCommand)
            End If
        End If

        If Chk_v15_0_0.BResult Then
            lTable = "tbUsterki"

            ' IdWprowadzil is nullable and related to tbUsers.Id, so existing defect rows stay
            ' valid without a user.
            If Not lDbTools.ExistColumn(lTable, "IdWprowadzil") Then
                Chk_v15_0_0 = lDbTools.CreateColumn(lTable, "IdWprowadzil", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                Chk_v15_0_0 = lDbTools.CreateRelation(lTable, "IdWprowadzil", "tbUsers", "Id", "IdWprowadzil")
            End If
        End If

        ' *** koniec zmian wersji v15.0.0


    End Function


    ''' <summary>
    ''' Adds InfoLokal to dictionary entries as a non-nullable varchar(200) defaulting to ''. The
    ''' single-line If chain creates the column only while the fresh CRet reports success and the
    ''' column is absent, so calling it again does nothing.
    ''' </summary>
    Friend Function Chk_v14_013_PozSlownikow_InfoLokal() As CRet
        Chk_v14_013_PozSlownikow_InfoLokal = New CRet

        Dim lTable As String = ""

        lTable = "tbPozycjeSlownikow"
        If Chk_v14_013_PozSlownikow_InfoLokal.BResult Then If Not lDbTools.ExistColumn(lTable, "InfoLokal") Then Chk_v14_013_PozSlownikow_InfoLokal = lDbTools.CreateColumn(lTable, "InfoLokal", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")


    End Function

    ''' <summary>
    ''' This step creates tbDokumentyElvonix only when it is absent. An existing table is left as is,
    ''' even if it lacks some of these columns.
    ''' </summary>
    Friend Function Chk_v14_012_DokumentyElvonix() As CRet
        ' Every column except BinaryData is non-nullable and is created with an empty default
        ' argument. All the CreateColumn calls run in the same block, right after the table itself
        ' is created.
        Chk_v14_012_DokumentyElvonix = New CRet

        Dim lTable As String = ""

        If Chk_v14_012_DokumentyElvonix.BResult Then
            lTable = "tbDokumentyElvonix"

            If Not lDbTools.ExistTable(lTable) Then
                Chk_v14_012_DokumentyElvonix = lDbTools.CreatePVTableDbItem(lTable)
                Chk_v14_012_DokumentyElvonix = lDbTools.CreateColumn(lTable, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                Chk_v14_012_DokumentyElvonix = lDbTools.CreateColumn(lTable, "Data", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                Chk_v14_012_DokumentyElvonix = lDbTools.CreateColumn(lTable, "Elvonix", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                Chk_v14_012_DokumentyElvonix = lDbTools.CreateColumn(lTable, "FileName", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "")
                Chk_v14_012_DokumentyElvonix = lDbTools.CreateColumn(lTable, "MimeType", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "")
                Chk_v14_012_DokumentyElvonix = lDbTools.CreateColumn(lTable, "BinaryData", CSqlDatabaseTools.eFieldType.binarymax, 0, 0, True, "")
                ' The last argument False makes the index non-unique, so several documents may
                ' share one Data value; the name comes out as IX_tbDokumentyElvonix_Data.
                Chk_v14_012_DokumentyElvonix = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_Data", "Data", False)
            End If
        End If

        ' *** koniec zmian wersji v14.012

    End Function

    ''' <summary>
    ''' Creates the poll table first and the vote table second, because the vote table's relations
    ''' point to tbGlosowania.Id. Both blocks are guarded by ExistTable, so a table that already
    ''' exists gets no columns added, even if some are missing.
    ''' </summary>
    Friend Function Chk_v14_011_Glosowania() As CRet
        Chk_v14_011_Glosowania = New CRet

        Dim lTable As String = ""

        If Chk_v14_011_Glosowania.BResult Then
            lTable = "tbGlosowania"

            If Not lDbTools.ExistTable(lTable) Then
                Chk_v14_011_Glosowania = lDbTools.CreatePVTableDbItem(lTable)
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "Data", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "Rodzaj", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "Sposob", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                ' Tresc is a text column with default '', and ZalBinaryData is the only nullable
                ' column of the poll table.
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "Tresc", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "''")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "Elvonix", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "ZalFileName", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "ZalFileType", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "ZalBinaryData", CSqlDatabaseTools.eFieldType.binarymax, 0, 0, True, "")
                Chk_v14_011_Glosowania = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_Data", "Data", False)
            End If
        End If

        If Chk_v14_011_Glosowania.BResult Then
            lTable = "tbGlosy"

            ' The vote table starts from CreatePVTableDbObject, while the poll table above starts
            ' from CreatePVTableDbItem.
            If Not lDbTools.ExistTable(lTable) Then
                Chk_v14_011_Glosowania = lDbTools.CreatePVTableDbObject(lTable)
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "IdGlosowania", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "IdLokalu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "IdPozycjiSlownika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' Udzial is decimal(10,6), so it holds up to four digits before the point and six
                ' after, e.g. 0.125000 or 1234.567890.
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "Udzial", CSqlDatabaseTools.eFieldType.decimal, 10, 6, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "Glos", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "DataGodzina", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
                ' INetIp and INetKlient default to '', and DataGodzina is the only nullable column
                ' here, so a vote row can exist without a timestamp.
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "INet", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "INetIp", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                Chk_v14_011_Glosowania = lDbTools.CreateColumn(lTable, "INetKlient", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "''")
                ' The last argument True makes this index unique over IdGlosowania, IdLokalu and
                ' IdPozycjiSlownika. For one poll and unit, a given dictionary entry can therefore
                ' have only one vote row, and inserting the same triple a second time is rejected.
                Chk_v14_011_Glosowania = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_IdGlosowania_IdLokalu_IdPozycjiSlownika", "IdGlosowania, IdLokalu, IdPozycjiSlownika", True)
                ' The three relations are created after their columns and the index, and tie each
                ' id column to the Id of tbGlosowania, tbLokale and tbPozycjeSlownikow in turn.
                Chk_v14_011_Glosowania = lDbTools.CreateRelation(lTable, "IdGlosowania", "tbGlosowania", "Id", "")
                Chk_v14_011_Glosowania = lDbTools.CreateRelation(lTable, "IdLokalu", "tbLokale", "Id", "")
                Chk_v14_011_Glosowania = lDbTools.CreateRelation(lTable, "IdPozycjiSlownika", "tbPozycjeSlownikow", "Id", "")
            End If
        End If

        ' *** koniec zmian wersji v14.011

    End Function

    ''' <summary>
    ''' VatOkres gets the numeric text of eVatOkres.OkresKsiegowy as its default, so every existing
    ''' sale document kind receives that value when the column is created.
    ''' </summary>
    Friend Function Chk_v14_010_RodzDokSprz_VatOkres() As CRet
        Chk_v14_010_RodzDokSprz_VatOkres = New CRet

        Dim lTable As String = ""

        lTable = "tbRodzajeDokumentowSprzedazy"
        If Chk_v14_010_RodzDokSprz_VatOkres.BResult Then If Not lDbTools.ExistColumn(lTable, "VatOkres") Then Chk_v14_010_RodzDokSprz_VatOkres = lDbTools.CreateColumn(lTable, "VatOkres", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, CStr(CRodzajDokumentuSprzedazy.eVatOkres.OkresKsiegowy))

        ' *** koniec zmian wersji v14.010

    End Function

    ''' <summary>
    ''' This is the same VatOkres column and default as the sale-document step, applied to rent
    ''' document types; existing rows receive the OkresKsiegowy value.
    ''' </summary>
    Friend Function Chk_v14_009_TypDokCz_VatOkres() As CRet
        Chk_v14_009_TypDokCz_VatOkres = New CRet

        Dim lTable As String = ""

        lTable = "tbTypyDokumentowCzynszowych"
        If Chk_v14_009_TypDokCz_VatOkres.BResult Then If Not lDbTools.ExistColumn(lTable, "VatOkres") Then Chk_v14_009_TypDokCz_VatOkres = lDbTools.CreateColumn(lTable, "VatOkres", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, CStr(CTypDokumentuCzynszowego.eVatOkres.OkresKsiegowy))

        ' *** koniec zmian wersji v14.009

    End Function

    ''' <summary>
    ''' Adds columns to three tables. Each single-line If repeats the BResult test, so the first
    ''' creation that reports failure skips every later one in this step.
    ''' </summary>
    Friend Function Chk_v14_008_Jpk_Vat_GlobalConfig() As CRet
        Chk_v14_008_Jpk_Vat_GlobalConfig = New CRet

        Dim lTable As String = ""

        lTable = "tbGlobalConfig"
        ' FirmaUrzadSkarbowyKod is a varchar(50) with default '', so the existing configuration
        ' row gets an empty code.
        If Chk_v14_008_Jpk_Vat_GlobalConfig.BResult Then If Not lDbTools.ExistColumn(lTable, "FirmaUrzadSkarbowyKod") Then Chk_v14_008_Jpk_Vat_GlobalConfig = lDbTools.CreateColumn(lTable, "FirmaUrzadSkarbowyKod", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")

        lTable = "tbPozycjeDokumentowVat"
        ' ProcentOdliczenia is decimal(10,4), e.g. 12.5000, while the two amounts below are
        ' decimal(10,2), up to 99999999.99. All three default to 0, so existing VAT lines start at
        ' zero.
        If Chk_v14_008_Jpk_Vat_GlobalConfig.BResult Then If Not lDbTools.ExistColumn(lTable, "ProcentOdliczenia") Then Chk_v14_008_Jpk_Vat_GlobalConfig = lDbTools.CreateColumn(lTable, "ProcentOdliczenia", CSqlDatabaseTools.eFieldType.decimal, 10, 4, False, "0")
        If Chk_v14_008_Jpk_Vat_GlobalConfig.BResult Then If Not lDbTools.ExistColumn(lTable, "WrNettoDoOdliczenia") Then Chk_v14_008_Jpk_Vat_GlobalConfig = lDbTools.CreateColumn(lTable, "WrNettoDoOdliczenia", CSqlDatabaseTools.eFieldType.decimal, 10, 2, False, "0")
        If Chk_v14_008_Jpk_Vat_GlobalConfig.BResult Then If Not lDbTools.ExistColumn(lTable, "WrVatDoOdliczenia") Then Chk_v14_008_Jpk_Vat_GlobalConfig = lDbTools.CreateColumn(lTable, "WrVatDoOdliczenia", CSqlDatabaseTools.eFieldType.decimal, 10, 2, False, "0")

        lTable = "tbRodzajeDokumentowSprzedazy"
        ' IdTypuVat is a nullable int and no relation is created for it in this step.
        If Chk_v14_008_Jpk_Vat_GlobalConfig.BResult Then If Not lDbTools.ExistColumn(lTable, "IdTypuVat") Then Chk_v14_008_Jpk_Vat_GlobalConfig = lDbTools.CreateColumn(lTable, "IdTypuVat", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

        ' *** koniec zmian wersji v14.008

    End Function

    ''' <summary>
    ''' Adds a cost-key value to buildings, then the key table, then its component table. The key
    ''' table comes before the component table because a component relation points to
    ''' tbKluczePodzialoweKosztow.Id.
    ''' </summary>
    Friend Function Chk_v14_006_KluczePodzialoweKosztow() As CRet
        Chk_v14_006_KluczePodzialoweKosztow = New CRet

        Dim lTable As String = ""

        If Chk_v14_006_KluczePodzialoweKosztow.BResult Then
            lTable = "tbBudynki"

            ' WrKluczaKosztow is decimal(10,4) with default 0, so existing buildings start with a
            ' key value of 0.0000.
            If Not lDbTools.ExistColumn(lTable, "WrKluczaKosztow") Then Chk_v14_006_KluczePodzialoweKosztow = lDbTools.CreateColumn(lTable, "WrKluczaKosztow", CSqlDatabaseTools.eFieldType.decimal, 10, 4, False, "0")
        End If


        If Chk_v14_006_KluczePodzialoweKosztow.BResult Then
            lTable = "tbKluczePodzialoweKosztow"

            If Not lDbTools.ExistTable(lTable) Then
                Chk_v14_006_KluczePodzialoweKosztow = lDbTools.CreatePVTableDbItem(lTable)
            End If
        End If


        If Chk_v14_006_KluczePodzialoweKosztow.BResult Then
            lTable = "tbSkladnikiKluczyPodzialowychKosztow"

            ' Unlike the poll and Elvonix steps, the columns here are checked one by one even when
            ' the table already exists, so a table created partly in an earlier run gets its
            ' missing columns on a later run.
            If Not lDbTools.ExistTable(lTable) Then
                Chk_v14_006_KluczePodzialoweKosztow = lDbTools.CreatePVTableDbObject(lTable)
            End If

            ' Each id column is added with its own non-unique index and then its relation, which
            ' needs the column to exist first.
            If Not lDbTools.ExistColumn(lTable, "IdKluczaPodzialowegoKosztow") Then
                Chk_v14_006_KluczePodzialoweKosztow = lDbTools.CreateColumn(lTable, "IdKluczaPodzialowegoKosztow", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                Chk_v14_006_KluczePodzialoweKosztow = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_IdKluczaPodzialowegoKosztow", "IdKluczaPodzialowegoKosztow", False)

                Chk_v14_006_KluczePodzialoweKosztow = lDbTools.CreateRelation(lTable, "IdKluczaPodzialowegoKosztow", "tbKluczePodzialoweKosztow", "Id", "")
            End If

            If Not lDbTools.ExistColumn(lTable, "IdSkladnika") Then
                Chk_v14_006_KluczePodzialoweKosztow = lDbTools.CreateColumn(lTable, "IdSkladnika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                Chk_v14_006_KluczePodzialoweKosztow = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_IdSkladnika", "IdSkladnika", False)

                ' IdSkladnika is non-nullable and related to tbSkladniki.Id, so every component
                ' row must name an existing component.
                Chk_v14_006_KluczePodzialoweKosztow = lDbTools.CreateRelation(lTable, "IdSkladnika", "tbSkladniki", "Id", "IdSkladnika")
            End If

        End If


        ' *** koniec zmian wersji v14.006

    End Function

    ''' <summary>
    ''' Builds tbOsobySpraw, which holds one row per person assignment on a case, then copies the
    ''' assignment each case already has into it.
    ''' </summary>
    Friend Function Chk_v14_005_Sekretariat_MultiDekretacja() As CRet
        Chk_v14_005_Sekretariat_MultiDekretacja = New CRet

        Dim lTable As String = ""

        If Chk_v14_005_Sekretariat_MultiDekretacja.BResult Then
            lTable = "tbOsobySpraw"

            If Not lDbTools.ExistTable(lTable) Then
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreatePVTableDbObject(lTable)
            End If


            ' The three id columns are non-nullable and each gets an index and a relation, to
            ' tbSprawy for the case and to tbUsers for both people.
            If Not lDbTools.ExistColumn(lTable, "IdSprawy") Then
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateColumn(lTable, "IdSprawy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_IdSprawy", "IdSprawy", False)

                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateRelation(lTable, "IdSprawy", "tbSprawy", "Id", "")
            End If
            If Not lDbTools.ExistColumn(lTable, "IdZleceniodawcy") Then
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateColumn(lTable, "IdZleceniodawcy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_IdZleceniodawcy", "IdZleceniodawcy", False)

                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateRelation(lTable, "IdZleceniodawcy", "tbUsers", "Id", "IdZleceniodawcy")
            End If
            If Not lDbTools.ExistColumn(lTable, "IdZleceniobiorcy") Then
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateColumn(lTable, "IdZleceniobiorcy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_IdZleceniobiorcy", "IdZleceniobiorcy", False)

                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateRelation(lTable, "IdZleceniobiorcy", "tbUsers", "Id", "IdZleceniobiorcy")

                ' The composite index is created in the IdZleceniobiorcy block, once all three
                ' columns exist. It is non-unique, so the same pair of people may appear more than
                ' once for a case.
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_IdSprawy_IdZleceniodawcy_IdZleceniobiorcy", "IdSprawy, IdZleceniodawcy, IdZleceniobiorcy", False)
            End If

            If Not lDbTools.ExistColumn(lTable, "Termin") Then
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateColumn(lTable, "Termin", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
            End If
            If Not lDbTools.ExistColumn(lTable, "TrescDekretacji") Then
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateColumn(lTable, "TrescDekretacji", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
            End If
            ' Zalatwiona is a smallint defaulting to 0, and the two text columns default to '';
            ' Termin is non-nullable with no default argument.
            If Not lDbTools.ExistColumn(lTable, "Zalatwiona") Then
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateColumn(lTable, "Zalatwiona", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTable, "TrescWykonania") Then
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.CreateColumn(lTable, "TrescWykonania", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")

                ' Runs only when TrescWykonania, the last column, is created, so all target
                ' columns exist and the copy happens once. Only cases with both people set are
                ' copied. The case Id becomes IdSprawy, DataReakcji becomes Termin and
                ' TrescZamkniecia becomes TrescWykonania. Status 2 gives Zalatwiona 1 and any
                ' other status, e.g. 1, gives 0; CrDateTime, UpDateTime and OwnerId are carried
                ' over unchanged.
                Chk_v14_005_Sekretariat_MultiDekretacja = lDbTools.ExecuteSqlCommand("INSERT INTO tbOsobySpraw (CrDateTime, UpDateTime, OwnerId, IdSprawy, IdZleceniodawcy, IdZleceniobiorcy, Termin, TrescDekretacji, TrescWykonania, Zalatwiona) " & _
                                                                                     " SELECT CrDateTime, UpDateTime, OwnerId, Id, IdZleceniodawcy, IdZleceniobiorcy, DataReakcji, TrescDekretacji, TrescZamkniecia, CASE Status WHEN 2 THEN 1 ELSE 0 END AS Zalatwiona " & _
                                                                                     " FROM  tbSprawy " & _
                                                                                     " WHERE (NOT (IdZleceniodawcy IS NULL)) AND (NOT (IdZleceniobiorcy IS NULL))")
            End If
        End If

        ' *** koniec zmian wersji v14.005
    End Function

    ''' <summary>
    ''' Adds member data to dictionary entries, after first creating the member-kind table they
    ''' refer to.
    ''' </summary>
    Friend Function Chk_v14_004_PozSlCzlonk_DodPola() As CRet
        Chk_v14_004_PozSlCzlonk_DodPola = New CRet

        Dim lTable As String = ""

        If Chk_v14_004_PozSlCzlonk_DodPola.BResult Then
            lTable = "tbRodzajeCzlonkow"
            ' tbRodzajeCzlonkow is created first because the IdRodzajuCzlonka relation below
            ' points to its Id.
            If Not lDbTools.ExistTable(lTable) Then Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreatePVTableDbItem(lTable)
        End If


        If Chk_v14_004_PozSlCzlonk_DodPola.BResult Then
            lTable = "tbPozycjeSlownikow"

            If Not lDbTools.ExistColumn(lTable, "Pesel") Then
                ' Pesel is a varchar(11) with default '', so existing entries get an empty value.
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "Pesel", CSqlDatabaseTools.eFieldType.varchar, 11, 0, False, "''")
            End If

            If Not lDbTools.ExistColumn(lTable, "IdRodzajuCzlonka") Then
                ' IdRodzajuCzlonka is nullable, so existing entries need no member kind; the index
                ' and the relation to tbRodzajeCzlonkow follow the column.
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "IdRodzajuCzlonka", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateIndex(lTable, "IX_" + lTable + "_IdRodzajuCzlonka", "IdRodzajuCzlonka", False)

                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateRelation(lTable, "IdRodzajuCzlonka", "tbRodzajeCzlonkow", "Id", "")
            End If

            If Not lDbTools.ExistColumn(lTable, "Czlonek") Then
                ' Czlonek and CzlSkreslony are smallints defaulting to 0, so every existing entry
                ' starts with 0 in both.
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "Czlonek", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If

            If Not lDbTools.ExistColumn(lTable, "CzlSkreslony") Then
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "CzlSkreslony", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTable, "CzlNumer") Then
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "CzlNumer", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTable, "CzlDataPrzyjecia") Then
                ' The two date columns are nullable while the matching text columns default to '',
                ' so an entry with no admission or removal has null dates and empty reasons.
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "CzlDataPrzyjecia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
            End If
            If Not lDbTools.ExistColumn(lTable, "CzlPodstawaPrzyjecia") Then
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "CzlPodstawaPrzyjecia", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTable, "CzlDataSkreslenia") Then
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "CzlDataSkreslenia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
            End If
            If Not lDbTools.ExistColumn(lTable, "CzlPodstawaSkreslenia") Then
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "CzlPodstawaSkreslenia", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTable, "CzlInfDod") Then
                Chk_v14_004_PozSlCzlonk_DodPola = lDbTools.CreateColumn(lTable, "CzlInfDod", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            End If
        End If

        ' koniec zmian wersji v14.004.010.10

    End Function


End Class
