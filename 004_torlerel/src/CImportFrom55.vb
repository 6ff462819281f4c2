''' <summary>
''' Copies the data of an older bookkeeping database, opened through CDaoDatabase from a file, into
''' the destination database held in mvarDstDb. StartImport is the only entry point: it rebuilds the
''' tbImportItems map, empties the destination's tb tables and creates default definitions. It then
''' runs the Import* steps in a fixed order, stops at the first CRet whose BResult is False and
''' raises Status before each step. Each step records old-to-new pairs through AddImportItem, and
''' later steps read them back through CImportItem under the same item name (LOKAL, KONTO,
''' POZYCJASLOWNIKL and so on). A step therefore depends on the steps before it. lObjTables is
''' filled once in the constructor and read by DeleteData.
''' </summary>
Public Class CImportFrom55

    ''' <summary>
    ''' Destination database for the whole run. Every object created here is given this connection,
    ''' and the table list, the import map and the deletes all work against it.
    ''' </summary>
    Private mvarDstDb As CDb
    ''' <summary>
    ''' Raised before each step of StartImport. lPercent is a progress value between 5 and 99, and
    ''' lStrStatusText is the Polish message to show to the user.
    ''' </summary>
    Public Event Status(ByVal lPercent As Short, ByVal lStrStatusText As String)
    ''' <summary>
    ''' Chosen by the caller and passed through StartImport to ImportBo. Rzcs sends settlement
    ''' accounts through CreateDokBORzcs, which works item by item. Saldo sends every account
    ''' through CreateDokBOSaldo, which uses one yearly balance.
    ''' </summary>
    Enum eRozrachunki
        Rzcs = 0
        Saldo = 1
    End Enum
#Region " Fields "
    ''' <summary>
    ''' CListItem entries whose Text is the name of a destination table. DeleteData empties each of
    ''' them, and the list is built only once, in the constructor.
    ''' </summary>
    Private lObjTables As Collection
#End Region
#Region " contructor "
    ''' <summary>
    ''' Reads the table list at once, so the destination connection must already be usable when the
    ''' object is created.
    ''' </summary>
    Friend Sub New(ByVal lObjDstDb As CDb)
        mvarDstDb = lObjDstDb
        PrepareCollTables()
    End Sub
#End Region
#Region " private operations "
    Private Sub PrepareCollTables()
        Dim lDt As DataTable
        Dim lRow As DataRow
        lObjTables = New Collection
        ' Asks SQL Server's sp_tables for base tables whose names start with "tb". The rows come
        ' back in whatever order the procedure returns them, which is why DeleteData may need
        ' several rounds.
        lDt = mvarDstDb.GetDataTableBySql("sp_tables 'tb%', NULL, NULL, ['TABLE']")
        For Each lRow In lDt.Rows
            Select Case CStr(lRow.Item("TABLE_NAME"))
                ' These six tables are left out of lObjTables, so users, roles, configuration and
                ' the rows of tbOkresy survive the wipe done by DeleteData. Every other tb table
                ' is added with id 0.
                Case "tbUsers", "tbSecurityRoles", "tbUsersSecurityRoles", "tbUsersConfigs", "tbOkresy", "tbGlobalConfig"
                Case Else
                    lObjTables.Add(New CListItem(0, CStr(lRow.Item("TABLE_NAME"))))
            End Select
        Next
    End Sub

#End Region
#Region " Public operations "
    ''' <summary>
    ''' Runs the whole import for the year lIntRok. lSlownikLBudynki set to Yes gives one tenant
    ''' dictionary per building instead of one shared dictionary. lRozrachunki picks how opening
    ''' balances are built. lDokumentyKs set to Yes also copies documents. The result is the first
    ''' failed CRet, or on success the result of the last step that was checked.
    ''' </summary>
    Friend Function StartImport(ByVal lObjEwidencja As CEwidencja, ByVal lStrMdbFileName As String, ByVal lSlownikLBudynki As CApp.YesNo, ByVal lIntRok As Short, ByVal lRozrachunki As eRozrachunki, ByVal lDokumentyKs As CApp.YesNo) As CRet
        Dim lObjRet As New CRet
        Dim lObjDaoDatabase As New CDaoDatabase
        Dim lObjSqlDatabaseTools As New CSqlDatabaseTools(mvarDstDb.Cnn)
        Dim lObjBaseDbObject As CBaseDbObject
        ' Read once. Pozaksiegowa skips the steps for document registers, chart of accounts,
        ' opening balance and documents. Ksiegi skips creating the off-book account and document
        ' definitions.
        Dim lTypEwidencji As CEwidencja.eTypEwidencji = lObjEwidencja.TypEwidencji

        ' The map table is dropped and rebuilt on each run, so a lookup never finds a pair left
        ' over from an earlier import.
        lObjSqlDatabaseTools.DropTable("tbImportItems")

        ' Right after the drop this check normally finds no table. If the drop failed and the
        ' table still exists, nothing is created and lObjRet keeps its initial value.
        If lObjSqlDatabaseTools.ExistTable("tbImportItems") = False Then
            ' Each column is added only while the previous call succeeded, so lObjRet ends up
            ' holding the first failure. OldId and NewId are int columns that default to 0. The
            ' three name columns are varchar(200) and default to an empty string.
            lObjRet = lObjSqlDatabaseTools.CreatePVTable("tbImportItems")
            If lObjRet.BResult = True Then lObjRet = lObjSqlDatabaseTools.CreateColumn("tbImportItems", "OldId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            If lObjRet.BResult = True Then lObjRet = lObjSqlDatabaseTools.CreateColumn("tbImportItems", "NewId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
            If lObjRet.BResult = True Then lObjRet = lObjSqlDatabaseTools.CreateColumn("tbImportItems", "ItemName", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            If lObjRet.BResult = True Then lObjRet = lObjSqlDatabaseTools.CreateColumn("tbImportItems", "OldItemName", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            If lObjRet.BResult = True Then lObjRet = lObjSqlDatabaseTools.CreateColumn("tbImportItems", "NewItemName", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
        End If

        ' If the map table could not be set up, the source file is never opened and that failure
        ' is returned.
        If lObjRet.BResult = True Then
            ' Try/Finally with no Catch: the source database is closed however the steps end, and
            ' any exception thrown by a step still reaches the caller of StartImport.
            Try
            If lObjRet.BResult = True Then
                RaiseEvent Status(5, "Otwieranie bazy danych (" & lStrMdbFileName & ") ...")
                lObjRet = lObjDaoDatabase.Open(lStrMdbFileName)
            End If
            If lObjRet.BResult = True Then
                RaiseEvent Status(10, "Sprawdzanie wersji bazy danych (" & lStrMdbFileName & ") ...")
                ' The presence of a table named V55 is the only test of the source version. A
                ' failed check is replaced by a readable message instead of the raw TableExist
                ' result.
                lObjRet = lObjDaoDatabase.TableExist("V55")
                If lObjRet.BResult = False Then lObjRet = New CRet(False, "Wskazany plik nie jest bazą danych programu Księgowość SM/WM 5.5!")
            End If
            If lObjRet.BResult = True Then
                RaiseEvent Status(15, "Przygotowywanie bazy danych ...")
                ' The destination is emptied before anything is written, so the ids recorded by
                ' AddImportItem belong only to this run.
                lObjRet = DeleteData()
            End If
            ' The results of the CreateDefaultValues calls are not checked, so lObjRet still holds
            ' the DeleteData result. Later steps depend on these defaults: the dictionary imports
            ' load a CKraj, ImportDokumentyCzynszowe finds the payment method "Przelew", and
            ' several steps find the document types "Nalicz" and "faktura" by name.
            If lObjRet.BResult = True Then
                RaiseEvent Status(20, "Tworzenie definicji krajów ...")
                lObjBaseDbObject = New CKraj
                lObjBaseDbObject.CreateDefaultValues(mvarDstDb)

                RaiseEvent Status(20, "Tworzenie definicji rodzajów odsetek ...")
                lObjBaseDbObject = New CRodzajOdsetek
                lObjBaseDbObject.CreateDefaultValues(mvarDstDb)

                RaiseEvent Status(22, "Tworzenie definicji typów podatku vat ...")
                lObjBaseDbObject = New CTypVat
                lObjBaseDbObject.CreateDefaultValues(mvarDstDb)

                RaiseEvent Status(23, "Tworzenie definicji sposobów zapłaty ...")
                lObjBaseDbObject = New CSposobZaplaty
                lObjBaseDbObject.CreateDefaultValues(mvarDstDb)

                RaiseEvent Status(25, "Tworzenie definicji dokumentów czynszowych ...")
                lObjBaseDbObject = New CTypDokumentuCzynszowego
                lObjBaseDbObject.CreateDefaultValues(mvarDstDb)

            End If

            If lObjRet.BResult = True Then
                ' Creates the single bank account and maps it under RACHUNEKBANKOWY with OldId 0.
                ' The dictionary imports attach it to every entry they create.
                RaiseEvent Status(28, "Importowanie rachunku bankowego ...")
                lObjRet = ImportRachunkiBankowe(lObjDaoDatabase)
            End If

            If lObjRet.BResult = True Then
                RaiseEvent Status(30, "Importowanie stawek vat ...")
                ' VAT rates must be mapped under STAWKAVAT before the components and the
                ' per-premises components that look them up.
                lObjRet = ImportStawkiVat(lObjDaoDatabase)
            End If

            ' Document registers are needed only by the accounting documents, so this step is
            ' skipped for the off-book kind of ledger.
            If lObjRet.BResult = True And lTypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa Then
                RaiseEvent Status(31, "Importowanie rejestrów dokumentów księgowych ...")
                lObjRet = ImportRejestryDokumentow(lObjDaoDatabase)
            End If

            If lObjRet.BResult = True Then
                RaiseEvent Status(33, "Importowanie rejestrów vat ...")
                lObjRet = ImportRejestryVat(lObjDaoDatabase)
            End If

            If lObjRet.BResult = True Then
                RaiseEvent Status(35, "Importowanie słownika kontrahentów ...")
                lObjRet = ImportSlownikK(lObjDaoDatabase)
            End If

            ' Yes builds one tenant dictionary per source building; No builds a single one. Any
            ' other value leaves lObjRet unchanged and creates no tenant dictionary.
            If lObjRet.BResult = True Then
                RaiseEvent Status(38, "Importowanie słownika lokatorów ...")
                Select Case lSlownikLBudynki
                    Case CApp.YesNo.Yes
                        lObjRet = ImportSlownikLBudynki(lObjDaoDatabase)
                    Case CApp.YesNo.No
                        lObjRet = ImportSlownikL(lObjDaoDatabase)
                End Select
            End If

            ' The single property must exist before ImportBudynki, which looks it up under
            ' NIERUCHOMOSC.
            If lObjRet.BResult = True Then
                RaiseEvent Status(42, "Tworzenie nieruchomości ...")
                lObjRet = ImportNieruchomosci(lObjDaoDatabase)
            End If

            If lObjRet.BResult = True Then
                RaiseEvent Status(44, "Importowanie osiedli ...")
                lObjRet = ImportOsiedla(lObjDaoDatabase)
            End If

            ' Buildings need the OSIEDLE map from ImportOsiedla and the SLOWNIKL map written by
            ' whichever tenant dictionary step ran above.
            If lObjRet.BResult = True Then
                RaiseEvent Status(46, "Importowanie budynków ...")
                lObjRet = ImportBudynki(lObjDaoDatabase, lSlownikLBudynki)
            End If

            ' Premises types are mapped by name, and ImportLokale looks them up under "TYPLOKALU"
            ' followed by the source name.
            If lObjRet.BResult = True Then
                RaiseEvent Status(48, "Importowanie definicji typów lokali ...")
                lObjRet = ImportTypyLokali(lObjDaoDatabase)
            End If

            ' Premises need the BUDYNEK, TYPLOKALU and POZYCJASLOWNIKL maps. lIntRok sets the
            ' start date of each payer assignment.
            If lObjRet.BResult = True Then
                RaiseEvent Status(50, "Importowanie lokali ...")
                lObjRet = ImportLokale(lObjDaoDatabase, lIntRok)
            End If

            ' Units are mapped under JEDNOSTKAMIARY, which the components, per-premises components
            ' and meter types then use.
            If lObjRet.BResult = True Then
                RaiseEvent Status(56, "Importowanie jednostek miar ...")
                lObjRet = ImportJednostkiMiar(lObjDaoDatabase)
            End If

            If lObjRet.BResult = True Then
                RaiseEvent Status(58, "Importowanie definicji składników czynszu ...")
                lObjRet = ImportSkladnikiczynszu(lObjDaoDatabase)
            End If

            ' Per-premises components need LOKAL, JEDNOSTKAMIARY, SKLADNIK and STAWKAVAT to be
            ' mapped already.
            If lObjRet.BResult = True Then
                RaiseEvent Status(60, "Importowanie składników czynszu dla lokali ...")
                lObjRet = ImportSkladnikiDlaLokalu(lObjDaoDatabase)
            End If

            ' The meter chain runs in order: types under TYPMIERNIKA, then meters under MIERNIK,
            ' then meters per premises, which also need LOKAL.
            If lObjRet.BResult = True Then
                RaiseEvent Status(68, "Importowanie definicji typów mierników ...")
                lObjRet = ImportTypyMiernikow(lObjDaoDatabase)
            End If

            If lObjRet.BResult = True Then
                RaiseEvent Status(70, "Importowanie mierników ...")
                lObjRet = ImportMierniki(lObjDaoDatabase)
            End If

            If lObjRet.BResult = True Then
                RaiseEvent Status(75, "Importowanie mierników lokali ...")
                lObjRet = ImportMiernikiLokali(lObjDaoDatabase)
            End If

            ' The chart of accounts comes after the dictionaries and buildings, because
            ' CreateKonto attaches dictionaries and CreateSubkontaSlownikowe walks the buildings.
            ' It writes the KONTO map that the opening balance and the documents read.
            If lObjRet.BResult = True And lTypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa Then
                RaiseEvent Status(82, "Importowanie planu kont ...")
                lObjRet = ImportPlanKont(lObjDaoDatabase, lSlownikLBudynki, lIntRok)
            End If

            ' The opening balance reads the KONTO map, which is why it has to follow
            ' ImportPlanKont.
            If lObjRet.BResult = True And lTypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa Then
                RaiseEvent Status(85, "Przenoszenie bilansu otwarcia ...")
                lObjRet = ImportBo(lObjDaoDatabase, lIntRok, lRozrachunki)
            End If

            ' Documents are copied only when the caller asks for them: rent documents first, then
            ' accounting documents, both limited to lIntRok.
            If lDokumentyKs = CApp.YesNo.Yes Then

                If lObjRet.BResult = True And lTypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa Then
                    RaiseEvent Status(90, "Importowanie dokumentów czynszowych ...")
                    lObjRet = ImportDokumentyCzynszowe(lObjDaoDatabase, lIntRok)
                End If

                If lObjRet.BResult = True And lTypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa Then
                    RaiseEvent Status(95, "Importowanie dokumentów księgowych ...")
                    If lDokumentyKs = CApp.YesNo.Yes Then lObjRet = ImportDokumentyKsiegowe(lObjDaoDatabase, lIntRok)
                End If

            End If

            ' The off-book definitions are created unless the ledger kind is Ksiegi. Their
            ' CreateDefaultValues results are not checked.
            If lObjRet.BResult = True And lTypEwidencji <> CEwidencja.eTypEwidencji.Ksiegi Then
                RaiseEvent Status(91, "Tworzenie definicji typów kont pozaksięgowych ...")
                lObjBaseDbObject = New CTypKontaPoza
                lObjBaseDbObject.CreateDefaultValues(mvarDstDb)

                RaiseEvent Status(94, "Tworzenie definicji kont pozaksięgowych ...")
                lObjBaseDbObject = New CKontoPozaksiegowe
                lObjBaseDbObject.CreateDefaultValues(mvarDstDb)

                RaiseEvent Status(96, "Tworzenie definicji typów dokumentów pozaksięgowych ...")
                lObjBaseDbObject = New CTypDokumentuPozaksiegowego
                lObjBaseDbObject.CreateDefaultValues(mvarDstDb)
            End If

            ' The settlement type definitions are created last, whenever every earlier checked
            ' step succeeded.
            If lObjRet.BResult = True Then
                RaiseEvent Status(99, "Tworzenie definicji typów rozliczeń ...")
                lObjBaseDbObject = New CTypRozliczenia
                lObjBaseDbObject.CreateDefaultValues(mvarDstDb)
            End If

            Finally
            lObjDaoDatabase.Close()
            End Try
        End If
        ' Reached after the Finally has closed the source database, or straight away when setting
        ' up the map table failed.
        Return lObjRet
    End Function

    ''' <summary>
    ''' Turns each row of a source Dziennik table into two AddOrUpdateDekret calls on lObjDekrety.
    ''' Both account numbers are looked up through the KONTO map by their old number. Any exception,
    ''' such as a DBNull amount or a missing account mapping, is caught and returned as a failed
    ''' CRet carrying the exception message.
    ''' </summary>
    Private Function CreateDekretyKs(ByVal lObjDekrety As CDekretyDokumentuCzynszowego, ByVal lObjDataTableDziennik As DataTable, ByVal lStrOpis As String) As CRet
        Dim lObjRet As New CRet
        Dim lObjDataRow As DataRow
        Dim lObjKontoWn As CKonto
        Dim lObjKontoMa As CKonto
        Dim lDecKwotaWn As Decimal
        Dim lDecKwotaMa As Decimal
        Dim lDecKwotaVat As Decimal
        Dim lDecKwotaVat_50 As Decimal
        Dim lObjImportItem As CImportItem

        ' The amounts are also reset inside the loop for each call, so these first assignments
        ' only give them a starting value.
        lDecKwotaWn = 0
        lDecKwotaMa = 0
        lDecKwotaVat = 0
        lDecKwotaVat_50 = 0

        Try
            For Each lObjDataRow In lObjDataTableDziennik.Rows
                lObjKontoWn = Nothing
                lObjKontoMa = Nothing

                ' With eFieldItemName.OldItemName the map item is found by the old account number,
                ' and NewItemName then gives the destination number that FillNrKonta loads.
                lObjImportItem = New CImportItem("KONTO", CStr(lObjDataRow("NrKonta")), CImportItem.eFieldItemName.OldItemName)
                lObjKontoWn = New CKonto(mvarDstDb)
                lObjKontoWn.FillNrKonta(lObjImportItem.NewItemName)
                ' CType to Decimal throws on DBNull, and the Catch below turns that into a failed
                ' result for the whole document.
                lDecKwotaWn = CType(lObjDataRow("Wn"), Decimal)
                lDecKwotaMa = 0
                lDecKwotaVat = 0
                lDecKwotaVat_50 = 0
                ' First call: the debit account alone, with the row's Wn amount in the fourth
                ' argument and the other amounts zero.
                lObjDekrety.AddOrUpdateDekret(lObjKontoWn, Nothing, lDecKwotaWn, lDecKwotaMa, lDecKwotaVat, lDecKwotaVat_50, lStrOpis, Nothing, Nothing)

                ' NrKontaP holds the second account of the entry, and it is resolved the same way
                ' as NrKonta.
                lObjImportItem = New CImportItem("KONTO", CStr(lObjDataRow("NrKontaP")), CImportItem.eFieldItemName.OldItemName)
                lObjKontoMa = New CKonto(mvarDstDb)
                lObjKontoMa.FillNrKonta(lObjImportItem.NewItemName)
                lDecKwotaWn = 0
                lDecKwotaMa = 0
                lDecKwotaVat = 0
                ' The row's Ma value goes into the last of the four amount arguments, and the
                ' other three are zero for this call.
                lDecKwotaVat_50 = CType(lObjDataRow("Ma"), Decimal)
                ' Second call: both accounts are passed, so the entry is keyed by the debit and
                ' credit pair together.
                lObjDekrety.AddOrUpdateDekret(lObjKontoWn, lObjKontoMa, lDecKwotaWn, lDecKwotaMa, lDecKwotaVat, lDecKwotaVat_50, lStrOpis, Nothing, Nothing)
            Next
        Catch ex As Exception
            Return New CRet(False, ex.Message)
        End Try

        ' On success the CRet created at the start is returned unchanged.
        Return lObjRet
    End Function


    ''' <summary>
    ''' Copies the source Dokumenty rows of lIntRok into CDokumentKsiegowy objects. It first makes
    ''' sure a period exists for each month from 0 up to the highest month used. For each row it
    ''' resolves the register and period, builds the entries through CreateDekretyKs, validates,
    ''' saves inside a transaction and posts the document when the source marks it Zaksiegowane.
    ''' </summary>
    Private Function ImportDokumentyKsiegowe(ByVal lObjDaoDatabase As CDaoDatabase, ByVal lIntRok As Short) As CRet
        Dim lObjRet As New CRet
        Dim lObjDokument As CDokumentKsiegowy
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjDataTableDziennik As DataTable
        Dim lObjItemImports As New CImportItem
        Dim lObjRejestr As New CRejestrDokumentow(mvarDstDb)
        Dim lObjOkres As New COkres(mvarDstDb)
        Dim lShtMaxMiesiac As Short
        Dim lIntMiesiac As Integer
        Dim lObjDekretyDokCzyn As CDekretyDokumentuCzynszowego
        Dim lObjScalar As Object
        Dim lObjOkresy As New COkresy(mvarDstDb)

        ' The periods already present are loaded so that only missing year and month pairs are
        ' created below.
        lObjOkresy.FillCollection(False)

        ' The highest month that has documents in the year decides how many periods to create.
        ' When the year has no documents, MAX returns DBNull and the bound becomes 1.
        lObjScalar = lObjDaoDatabase.ExecuteScalar("SELECT MAX(Miesiac) AS MaxMiesiac FROM Dokumenty WHERE (Rok = " & CStr(lIntRok) & ")")
        If IsDBNull(lObjScalar) = True Then
            lShtMaxMiesiac = 1
        Else
            lShtMaxMiesiac = CType(lObjScalar, Integer)
        End If

        ' Month 0 is included. For example, a maximum month of 12 checks 13 periods, 0 to 12, and
        ' saves each one that is missing.
        For lIntMiesiac = 0 To lShtMaxMiesiac
            If IsNothing(lObjOkresy.ItemByRokMiesiac(lIntRok, CShort(lIntMiesiac))) = True Then
                lObjOkres = New COkres(mvarDstDb)
                lObjOkres.Rok = lIntRok
                lObjOkres.Miesiac = CShort(lIntMiesiac)
                lObjOkres.Save()
            End If
        Next
        ' The collection is reloaded after the saves so that ItemByRokMiesiac below also finds the
        ' periods created here.
        lObjOkresy.FillCollection(True)

        ' Rows are sorted by month and then by register, so rows in a row often share a register
        ' and the cached register below is reused.
        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Dokumenty WHERE Rok = " & CStr(lIntRok) & " ORDER BY Rok, Miesiac, DataDokumentu, NrRejestru, NrDokumentu")
        '[OK]:NrDok [OK]:NrRejestru Rok Miesiac [OK]:DataOperacji [OK]:DataDokumentu DataWprowadzenia TerminPlatnosci [OK]:Tresc Zaksiegowane
        For Each lObjDataRow In lObjDataTable.Rows
            lObjDokument = Nothing
            lObjDokument = New CDokumentKsiegowy(mvarDstDb)

            ' The register is cached. lObjItemImports starts as an empty CImportItem and
            ' lObjRejestr as an unsaved register, so the first row always loads one. After that, a
            ' reload happens only when the old register number or the loaded id changes. Comparing
            ' with a DataRow value is a late-bound comparison.
            If lObjItemImports.OldId <> lObjDataRow("NrRejestru") Or lObjItemImports.NewId <> lObjRejestr.Id Then
                lObjItemImports = New CImportItem(CInt(lObjDataRow("NrRejestru")), 0, "REJESTRDOKUMENTOW")
                lObjRejestr = New CRejestrDokumentow(mvarDstDb)
                lObjRejestr.Fill(lObjItemImports.NewId)
            End If
            ' Consecutive documents of the same register share this one CRejestrDokumentow
            ' instance.
            lObjDokument.RejestrDokumentow = lObjRejestr

            lObjDokument.DataDokumentu = CDate(lObjDataRow("DataDokumentu"))
            lObjDokument.DataZdarzenia = CDate(lObjDataRow("DataOperacji"))
            lObjDokument.DataWprowadzenia = CDate(lObjDataRow("DataWprowadzenia"))
            lObjDokument.NrDokumentu = CStr(lObjDataRow("NrDok"))

            ' lObjOkres starts as the blank COkres from its declaration, so the first row always
            ' looks up a period. Later rows reuse it while the year and month stay the same.
            If lObjOkres.Rok <> lObjDataRow("Rok") Or lObjOkres.Miesiac <> lObjDataRow("Miesiac") Then
                lObjOkres = lObjOkresy.ItemByRokMiesiac(CShort(lObjDataRow("Rok")), CShort(lObjDataRow("Miesiac")))
            End If
            lObjDokument.Okres = lObjOkres

            ' CDate throws on a DBNull due date. Nothing in this method catches that exception, so
            ' it passes through StartImport's Finally to the caller.
            lObjDokument.TerminPlatnosci = CDate(lObjDataRow("TerminPlatnosci"))
            lObjDokument.Tresc = CStr(lObjDataRow("Tresc"))
            ' Ordinary documents carry an empty NrKontaBo. Only the opening balance documents set
            ' it to an account number.
            lObjDokument.NrKontaBo = ""

            ' The Dziennik rows of this document are sorted by Id, so the entries are added in
            ' their source order.
            lObjDataTableDziennik = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Dziennik WHERE IdDokumentu = " & lObjDataRow("Id") & " ORDER BY Id")
            ' A fresh collection for each document gathers the entries, which
            ' AppendPozycjeFromDekretyDokCz then copies into the document's positions.
            lObjDekretyDokCzyn = New CDekretyDokumentuCzynszowego
            lObjRet = CreateDekretyKs(lObjDekretyDokCzyn, lObjDataTableDziennik, CStr(lObjDataRow("Tresc")))
            ' A failure while building the entries stops the loop, and that failed CRet is
            ' returned.
            If lObjRet.BResult = False Then Exit For
            lObjDokument.AppendPozycjeFromDekretyDokCz(lObjDekretyDokCzyn)

            ' A document that fails validation is skipped and the loop goes on. Only failed entries,
            ' a failed save or a failed posting stop the import.
            If lObjDokument.Validate(CBaseDbObject.eValidateType.Save).BResult = True Then
                ' Only Save runs inside the transaction. A failed save is rolled back and ends the
                ' import of documents.
                lObjDokument.BeginTrans()
                lObjRet = lObjDokument.Save()
                If lObjRet.BResult = True Then
                    lObjDokument.CommitTrans()
                Else
                    lObjDokument.RollbackTrans()
                    Exit For
                End If

                ' Posting happens after the commit, so a failed posting leaves the document saved
                ' but unposted and stops the loop.
                If lObjRet.BResult And lObjDataRow("Zaksiegowane") = True Then
                    lObjRet = lObjDokument.Zaksieguj()
                    If lObjRet.BResult = False Then Exit For
                End If

            End If

        Next

        ' If the last rows failed validation, lObjRet still holds the result of the last document
        ' that was built or saved.
        Return lObjRet
    End Function

    ''' <summary>
    ''' Copies the source charge documents (tbNaliczenia) of lIntRok into CDokumentCzynszowy
    ''' objects, but only rows whose type id matches the one stored in the source tbConfig. Their
    ''' positions come from tbPozycjeNaliczenia. Positions with a zero gross value are dropped, and
    ''' a document left with no positions is skipped. A source document marked Zaksiegowane has its
    ''' Ksiegi flag set afterwards by a direct UPDATE.
    ''' </summary>
    Private Function ImportDokumentyCzynszowe(ByVal lObjDaoDatabase As CDaoDatabase, ByVal lIntRok As Short) As CRet
        Dim lObjRet As New CRet
        Dim lObjDokument As CDokumentCzynszowy
        Dim lObjPozycja As CPozycjaDokumentuCzynszowego
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjDataTablePozycje As DataTable
        Dim lObjDataRowPozycja As DataRow
        Dim lIntIdTypuNaliczeniaNaliczenie As Integer
        Dim lObjTypNaliczenia As CTypDokumentuCzynszowego
        Dim lObjTypFaktury As CTypDokumentuCzynszowego
        Dim lIntMaxMiesiac As Integer
        Dim lIntMiesiac As Integer
        Dim lObjOkres As COkres
        Dim lObjOkresy As New COkresy(mvarDstDb)
        Dim lObjImportItem As CImportItem
        Dim lObjPlatnik As CPozycjaSlownika
        Dim lObjSposobyZaplaty As CSposobyZaplaty
        Dim lObjTypyDokumentowCzynszowych As New CTypyDokumentowCzynszowych(mvarDstDb)
        Dim lObjScalar As Object
        Dim lObjSposobZaplaty As CSposobZaplaty

        lObjOkresy.FillCollection(False)

        lObjSposobyZaplaty = New CSposobyZaplaty(mvarDstDb)
        lObjSposobyZaplaty.FillCollection(False)

        lObjTypyDokumentowCzynszowych.FillCollection(False)
        ' Both document types come from the defaults created in StartImport. AutoNumer is turned
        ' off on these shared instances before any document uses them, and each document below
        ' takes its number from the source row.
        lObjTypNaliczenia = lObjTypyDokumentowCzynszowych.ItemByName("nalicz")
        lObjTypNaliczenia.AutoNumer = CApp.YesNo.No

        lObjTypFaktury = lObjTypyDokumentowCzynszowych.ItemByName("faktura")
        lObjTypFaktury.AutoNumer = CApp.YesNo.No


        ' Periods are set up the same way as in ImportDokumentyKsiegowe, but from the months found
        ' in tbNaliczenia. No rows for the year gives a bound of 1, so months 0 and 1 are created.
        lObjScalar = lObjDaoDatabase.ExecuteScalar("SELECT MAX(Miesiac) AS MaxMiesiac FROM tbNaliczenia WHERE (Rok = " & CStr(lIntRok) & ")")
        If IsDBNull(lObjScalar) = True Then
            lIntMaxMiesiac = 1
        Else
            lIntMaxMiesiac = CType(lObjScalar, Integer)
        End If
        For lIntMiesiac = 0 To lIntMaxMiesiac
            If IsNothing(lObjOkresy.ItemByRokMiesiac(lIntRok, CShort(lIntMiesiac))) = True Then
                lObjOkres = New COkres(mvarDstDb)
                lObjOkres.Rok = lIntRok
                lObjOkres.Miesiac = CShort(lIntMiesiac)
                lObjOkres.Save()
            End If
        Next
        lObjOkresy.FillCollection(True)


        ' A single value from the source configuration. It is converted implicitly to Integer and
        ' used as the IdTypu filter below.
        lIntIdTypuNaliczeniaNaliczenie = lObjDaoDatabase.ExecuteScalar("SELECT IdTypuNaliczeniaNaliczenie FROM tbConfig")

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbNaliczenia WHERE Rok = " & CStr(lIntRok) & " AND IdTypu = " & lIntIdTypuNaliczeniaNaliczenie & " ORDER BY Rok, Miesiac, NrNaliczenia")
        ' Every imported charge document gets the payment method named "Przelew" from the default
        ' definitions.
        lObjSposobZaplaty = lObjSposobyZaplaty.ItemByName("Przelew")
        '{[OK]:Id, [OK]:IdTypu, [OK]:Miesiac, Rok, Zaksiegowane, [OK]:NrNaliczenia, NrFaktury, [OK]:NrDok, [OK]:NrPlatnika, IdLokalu, DataNaliczenia, TerminPlatnosci}
        For Each lObjDataRow In lObjDataTable.Rows
            lObjDokument = Nothing
            lObjDokument = New CDokumentCzynszowy(mvarDstDb)

            ' A blank or whitespace-only NrFaktury makes the document a charge numbered with
            ' NrDok; otherwise it becomes an invoice numbered with NrFaktury. For example,
            ' NrFaktury "  " trims to "" and the charge type is used.
            If Trim(CStr(lObjDataRow("NrFaktury"))) = "" Then
                lObjDokument.TypDokumentu = lObjTypNaliczenia
                lObjDokument.NrDokumentu = CStr(lObjDataRow("NrDok"))
            Else
                lObjDokument.TypDokumentu = lObjTypFaktury
                lObjDokument.NrDokumentu = CStr(lObjDataRow("NrFaktury"))
            End If

            ' The period comes from lIntRok and the row's month, and it exists because the loop
            ' above created every month up to the maximum.
            lObjDokument.Okres = lObjOkresy.ItemByRokMiesiac(lIntRok, CShort(lObjDataRow("Miesiac")))

            lObjDokument.DataDokumentu = CDate(lObjDataRow("DataNaliczenia"))
            lObjDokument.DataZdarzenia = CDate(lObjDataRow("DataNaliczenia"))
            ' The document covers the whole period, from its first date to its last date.
            lObjDokument.DataOd = lObjDokument.Okres.MinDate
            lObjDokument.DataDo = lObjDokument.Okres.MaxDate

            ' The premises come through the LOKAL map written by ImportLokale.
            lObjImportItem = New CImportItem(CInt(lObjDataRow("IdLokalu")), 0, "LOKAL")
            lObjDokument.Lokal = New CLokal(mvarDstDb)
            lObjDokument.Lokal.Fill(lObjImportItem.NewId)

            ' The payer comes through the POZYCJASLOWNIKL map written by the tenant dictionary
            ' step, and the same entry is used as both payer and owner.
            lObjImportItem = New CImportItem(CInt(lObjDataRow("NrPlatnika")), 0, "POZYCJASLOWNIKAL")
            lObjPlatnik = New CPozycjaSlownika(mvarDstDb)
            lObjPlatnik.Fill(lObjImportItem.NewId)
            lObjDokument.Platnik = lObjPlatnik
            lObjDokument.Wlasciciel = lObjPlatnik

            lObjDokument.SposobZaplaty = lObjSposobZaplaty

            lObjDokument.TerminPlatnosci = CDate(lObjDataRow("TerminPlatnosci"))

            ' The text is "Opłaty " followed by the period name, not any text taken from the
            ' source.
            lObjDokument.Tresc = "Opłaty " & lObjDokument.Okres.Nazwa

            lObjDataTablePozycje = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbPozycjeNaliczenia WHERE IdNaliczenia = " & lObjDataRow("Id") & " ORDER BY Id")
            '[OK]:NrPozNaliczenia [OK]:Jz? [OK]:Jm? [OK]:IdSkladnika [OK]:IdLokalu|IdPlatnika [OK]:Ilosc [OK]:Cena Vat Wartosc
            For Each lObjDataRowPozycja In lObjDataTablePozycje.Rows
                lObjPozycja = Nothing
                lObjPozycja = New CPozycjaDokumentuCzynszowego(lObjDokument)


                ' Cena becomes the net price and Ilosc the quantity. The Vat column holds an old
                ' VAT rate id, which is mapped through STAWKAVAT below.
                lObjPozycja.CenaNetto = CDec(lObjDataRowPozycja("Cena"))
                lObjPozycja.Ilosc = CDec(lObjDataRowPozycja("Ilosc"))

                lObjImportItem = New CImportItem(CInt(lObjDataRowPozycja("Jm")), 0, "JEDNOSTKAMIARY")
                lObjPozycja.Jm = New CJm(mvarDstDb)
                lObjPozycja.Jm.Fill(lObjImportItem.NewId)

                lObjImportItem = New CImportItem(CInt(lObjDataRowPozycja("IdSkladnika")), 0, "SKLADNIK")
                lObjPozycja.Skladnik = New CSkladnik(mvarDstDb)
                lObjPozycja.Skladnik.Fill(lObjImportItem.NewId)

                lObjImportItem = New CImportItem(CInt(lObjDataRowPozycja("Vat")), 0, "STAWKAVAT")
                lObjPozycja.StawkaVat = New CStawkaVat(mvarDstDb)
                lObjPozycja.StawkaVat.Fill(lObjImportItem.NewId)
                ' Only positions whose WrBrutto is not zero are added to the document.
                If CBool(lObjPozycja.WrBrutto = 0) = False Then lObjDokument.Pozycje.Add(lObjPozycja)
            Next

            ' A document that has no positions left is not saved, and the loop goes on without
            ' reporting a failure.
            If lObjDokument.Pozycje.Count > 0 Then
                lObjDokument.BeginTrans()
                lObjRet = lObjDokument.Save()
                If lObjRet.BResult = True Then
                    lObjDokument.CommitTrans()

                    If lObjRet.BResult And lObjDataRow("Zaksiegowane") = True Then
                        ' The flag is written with a direct UPDATE after the commit. Its result is
                        ' kept in lObjRet but does not stop the loop.
                        lObjRet = mvarDstDb.ExecuteNonQuerySqlCommand("UPDATE tbDokumentyCzynszowe SET Ksiegi = " & CStr(CApp.YesNo.Yes) & " WHERE Id = " & CStr(lObjDokument.Id))
                    End If
                Else
                    lObjDokument.RollbackTrans()
                    Exit For
                End If
            End If

        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Creates the opening balance register, then walks every leaf account in the destination. For
    ''' each one it finds the old account number through the KONTO map and builds the opening
    ''' documents, either item by item or as one balance. The first failure is wrapped in a message
    ''' naming both account numbers and returned.
    ''' </summary>
    Private Function ImportBo(ByVal lObjDaoDatabase As CDaoDatabase, ByVal lIntRok As Short, ByVal lRozrachunki As eRozrachunki) As CRet
        Dim lObjRet As New CRet
        Dim lObjDokument As CDokumentKsiegowy
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjImportItem As CImportItem
        Dim lIntIdTypuNaliczeniaNaliczenie As String = ""
        Dim lObjKonto As CKonto
        Dim lObjRejestr As New CRejestrDokumentow(mvarDstDb)

        ' The opening balance register is saved once per run. CreateDokBORzcs and CreateDokBOSaldo
        ' find it later through GetItemByRole(Bo).
        lObjRejestr.Symbol = "BO"
        lObjRejestr.Nazwa = "Bilans otwarcia"
        lObjRejestr.Rola = CRejestrDokumentow.eRole.Bo
        lObjRejestr.Save()

        Dim lObjRejestry As New CRejestryDokumentow(mvarDstDb)
        lObjRejestry.FillCollection(False)

        lIntIdTypuNaliczeniaNaliczenie = Trim(CStr(lObjDaoDatabase.ExecuteScalar("SELECT TOP 1 KontoRozr FROM tbConfig")))

        ' The self join keeps only accounts that no other account names as parent, in other words
        ' the leaves. For example, 201 with a child 201-1 is left out, while 201-1 is kept.
        lObjDataTable = mvarDstDb.GetDataTableBySql("SELECT     * FROM V_KONTA_ALL LEFT OUTER JOIN V_KONTA_ALL V_KONTA_ALL_1 ON V_KONTA_ALL.Id = V_KONTA_ALL_1.IdParent WHERE     (V_KONTA_ALL_1.IdParent IS NULL)")
        '[ ]Lp [ ]Nr [OK]NrKonta Nazwa Rodzaj Podrodzaj Wyksiegowa Sort Nad PLc Nr2 [ ]PK Nr3 ROK NrWSlowniku Nr4 [ ]Slownik Parent Slownik Nr_Dekretacji Kwota NrKontaGrupy
        For Each lObjDataRow In lObjDataTable.Rows
            ' Here the map is searched by the new number, and OldItemName then supplies the number
            ' to use in the source queries.
            lObjImportItem = New CImportItem("KONTO", CStr(lObjDataRow("NrKonta")), CImportItem.eFieldItemName.NewItemName)
            lObjKonto = New CKonto(mvarDstDb)
            lObjKonto.FillNrKonta(lObjImportItem.NewItemName)

            ' Only settlement accounts in Rzcs mode go item by item. In Saldo mode, every account
            ' takes the balance path.
            If lObjKonto.Rozrachunkowe = True And lRozrachunki = eRozrachunki.Rzcs Then
                '!jeśli konto jest rozrachunkowe to:
                '   1. szukaj rzcsów
                '   2. jeśli masz to je przenieś
                '   3. jeśli nie masz to przenieś saldo

                lObjRet = CreateDokBORzcs(lObjImportItem.OldItemName, lObjImportItem.NewItemName, lIntRok, lObjDaoDatabase)
            Else

                ' An empty document object. CreateDokBOSaldo fills it only when the balance is not
                ' zero, and it is saved only when it ended up with positions.
                lObjDokument = New CDokumentKsiegowy
                lObjRet = CreateDokBOSaldo(lObjDokument, lObjImportItem.OldItemName, lObjImportItem.NewItemName, lIntRok, lObjDaoDatabase)

                If lObjRet.BResult = True And lObjDokument.Pozycje.Count > 0 Then
                    lObjRet = lObjDokument.Save()
                End If
            End If

            ' lObjRet(0) is the message held by the failed CRet. GoTo ExitProcedure leaves the
            ' loop, just as Exit For would.
            If lObjRet.BResult = False Then
                lObjRet = New CRet(False, "Nie można utworzyć BO konta (Stare konto:" & lObjImportItem.OldItemName & ", nowe konto:" & lObjImportItem.NewItemName & ") " & lObjRet(0))
                GoTo ExitProcedure
            End If
        Next

ExitProcedure:
        Return lObjRet
    End Function

    ''' <summary>
    ''' Builds opening documents for one settlement account from the source Rzcs table, in three
    ''' passes. Pass one: open TypTran 0 items dated before the first period, one document each.
    ''' Pass two: open TypTran 1 items whose NrDokZrod starts with the literal 'NC 2008' and whose
    ''' Ma is above 0. Pass three: the interest of open TypTran 1 items, added together into one
    ''' interest document. If the three passes transfer nothing, it falls back to CreateDokBOSaldo.
    ''' Any exception becomes a failed CRet.
    ''' </summary>
    Private Function CreateDokBORzcs(ByVal lStrOldNrKonta As String, ByVal lStrNewNrKonta As String, ByVal lRok As Integer, ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjDokument As CDokumentKsiegowy
        Dim lObjPozycja As CPozycjaDokumentu = Nothing
        Dim lObjZapis As CZapisKsiegowy = Nothing
        Dim lObjWnMa As New CWnMa
        Dim lObjDokumentOdsetkowy As CDokumentOdsetkowyKs
        Dim lDecOdsetkiRazem As Decimal = 0
        Dim lDecBoRazem As Decimal = 0
        Dim lObjImportItem As CImportItem
        Dim lObjRejestry As New CRejestryDokumentow(mvarDstDb)
        Dim lObjOkresy As New COkresy(mvarDstDb)

        ' The first item of the period collection supplies the dates and the period of every
        ' document built here.
        lObjRejestry.FillCollection(False)
        lObjOkresy.FillCollection(False)
        Try
            ' The cutoff date is formatted as yyyy-MM-dd inside CDate for the source query, and
            ' quotes in the account number are doubled.
            lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Rzcs WHERE Data < CDate('" & Format(CType(lObjOkresy.FirstItem, COkres).MinDate, "yyyy-MM-dd") & "') AND TypTran = 0 AND Rozliczone = 0 AND NrKonta = '" & Replace(lStrOldNrKonta, "'", "''") & "' ORDER BY Id")
            '[ ]Id [OK]Data [OK]Przekaz DZObrotow [ ]TypZapisu [OK]NrDokZrod Zapisujący [OK]TypTran NrKonta KwotaOdsetek [ ]Zaksiegowane IdDokumentu Rozliczone 
            'Termin Opis IdPozycji IdZapisu Wn Ma [OK]WnRozrN Wyksiegowa IdPozycjiTransakcji IdPozycjiTransakcjiPrzedNadplata CzyLiczycOdsetki
            For Each lObjDataRow In lObjDataTable.Rows
                ' One CWnMa is reused for every row. Both amounts are overwritten before Saldo is
                ' called, so nothing carries over between rows.
                lObjWnMa.KwotaWn = CType(lObjDataRow("Wn"), Decimal)
                lObjWnMa.KwotaMa = CType(lObjDataRow("Ma"), Decimal)

                ' Rows whose netted result is zero on both sides produce no document.
                lObjWnMa = lObjWnMa.Saldo(CWnMa.eStrona.Default)
                If lObjWnMa.KwotaWn <> 0 Or lObjWnMa.KwotaMa <> 0 Then
                    lObjDokument = Nothing
                    lObjDokument = New CDokumentKsiegowy(mvarDstDb)
                    lObjDokument.RejestrDokumentow = lObjRejestry.GetItemByRole(CRejestrDokumentow.eRole.Bo)
                    lObjDokument.DataDokumentu = CType(lObjOkresy.FirstItem, COkres).MinDate
                    lObjDokument.DataZdarzenia = CType(lObjOkresy.FirstItem, COkres).MinDate
                    lObjDokument.DataWprowadzenia = CType(lObjOkresy.FirstItem, COkres).MinDate

                    ' Each open item becomes its own document, which keeps the item's NrDok and
                    ' due date.
                    lObjDokument.NrDokumentu = CStr(lObjDataRow("NrDok"))

                    lObjDokument.Okres = CType(lObjOkresy.FirstItem, COkres)

                    lObjDokument.TerminPlatnosci = CDate(lObjDataRow("TerminPlatnosci"))
                    lObjDokument.Tresc = "Bilans otwarcia konta: " & lStrNewNrKonta
                    ' NrKontaBo marks the document as the opening balance of this account.
                    lObjDokument.NrKontaBo = lStrNewNrKonta

                    lObjPozycja = Nothing
                    lObjPozycja = New CPozycjaDokumentu(lObjDokument)
                    lObjPozycja.Opis = lObjDokument.NrDokumentu

                    lObjZapis = Nothing
                    lObjZapis = New CZapisKsiegowy(lObjPozycja)
                    lObjZapis.Konto = New CKonto(mvarDstDb)
                    CType(lObjZapis.Konto, CKonto).FillNrKonta(lStrNewNrKonta)
                    lObjZapis.KwotaWn = lObjWnMa.KwotaWn
                    lObjZapis.KwotaMa = lObjWnMa.KwotaMa

                    ' The running total only decides whether the fallback runs at the end. For
                    ' example, items netting to Wn 70 and Ma 40 bring it to 110.
                    lDecBoRazem = lDecBoRazem + (lObjWnMa.KwotaWn + lObjWnMa.KwotaMa)

                    lObjPozycja.Zapisy.Add(lObjZapis)

                    lObjDokument.Pozycje.Add(lObjPozycja)

                    lObjRet = lObjDokument.Save()
                    ' The first failed save ends the pass, and the check after the loop returns it
                    ' without running the later passes.
                    If lObjRet.BResult = False Then Exit For
                End If
            Next
            If lObjRet.BResult = False Then Return lObjRet

            ' Second pass: the first seven characters of NrDokZrod must equal the literal prefix.
            ' Only Ma above 0 produces a document, and the row's Wn is ignored.
            lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Rzcs WHERE Left(NrDokZrod, 7) = 'NC 2008' AND TypTran = 1 AND Rozliczone = 0 AND NrKonta = '" & Replace(lStrOldNrKonta, "'", "''") & "' ORDER BY Id")
            For Each lObjDataRow In lObjDataTable.Rows
                lObjWnMa.KwotaWn = CType(lObjDataRow("Wn"), Decimal)
                lObjWnMa.KwotaMa = CType(lObjDataRow("Ma"), Decimal)

                If lObjWnMa.KwotaMa > 0 Then

                    lObjDokument = Nothing
                    lObjDokument = New CDokumentKsiegowy(mvarDstDb)
                    lObjDokument.RejestrDokumentow = lObjRejestry.GetItemByRole(CRejestrDokumentow.eRole.Bo)
                    lObjDokument.DataDokumentu = CType(lObjOkresy.FirstItem, COkres).MinDate
                    lObjDokument.DataZdarzenia = CType(lObjOkresy.FirstItem, COkres).MinDate
                    lObjDokument.DataWprowadzenia = CType(lObjOkresy.FirstItem, COkres).MinDate

                    lObjDokument.NrDokumentu = CStr(lObjDataRow("NrDok"))

                    lObjDokument.Okres = CType(lObjOkresy.FirstItem, COkres)

                    lObjDokument.TerminPlatnosci = CDate(lObjDataRow("TerminPlatnosci"))
                    lObjDokument.Tresc = "Bilans otwarcia konta: " & lStrNewNrKonta
                    lObjDokument.NrKontaBo = lStrNewNrKonta

                    lObjPozycja = Nothing
                    lObjPozycja = New CPozycjaDokumentu(lObjDokument)
                    lObjPozycja.Opis = lObjDokument.NrDokumentu

                    lObjZapis = Nothing
                    lObjZapis = New CZapisKsiegowy(lObjPozycja)
                    lObjZapis.Konto = New CKonto(mvarDstDb)
                    CType(lObjZapis.Konto, CKonto).FillNrKonta(lStrNewNrKonta)
                    ' These documents carry a credit amount only.
                    lObjZapis.KwotaWn = 0
                    lObjZapis.KwotaMa = lObjWnMa.KwotaMa

                    lDecBoRazem = lDecBoRazem + lObjWnMa.KwotaMa

                    lObjPozycja.Zapisy.Add(lObjZapis)

                    lObjDokument.Pozycje.Add(lObjPozycja)

                    lObjRet = lObjDokument.Save()
                    If lObjRet.BResult = False Then Exit For
                End If
            Next
            If lObjRet.BResult = False Then Return lObjRet

            ' Third pass: open TypTran 1 items that have interest switched on and a positive
            ' KwotaOdsetek.
            lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Rzcs WHERE TypTran = 1 AND Rozliczone = 0 AND CzyLiczycOdsetki = 1 AND KwotaOdsetek > 0 AND NrKonta = '" & Replace(lStrOldNrKonta, "'", "''") & "' ORDER BY Id")
            lDecOdsetkiRazem = 0
            For Each lObjDataRow In lObjDataTable.Rows
                ' Late-bound addition of the row values. For example, 12.50 and 7.50 give one
                ' interest document for 20.00.
                lDecOdsetkiRazem = lDecOdsetkiRazem + lObjDataRow("KwotaOdsetek")
            Next

            If lDecOdsetkiRazem > 0 Then

                lObjDokumentOdsetkowy = Nothing
                lObjDokumentOdsetkowy = New CDokumentOdsetkowyKs(mvarDstDb)
                lObjDokumentOdsetkowy.DataDokumentu = CType(lObjOkresy.FirstItem, COkres).MinDate
                lObjDokumentOdsetkowy.DataZdarzenia = CType(lObjOkresy.FirstItem, COkres).MinDate
                lObjDokumentOdsetkowy.Konto = New CKonto(lStrNewNrKonta, "")
                lObjDokumentOdsetkowy.Kwota = lDecOdsetkiRazem
                ' Unlike the dates, which come from the first period, the period here is month 1
                ' of the year in the current user's configured period.
                lObjDokumentOdsetkowy.Okres = lObjOkresy.ItemByRokMiesiac(mvarDstDb.CurrentUser.Config.Okres.Rok, 1)
                lObjDokumentOdsetkowy.Tresc = "Odsetki naliczone przed " & Format(lObjDokumentOdsetkowy.DataZdarzenia, "yyyy-MM-dd")
                lDecBoRazem = lDecBoRazem + lDecOdsetkiRazem
                lObjRet = lObjDokumentOdsetkowy.Save
                If lObjRet.BResult = False Then
                    ' A failed save is thrown, then caught below and returned as a failed CRet
                    ' with the same message.
                    Throw New Exception(lObjRet(0))
                End If
            End If

            ' Nothing was transferred by the three passes, so the account falls back to its yearly
            ' opening balance. For example, an account with no open items and no interest gets its
            ' balance from ObrotyRoczne.
            If lDecBoRazem = 0 Then
                lObjDokument = New CDokumentKsiegowy(mvarDstDb)
                lObjRet = CreateDokBOSaldo(lObjDokument, lStrOldNrKonta, lStrNewNrKonta, lRok, lObjDaoDatabase)
                If lObjRet.BResult = True And lObjDokument.Pozycje.Count > 0 Then
                    lObjRet = lObjDokument.Save()
                End If

            End If

        Catch ex As Exception
            Return New CRet(False, ex.Message)
        Finally
            ' The Finally clears the local references whether the method returns normally or
            ' through the Catch.
            lObjPozycja = Nothing
            lObjZapis = Nothing
        End Try

        Return lObjRet
    End Function

    ''' <summary>
    ''' Adds up BoWn and BoMa from ObrotyRoczne for the year and the old account, nets them with
    ''' Saldo, and when the result is not zero fills the given document with one position holding
    ''' one entry on the new account. It does not save: the callers save only when Pozycje.Count is
    ''' above zero. Exceptions while filling become a failed CRet.
    ''' </summary>
    Private Function CreateDokBOSaldo(ByVal lObjDokumentKsiegowy As CDokumentKsiegowy, ByVal lStrOldNrKonta As String, ByVal lStrNewNrKonta As String, ByVal lRok As Integer, ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjPozycja As CPozycjaDokumentu = Nothing
        Dim lObjZapis As CZapisKsiegowy = Nothing
        Dim lObjWnMa As New CWnMa
        Dim lIntKwota As Decimal = 0
        Dim lObjImportItem As CImportItem
        Dim lObjRejestry As CRejestryDokumentow
        Dim lObjOkresy As COkresy

        ' IIF(IsNull(SUM...)) turns "no matching rows" into 0, so CDec always receives a number.
        lIntKwota = CDec(lObjDaoDatabase.ExecuteScalar("SELECT IIF(IsNull(SUM(BoWn)), 0, SUM(BoWn)) AS Kwota FROM ObrotyRoczne WHERE Rok = " & CStr(lRok) & " AND NrKonta = '" & Replace(lStrOldNrKonta, "'", "''") & "'"))
        ' Both sums are added onto a new CWnMa whose amounts start at zero, before netting.
        lObjWnMa.KwotaWn += lIntKwota
        lIntKwota = CDec(lObjDaoDatabase.ExecuteScalar("SELECT IIF(IsNull(SUM(BoMa)), 0, SUM(BoMa)) AS Kwota FROM ObrotyRoczne WHERE Rok = " & CStr(lRok) & " AND NrKonta = '" & Replace(lStrOldNrKonta, "'", "''") & "'"))
        lObjWnMa.KwotaMa += lIntKwota

        lObjWnMa = lObjWnMa.Saldo(CWnMa.eStrona.Default)
        ' The registers and periods are loaded again on each call, which means once per leaf
        ' account.
        lObjRejestry = New CRejestryDokumentow(mvarDstDb)
        lObjRejestry.FillCollection(False)
        lObjOkresy = New COkresy(mvarDstDb)
        lObjOkresy.FillCollection(False)

        Try
            If lObjWnMa.KwotaWn <> 0 Or lObjWnMa.KwotaMa <> 0 Then
                lObjDokumentKsiegowy.RejestrDokumentow = lObjRejestry.GetItemByRole(CRejestrDokumentow.eRole.Bo)
                lObjDokumentKsiegowy.DataDokumentu = CType(lObjOkresy.FirstItem, COkres).MinDate
                lObjDokumentKsiegowy.DataZdarzenia = CType(lObjOkresy.FirstItem, COkres).MinDate
                lObjDokumentKsiegowy.DataWprowadzenia = CType(lObjOkresy.FirstItem, COkres).MinDate
                ' The document number is "BO " followed by the year, and the due date below is the
                ' first date of the first period.
                lObjDokumentKsiegowy.NrDokumentu = "BO " & CStr(lRok)
                lObjDokumentKsiegowy.Okres = CType(lObjOkresy.FirstItem, COkres)
                lObjDokumentKsiegowy.TerminPlatnosci = CType(lObjOkresy.FirstItem, COkres).MinDate
                lObjDokumentKsiegowy.Tresc = "Bilans otwarcia konta: " & lStrNewNrKonta
                lObjDokumentKsiegowy.NrKontaBo = lStrNewNrKonta

                lObjPozycja = New CPozycjaDokumentu(lObjDokumentKsiegowy)
                lObjPozycja.Opis = lObjDokumentKsiegowy.NrDokumentu

                lObjZapis = New CZapisKsiegowy(lObjPozycja)
                lObjZapis.Konto = New CKonto(lStrNewNrKonta, "")
                lObjZapis.KwotaWn = lObjWnMa.KwotaWn
                lObjZapis.KwotaMa = lObjWnMa.KwotaMa

                lObjPozycja.Zapisy.Add(lObjZapis)

                lObjDokumentKsiegowy.Pozycje.Add(lObjPozycja)
            End If

        Catch ex As Exception
            Return New CRet(False, ex.Message)
        Finally
            lObjPozycja = Nothing
            lObjZapis = Nothing
        End Try

        Return lObjRet
    End Function


    ''' <summary>
    ''' Selects the top-level accounts of the year: Nr above 0, a NrKonta exactly three characters
    ''' long, and Rodzaj and Podrodzaj equal to 'S'. Each one is passed to CreateKonto with no
    ''' parent, which builds its whole subtree. The first failure stops the loop and is returned.
    ''' </summary>
    Private Function ImportPlanKont(ByVal lObjDaoDatabase As CDaoDatabase, ByVal lSlownikLBudynki As CApp.YesNo, ByVal lIntRok As Short) As CRet
        Dim lObjRet As New CRet
        Dim lObjKonto As CKonto
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lIntIdTypuNaliczeniaNaliczenie As String = ""

        ' lIntRok is joined into the SQL by implicit conversion to text.
        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Konta WHERE CInt(Nr) > 0 AND Len(NrKonta) = 3 AND Rok = " & lIntRok & " AND Rodzaj = 'S' AND Podrodzaj = 'S' ")
        '[OK]Lp [OK]Nr [OK]NrKonta [OK]Nazwa [OK]Rodzaj [OK]Podrodzaj [OK]Wyksiegowa [OK]Sort NrKontaNad PLc Nr2 [OK]PK Nr3 ROK [OK]NrWSlowniku Nr4 Slownik
        For Each lObjDataRow In lObjDataTable.Rows
            lObjRet = CreateKonto(Nothing, CStr(lObjDataRow("NrKonta")), lIntRok, lObjDaoDatabase, lSlownikLBudynki)
            If lObjRet.BResult = False Then
                Exit For
            End If
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Reads the source Konta row for one account number, creates the destination account under
    ''' lObjParent, and sets its dictionary and settlement flags from the Slownik column. It then
    ''' saves the account and maps the old number to the new NrKonta under KONTO. Afterwards it
    ''' either maps dictionary sub-accounts without creating them, builds per-building sub-accounts,
    ''' or calls itself for ordinary children.
    ''' </summary>
    Private Function CreateKonto(ByVal lObjParent As CKonto, ByVal lStrNrKonta As String, ByVal lIntRok As Integer, ByVal lObjDaoDatabase As CDaoDatabase, ByVal lSlownikLBudynki As CApp.YesNo) As CRet
        Dim lObjRet As New CRet
        Dim lObjKonto As CKonto
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjDataTableSub As DataTable
        Dim lObjDataRowSub As DataRow
        Dim lIntNrWSlowniku As Integer = 0
        Dim lObjBudynki As New CBudynkiAll(mvarDstDb)
        Dim lObjSlowniki As New CSlowniki(mvarDstDb)
        Dim lObjRodzajeOdsetek As New CRodzajeOdsetek(mvarDstDb)
        Dim lObjImportItem As CImportItem
        Dim lDecWn As Decimal
        Dim lDecMa As Decimal

        ' The buildings, dictionaries and interest types are loaded again on every call, recursive
        ' calls included.
        lObjBudynki.FillCollection(True)
        lObjSlowniki.FillCollection(False)
        lObjRodzajeOdsetek.FillCollection(False)

        ' Rows(0) throws when the year has no such account. Nothing here catches it, so the
        ' exception goes up through ImportPlanKont.
        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Konta WHERE Rok = " & lIntRok & " AND NrKonta = '" & Replace(lStrNrKonta, "'", "''") & "' ")
        '[OK]Lp [OK]Nr [OK]NrKonta [OK]Nazwa [OK]Rodzaj [OK]Podrodzaj [ ]Wyksiegowa [OK]Sort NrKontaNad PLc Nr2 [OK]PK Nr3 ROK [OK]NrWSlowniku Nr4 Slownik
        lObjDataRow = lObjDataTable.Rows(0)
        lObjKonto = Nothing
        lObjKonto = New CKonto(mvarDstDb)
        lObjKonto.Parent = lObjParent
        lObjKonto.Nazwa = CStr(lObjDataRow("Nazwa"))
        lObjKonto.Nr = CInt(lObjDataRow("Nr"))
        lObjKonto.Opis = ""
        ' Slownik 1 attaches a contractor dictionary and the account is not a settlement account.
        ' Slownik 2 attaches the owner dictionary, or none when per-building dictionaries are in
        ' use.
        Select Case CInt(lObjDataRow("Slownik"))
            Case 1
                lObjKonto.Slownik = lObjSlowniki.GetAnySlownik(CSlownik.eTypSlownika.Kontrahenci)
                lObjKonto.Rozrachunkowe = False
                lObjKonto.RodzajOdsetek = Nothing
            Case 2
                ' With one building or none, the per-building option has no effect and the account
                ' gets the shared owner dictionary.
                If lObjBudynki.Count > 1 Then
                    If lSlownikLBudynki = CApp.YesNo.Yes Then
                        lObjKonto.Slownik = Nothing
                        lObjKonto.Rozrachunkowe = False
                        lObjKonto.RodzajOdsetek = Nothing
                    Else
                        lObjKonto.Slownik = lObjSlowniki.GetAnySlownik(CSlownik.eTypSlownika.Wlasciciele)
                        ' Dictionary accounts whose old number starts with "2" become settlement
                        ' accounts using the first interest type. For example, 201 is a settlement
                        ' account and 301 is not.
                        If Left(CStr(lObjDataRow("NrKonta")), 1) = "2" Then
                            lObjKonto.Rozrachunkowe = True
                            lObjKonto.RodzajOdsetek = lObjRodzajeOdsetek.FirstItem
                        Else
                            lObjKonto.Rozrachunkowe = False
                            lObjKonto.RodzajOdsetek = Nothing
                        End If
                    End If
                Else
                    lObjKonto.Slownik = lObjSlowniki.GetAnySlownik(CSlownik.eTypSlownika.Wlasciciele)
                    If Left(CStr(lObjDataRow("NrKonta")), 1) = "2" Then
                        lObjKonto.Rozrachunkowe = True
                        lObjKonto.RodzajOdsetek = lObjRodzajeOdsetek.FirstItem
                    Else
                        lObjKonto.Rozrachunkowe = False
                        lObjKonto.RodzajOdsetek = Nothing
                    End If
                End If

            Case Else
                lObjKonto.Slownik = Nothing
                lObjKonto.Rozrachunkowe = False
                lObjKonto.RodzajOdsetek = Nothing
        End Select

        ' A failed save returns at once, with no map row and no children.
        lObjRet = lObjKonto.Save()
        If lObjRet.BResult = True Then
            ' This row, with OldId 0 and both numbers filled in, is what the KONTO lookups in
            ' CreateDekretyKs and ImportBo find.
            AddImportItem(0, lObjKonto.Id, "KONTO", CStr(lObjDataRow("NrKonta")), lObjKonto.NrKonta)


            Select Case CInt(lObjDataRow("Slownik"))
                Case 1
                    ' Children with NrWSlowniku above 0 are dictionary entries. Here they are only
                    ' mapped, not created as destination accounts.
                    lObjDataTableSub = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Konta WHERE CInt(Nr) > 0 AND Rok = " & lIntRok & " AND NrKontaNad = '" & Replace(lStrNrKonta, "'", "''") & "' AND NrWSlowniku > 0 ORDER BY NrWSlowniku")
                    ' Gaps are filled. For example, with the counter at 1 and a child "2010003"
                    ' with NrWSlowniku 3, "2010001" maps to new-1 and "2010002" maps to new-2,
                    ' then the child itself maps to new-3.
                    lIntNrWSlowniku = 1
                    For Each lObjDataRowSub In lObjDataTableSub.Rows
                        ' Late-bound numeric comparison between the counter and the row value.
                        While CObj(lIntNrWSlowniku) < CObj(lObjDataRowSub("NrWSlowniku"))
                            AddImportItem(0, 0, "KONTO", Left(CStr(lObjDataRowSub("NrKonta")), Len(lObjDataRowSub("NrKonta")) - 4) & Format(lIntNrWSlowniku, "0000"), lObjKonto.NrKonta & "-" & Trim(CStr(lIntNrWSlowniku)))
                            lIntNrWSlowniku = lIntNrWSlowniku + 1
                        End While
                        AddImportItem(0, 0, "KONTO", CStr(lObjDataRowSub("NrKonta")), lObjKonto.NrKonta & "-" & lObjDataRowSub("NrWSlowniku"))
                        lIntNrWSlowniku = lIntNrWSlowniku + 1
                    Next
                Case 2
                    If lObjBudynki.Count > 1 Then
                        If lSlownikLBudynki = CApp.YesNo.Yes Then
                            ' Several buildings with per-building dictionaries: one sub-account
                            ' per building is created instead of mapping source children.
                            lObjRet = CreateSubkontaSlownikowe(lObjKonto, CStr(lObjDataRow("NrKonta")), lObjDaoDatabase)
                        Else
                            ' The same gap-filling mapping as in the Slownik 1 case, applied to
                            ' the owner dictionary's sub-accounts.
                            lObjDataTableSub = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Konta WHERE CInt(Nr) > 0 AND Rok = " & lIntRok & " AND NrKontaNad = '" & Replace(lStrNrKonta, "'", "''") & "' AND NrWSlowniku > 0 ORDER BY NrWSlowniku")
                            lIntNrWSlowniku = 1
                            For Each lObjDataRowSub In lObjDataTableSub.Rows
                                While CObj(lIntNrWSlowniku) < CObj(lObjDataRowSub("NrWSlowniku"))
                                    AddImportItem(0, 0, "KONTO", Left(CStr(lObjDataRowSub("NrKonta")), Len(lObjDataRowSub("NrKonta")) - 4) & Format(lIntNrWSlowniku, "0000"), lObjKonto.NrKonta & "-" & Trim(CStr(lIntNrWSlowniku)))
                                    lIntNrWSlowniku = lIntNrWSlowniku + 1
                                End While
                                AddImportItem(0, 0, "KONTO", CStr(lObjDataRowSub("NrKonta")), lObjKonto.NrKonta & "-" & lObjDataRowSub("NrWSlowniku"))
                                lIntNrWSlowniku = lIntNrWSlowniku + 1
                            Next
                        End If
                    Else
                        ' With one building or none, the shared owner dictionary is used, and its
                        ' sub-accounts are mapped the same way.
                        lObjDataTableSub = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Konta WHERE CInt(Nr) > 0 AND Rok = " & lIntRok & " AND NrKontaNad = '" & Replace(lStrNrKonta, "'", "''") & "' AND NrWSlowniku > 0  ORDER BY NrWSlowniku")
                        lIntNrWSlowniku = 1
                        For Each lObjDataRowSub In lObjDataTableSub.Rows
                            While CObj(lIntNrWSlowniku) < CObj(lObjDataRowSub("NrWSlowniku"))
                                AddImportItem(0, 0, "KONTO", Left(CStr(lObjDataRowSub("NrKonta")), Len(lObjDataRowSub("NrKonta")) - 4) & Format(lIntNrWSlowniku, "0000"), lObjKonto.NrKonta & "-" & Trim(CStr(lIntNrWSlowniku)))
                                lIntNrWSlowniku = lIntNrWSlowniku + 1
                            End While
                            AddImportItem(0, 0, "KONTO", CStr(lObjDataRowSub("NrKonta")), lObjKonto.NrKonta & "-" & lObjDataRowSub("NrWSlowniku"))
                            lIntNrWSlowniku = lIntNrWSlowniku + 1
                        Next
                    End If
                Case Else
                    ' Ordinary children (NrWSlowniku = 0) are created recursively with this
                    ' account as their parent. The first failure stops the loop and goes back up
                    ' the recursion.
                    lObjDataTableSub = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Konta WHERE CInt(Nr) > 0 AND Rok = " & lIntRok & " AND NrKontaNad = '" & Replace(lStrNrKonta, "'", "''") & "' AND NrWSlowniku = 0")
                    For Each lObjDataRowSub In lObjDataTableSub.Rows
                        lObjRet = CreateKonto(lObjKonto, CStr(lObjDataRowSub("NrKonta")), lIntRok, lObjDaoDatabase, lSlownikLBudynki)
                        If lObjRet.BResult = False Then
                            Exit For
                        End If
                    Next

            End Select

        End If

        ' In the dictionary cases the AddImportItem results are ignored, so lObjRet is the Save
        ' result or the CreateSubkontaSlownikowe result.
        Return lObjRet
    End Function

    ''' <summary>
    ''' For each building, creates one sub-account under lObjParentKonto, numbered 1, 2, 3 and so
    ''' on, named after the building and tied to its dictionary. It then maps every old dictionary
    ''' sub-account number to the destination account number of the matching entry. The first failed
    ''' save stops the loop.
    ''' </summary>
    Private Function CreateSubkontaSlownikowe(ByVal lObjParentKonto As CKonto, ByVal lStrOldNrKonta As String, ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjBudynek As CBudynek
        Dim lObjKonto As CKonto
        ' The number goes up only after a building's sub-account and its mappings are done, so the
        ' numbers follow the order of the building collection.
        Dim lIntNr As Integer = 1
        Dim lObjBudynki As New CBudynkiAll(mvarDstDb)
        Dim lObjRodzajeOdsetek As New CRodzajeOdsetek(mvarDstDb)
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjImportItem As CImportItem
        Dim lIntIdPozycji As Integer

        lObjBudynki.FillCollection(False)
        lObjRodzajeOdsetek.FillCollection(False)

        For Each lObjBudynek In lObjBudynki
            lObjKonto = Nothing
            lObjKonto = New CKonto(mvarDstDb)
            lObjKonto.Parent = lObjParentKonto
            lObjKonto.Nazwa = lObjBudynek.Nazwa
            lObjKonto.Nr = lIntNr
            lObjKonto.Opis = ""
            lObjKonto.Slownik = lObjBudynek.Slownik
            ' As in CreateKonto, an old number starting with "2" makes the sub-account a
            ' settlement account.
            If Left(lStrOldNrKonta, 1) = "2" Then
                lObjKonto.Rozrachunkowe = True
                lObjKonto.RodzajOdsetek = lObjRodzajeOdsetek.FirstItem
            Else
                lObjKonto.Rozrachunkowe = False
                lObjKonto.RodzajOdsetek = Nothing
            End If

            lObjRet = lObjKonto.Save()
            If lObjRet.BResult = False Then
                Exit For
            End If

            ' One row for each entry of the building's dictionary under the new account, sorted by
            ' NrWSlowniku.
            lObjDataTable = mvarDstDb.GetDataTableBySql("SELECT * FROM V_KONTA_ALL WHERE Id = " & lObjKonto.Id & " AND IdSlownika = " & lObjKonto.Slownik.Id & " AND IdPozycjiSlownika > 0 ORDER BY NrWSlowniku")
            For Each lObjDataRow In lObjDataTable.Rows
                lIntIdPozycji = CInt(lObjDataRow("IdPozycjiSlownika"))
                ' The item is built from the new entry id, and its OldId, the source contractor
                ' number, is used for the old account number.
                lObjImportItem = New CImportItem(0, lIntIdPozycji, "POZYCJASLOWNIKAL")
                ' The old key is the old account number, a dash, and the old id padded to four
                ' digits. For example, "202" with old id 17 gives "202-0017".
                AddImportItem(0, 0, "KONTO", lStrOldNrKonta & "-" & Format(lObjImportItem.OldId, "0000"), CStr(lObjDataRow("NrKonta")))
            Next

            lIntNr = lIntNr + 1
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Copies the source tbMiernikiLokali rows, attaching each meter to its premises through LOKAL
    ''' and to its meter through MIERNIK.
    ''' </summary>
    Private Function ImportMiernikiLokali(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjMiernikLokalu As CMiernikLokalu
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjImportItems As CImportItem

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbMiernikiLokali ")
        '[ ]Id [OK]Aktywny [OK]Wskaznik [OK]IdMiernika [OK]IdLokalu
        For Each lObjDataRow In lObjDataTable.Rows
            lObjMiernikLokalu = Nothing
            lObjMiernikLokalu = New CMiernikLokalu(mvarDstDb)

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdLokalu")), 0, "LOKAL")
            lObjMiernikLokalu.Parent = New CLokal(mvarDstDb)
            lObjMiernikLokalu.Parent.Fill(lObjImportItems.NewId)

            ' The source flag is read with CBool and turned into Yes or No.
            lObjMiernikLokalu.Aktywny = CType(IIf(CBool(lObjDataRow("Aktywny")) = True, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdMiernika")), 0, "MIERNIK")
            lObjMiernikLokalu.Miernik = New CMiernik(mvarDstDb)
            lObjMiernikLokalu.Miernik.Fill(lObjImportItems.NewId)

            lObjMiernikLokalu.Wskaznik = CDec(lObjDataRow("Wskaznik"))

            ' A failed save ends the loop, and its result reaches the caller.
            lObjRet = lObjMiernikLokalu.Save()
            If lObjRet.BResult = True Then
                AddImportItem(CInt(lObjDataRow("Id")), lObjMiernikLokalu.Id, "MIERNIKLOKALU", "", "")
            End If
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function


    ''' <summary>
    ''' Copies the source meters. The number is taken from Nazwa, the type comes through
    ''' TYPMIERNIKA, and the starting reading comes from GetStanMiernika. Opis and OdbiorcaID are
    ''' not copied.
    ''' </summary>
    Private Function ImportMierniki(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjMiernik As CMiernik
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjImportItems As CImportItem
        Dim lDecStanLiczniaPoczatkowy As Decimal

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbMierniki ")
        '[OK]Id [OK]Nazwa Opis [OK]IdTypuMiernika OdbiorcaID
        For Each lObjDataRow In lObjDataTable.Rows
            lObjMiernik = Nothing
            lObjMiernik = New CMiernik(mvarDstDb)
            lObjMiernik.NrMiernika = CStr(lObjDataRow("Nazwa"))

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdTypuMiernika")), 0, "TYPMIERNIKA")
            lObjMiernik.TypMiernika = New CTypMiernika(mvarDstDb)
            lObjMiernik.TypMiernika.Fill(lObjImportItems.NewId)

            ' The starting reading is the source's StanPoczatkowy plus the sum of all its recorded
            ' readings.
            lObjMiernik.StanPoczatkowy.StanAktualny = GetStanMiernika(lObjDaoDatabase, CInt(lObjDataRow("Id")))


            lObjRet = lObjMiernik.Save()
            If lObjRet.BResult = True Then
                AddImportItem(CInt(lObjDataRow("Id")), lObjMiernik.Id, "MIERNIK", "", "")
            End If
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Each query has its own Try, so a failure or a DBNull leaves that part at 0 without failing
    ''' the import. For example, StanPoczatkowy 100 with readings of 20 and 30 gives 150, and with
    ''' no readings SUM is DBNull and the result is 100.
    ''' </summary>
    Private Function GetStanMiernika(ByVal lObjDaoDatabase As CDaoDatabase, ByVal IdMiernika As Integer) As Decimal
        Dim lDecStanLiczniaPoczatkowy As Decimal = 0
        Dim lDecStanPoczatkowy As Decimal = 0
        Dim lDecStart As Decimal = 0

        Try
            lDecStanPoczatkowy = CDec(lObjDaoDatabase.ExecuteScalar("SELECT StanPoczatkowy FROM tbMierniki WHERE (Id = " & IdMiernika & ")"))
        Catch ex As Exception
        End Try
        Try
            lDecStart = CDec(lObjDaoDatabase.ExecuteScalar("SELECT SUM(Ilosc) AS Ilosc FROM tbWskazaniaMiernikow WHERE (IdMiernika = " & IdMiernika & ")"))
        Catch ex As Exception
        End Try

        lDecStanLiczniaPoczatkowy = lDecStanPoczatkowy + lDecStart

        Return lDecStanLiczniaPoczatkowy
    End Function

    ''' <summary>
    ''' Copies the meter types, mapping their unit and turning the source codes into destination
    ''' enum values.
    ''' </summary>
    Private Function ImportTypyMiernikow(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjTypMiernika As CTypMiernika
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjImportItems As CImportItem
        Dim lObjJednostkiMiar As New CJednostkiMiar(mvarDstDb)

        lObjJednostkiMiar.FillCollection(False)

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbTypyMiernikow ")
        '[OK]Id [OK]Nazwa [OK]IdJm [ ]Odsetki [OK]RodzajPomiaru [OK]StanPoprzedni TypZapisu [OK]Symbol
        For Each lObjDataRow In lObjDataTable.Rows
            lObjTypMiernika = Nothing
            lObjTypMiernika = New CTypMiernika(mvarDstDb)

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdJm")), 0, "JEDNOSTKAMIARY")
            ' An unmapped unit yields NewId 0, and the type then falls back to the first unit in
            ' the destination.
            If lObjImportItems.NewId > 0 Then
                lObjTypMiernika.Jm = New CJm(mvarDstDb)
                lObjTypMiernika.Jm.Fill(lObjImportItems.NewId)
            Else
                lObjTypMiernika.Jm = lObjJednostkiMiar.FirstItem
            End If
            lObjTypMiernika.Nazwa = CStr(lObjDataRow("Nazwa"))
            ' RodzajPomiaru 1 becomes Zuzycie, and any other value becomes Udzial.
            lObjTypMiernika.RodzajPomiaru = CType(IIf(lObjDataRow("RodzajPomiaru") = 1, CTypMiernika.eRodzajPomiaru.Zuzycie, CTypMiernika.eRodzajPomiaru.Udzial), CTypMiernika.eRodzajPomiaru)
            lObjTypMiernika.StanPoprzedni = CType(IIf(CBool(lObjDataRow("StanPoprzedni")) = True, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
            lObjTypMiernika.Symbol = CStr(lObjDataRow("Symbol"))

            lObjRet = lObjTypMiernika.Save()
            If lObjRet.BResult = True Then
                AddImportItem(CInt(lObjDataRow("Id")), lObjTypMiernika.Id, "TYPMIERNIKA", "", "")
            End If
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Copies the source tbSkladnikiDlaLokalu rows, mapping the premises, unit, component and VAT
    ''' rate. Every row gets the "Nalicz" document type.
    ''' </summary>
    Private Function ImportSkladnikiDlaLokalu(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjImportItems As CImportItem
        Dim lObjTypyDocumentowCzynszowych As New CTypyDokumentowCzynszowych(mvarDstDb)
        Dim lObjTypNaliczenia As CTypDokumentuCzynszowego

        lObjTypyDocumentowCzynszowych.FillCollection(False)
        lObjTypNaliczenia = lObjTypyDocumentowCzynszowych.ItemByName("Nalicz")

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbSkladnikiDlaLokalu ")
        '[OK]Id [OK]IdLokalu [OK]IdSkladnika [OK]Ilosc [OK]Jm? [OK]StawkaVat? Vat [OK]Cena Wartosc [OK]Aktywny
        For Each lObjDataRow In lObjDataTable.Rows
            lObjSkladnikDlaLokalu = Nothing
            lObjSkladnikDlaLokalu = New CSkladnikDlaLokalu(mvarDstDb)

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdLokalu")), 0, "LOKAL")
            ' Unlike the other steps, the premises is built through the CLokal constructor that
            ' takes an id, not through Fill.
            lObjSkladnikDlaLokalu.Parent = New CLokal(lObjImportItems.NewId)

            lObjSkladnikDlaLokalu.CenaNetto = CDec(lObjDataRow("Cena"))
            lObjSkladnikDlaLokalu.Ilosc = CDec(lObjDataRow("Ilosc"))

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdJm")), 0, "JEDNOSTKAMIARY")
            lObjSkladnikDlaLokalu.Jm = New CJm(mvarDstDb)
            lObjSkladnikDlaLokalu.Jm.Fill(lObjImportItems.NewId)

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdSkladnika")), 0, "SKLADNIK")
            lObjSkladnikDlaLokalu.Skladnik = New CSkladnik(mvarDstDb)
            lObjSkladnikDlaLokalu.Skladnik.Fill(lObjImportItems.NewId)

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdStawkiVat")), 0, "STAWKAVAT")
            lObjSkladnikDlaLokalu.StawkaVat = New CStawkaVat(mvarDstDb)
            lObjSkladnikDlaLokalu.StawkaVat.Fill(lObjImportItems.NewId)

            lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = lObjTypNaliczenia

            lObjRet = lObjSkladnikDlaLokalu.Save()
            If lObjRet.BResult = True Then
                AddImportItem(CInt(lObjDataRow("Id")), lObjSkladnikDlaLokalu.Id, "SKLADNIKDLALOKALU", "", "")
            End If
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Creates one component set, "Składniki opłat", and copies every source component into it,
    ''' mapping the unit and VAT rate. VAT is always computed from the net amount.
    ''' </summary>
    Private Function ImportSkladnikiczynszu(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjSkladnik As CSkladnik
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjImportItems As CImportItem
        Dim lObjZestawSkladnikow As New CZestawSkladnikow(mvarDstDb)

        lObjZestawSkladnikow.Nazwa = "Składniki opłat"
        ' The set is saved once, before the loop, and every component refers to it. Its Save
        ' result is not checked.
        lObjZestawSkladnikow.Save()

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbSkladnikiCzynszu ")
        '[OK]Id [OK]Nazwa [OK]Opis [OK]IdJm [OK]IdStawkiVat Vat
        For Each lObjDataRow In lObjDataTable.Rows
            lObjSkladnik = Nothing
            lObjSkladnik = New CSkladnik(mvarDstDb)

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdJm")), 0, "JEDNOSTKAMIARY")
            lObjSkladnik.Jm = New CJm(mvarDstDb)
            lObjSkladnik.Jm.Fill(lObjImportItems.NewId)

            lObjSkladnik.Nazwa = CStr(lObjDataRow("Nazwa"))
            lObjSkladnik.Opis = CStr(lObjDataRow("Opis"))

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdStawkiVat")), 0, "STAWKAVAT")
            lObjSkladnik.StawkaVat = New CStawkaVat(mvarDstDb)
            lObjSkladnik.StawkaVat.Fill(lObjImportItems.NewId)

            lObjSkladnik.VatOd = CApp.eVatOd.Netto

            lObjSkladnik.ZestawSkladnikow = lObjZestawSkladnikow
            lObjRet = lObjSkladnik.Save()
            If lObjRet.BResult = True Then
                AddImportItem(CInt(lObjDataRow("Id")), lObjSkladnik.Id, "SKLADNIK", "", "")
            End If
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Only the name is copied from each source unit, and every unit gets the type None.
    ''' </summary>
    Private Function ImportJednostkiMiar(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjJm As CJm
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbJm ")
        '[OK]Id [OK]Nazwa Symbol [ ]MwnMiara [ ]LiczPoj
        For Each lObjDataRow In lObjDataTable.Rows
            lObjJm = Nothing
            lObjJm = New CJm(mvarDstDb)
            lObjJm.Nazwa = CStr(lObjDataRow("Nazwa"))
            lObjJm.Typ = CJm.eJmTyp.None
            lObjRet = lObjJm.Save()
            If lObjRet.BResult = True Then
                AddImportItem(CInt(lObjDataRow("Id")), lObjJm.Id, "JEDNOSTKAMIARY", "", "")
            End If
            If lObjRet.BResult = False Then Exit For
        Next


        Return lObjRet
    End Function

    ''' <summary>
    ''' Copies the source premises in building and number order, mapping the building, the type and
    ''' the payer. Each premises is saved in its own transaction with one payer assignment. The
    ''' first failure is rolled back and stops the loop.
    ''' </summary>
    Private Function ImportLokale(ByVal lObjDaoDatabase As CDaoDatabase, ByVal lIntRok As Short) As CRet
        Dim lObjRet As New CRet
        Dim lObjLokal As CLokal
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjImportItems As CImportItem
        Dim lObjPlatnikLokalu As CPlatnikLokalu
        Dim lObjTypyDocumentowCzynszowych As New CTypyDokumentowCzynszowych(mvarDstDb)
        Dim lObjTypNaliczenia As CTypDokumentuCzynszowego

        lObjTypyDocumentowCzynszowych.FillCollection(False)
        lObjTypNaliczenia = lObjTypyDocumentowCzynszowych.ItemByName("Nalicz")

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbLokale ORDER BY IdBudynku, NrLokalu")
        '[ ]Id [OK]IdBudynku [OK]Sort [OK]NrLokalu [OK]Powierzchnia [OK]LiczbaIzb [OK]Nazwa [OK]LiczbaLokatorow [OK]Platnik ZgodnaZGPU [OK]PowierzchniaM 
        For Each lObjDataRow In lObjDataTable.Rows
            lObjLokal = Nothing
            lObjLokal = New CLokal(mvarDstDb)

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdBudynku")), 0, "BUDYNEK")
            lObjLokal.Parent = New CBudynek(mvarDstDb)
            lObjLokal.Parent.Fill(lObjImportItems.NewId)

            lObjLokal.IloscIzb = CShort(lObjDataRow("LiczbaIzb"))

            lObjLokal.IloscOsob = CDec(lObjDataRow("LiczbaLokatorow"))
            lObjLokal.NrLokalu = CStr(lObjDataRow("NrLokalu"))
            lObjLokal.Powierzchnia = CDec(lObjDataRow("Powierzchnia"))
            lObjLokal.PowierzchniaDod = CDec(lObjDataRow("PowierzchniaM"))

            ' Sort is set only when NrLokalu is numeric; otherwise it keeps its default.
            If IsNumeric(lObjDataRow("NrLokalu")) = True Then lObjLokal.Sort = CInt(lObjDataRow("NrLokalu"))

            lObjLokal.TypDokumentuCzynszowego = lObjTypNaliczenia

            ' Premises types are mapped by name. The item name is "TYPLOKALU" followed by the
            ' source Nazwa, as written by ImportTypyLokali.
            lObjImportItems = New CImportItem("TYPLOKALU" & CStr(lObjDataRow("Nazwa")))
            lObjLokal.TypLokalu = New CTypLokalu(mvarDstDb)
            lObjLokal.TypLokalu.Fill(lObjImportItems.NewId)

            lObjLokal.Udzial = CDec(lObjDataRow("Udzial"))

            lObjImportItems = New CImportItem(CInt(lObjDataRow("Platnik")), 0, "POZYCJASLOWNIKAL")
            lObjPlatnikLokalu = New CPlatnikLokalu(mvarDstDb)
            ' The payer assignment starts on the first of January of lIntRok and ends on a fixed
            ' far end date.
            lObjPlatnikLokalu.DataOd = CDate(CStr(lIntRok) & "-01-01")
            lObjPlatnikLokalu.DataDo = CDate("2099-01-01")
            ' The same dictionary entry is loaded both as payer and as owner.
            lObjPlatnikLokalu.Platnik = New CPozycjaSlownika(mvarDstDb)
            lObjPlatnikLokalu.Platnik.Fill(lObjImportItems.NewId)
            lObjPlatnikLokalu.Wlasciciel = New CPozycjaSlownika(mvarDstDb)
            lObjPlatnikLokalu.Wlasciciel.Fill(lObjImportItems.NewId)
            lObjLokal.Platnicy.Add(lObjPlatnikLokalu)

            lObjLokal.BeginTrans()
            lObjRet = lObjLokal.Save()
            If lObjRet.BResult = True Then
                lObjLokal.CommitTrans()
                AddImportItem(CInt(lObjDataRow("Id")), lObjLokal.Id, "LOKAL", "", "")
            Else
                lObjLokal.RollbackTrans()
                Exit For
            End If
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' One premises type is created for each distinct Nazwa in the source tbLokale. The mapping has
    ''' OldId 0 and puts the name itself into the item name. For example, Nazwa "M3" is mapped as
    ''' "TYPLOKALUM3".
    ''' </summary>
    Private Function ImportTypyLokali(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjTypLokalu As CTypLokalu
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT Nazwa FROM tbLokale GROUP BY Nazwa")
        '[ ]Id [ ]IdBudynku [ ]Sort [ ]NrLokalu [ ]Powierzchnia [ ]LiczbaIzb [OK]Nazwa [ ]LiczbaLokatorow [ ]Platnik ZgodnaZGPU PowierzchniaM 
        For Each lObjDataRow In lObjDataTable.Rows
            lObjTypLokalu = Nothing
            lObjTypLokalu = New CTypLokalu(mvarDstDb)
            lObjTypLokalu.Nazwa = CStr(lObjDataRow("Nazwa"))
            lObjRet = lObjTypLokalu.Save()
            If lObjRet.BResult = True Then AddImportItem(0, lObjTypLokalu.Id, "TYPLOKALU" & lObjTypLokalu.Nazwa, "", "")
            If lObjRet.BResult = False Then Exit For
        Next
        Return lObjRet
    End Function


    ''' <summary>
    ''' Copies the source buildings, attaching each one to its estate, to the single property, and
    ''' to a tenant dictionary chosen by lSlownikLBudynki. The accounting method is always
    ''' EwKsiegowa.
    ''' </summary>
    Private Function ImportBudynki(ByVal lObjDaoDatabase As CDaoDatabase, ByVal lSlownikLBudynki As CApp.YesNo) As CRet
        Dim lObjRet As New CRet
        Dim lObjBudynek As CBudynek
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjImportItems As CImportItem

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbBudynki ORDER BY IdOsiedla")
        '[OK]Id [OK]IdOsiedla NrDomu [OK]Nazwa [ ]Miasto [OK]Ulica 
        For Each lObjDataRow In lObjDataTable.Rows
            lObjBudynek = Nothing
            lObjBudynek = New CBudynek(mvarDstDb)

            lObjImportItems = New CImportItem(CInt(lObjDataRow("IdOsiedla")), 0, "OSIEDLE")
            lObjBudynek.Parent = New COsiedle(mvarDstDb)
            lObjBudynek.Parent.Fill(lObjImportItems.NewId)

            ' The one-argument CImportItem looks the item up by name alone, which finds the single
            ' property mapped with OldId 0.
            lObjImportItems = New CImportItem("NIERUCHOMOSC")
            lObjBudynek.Nieruchomosc = New CNieruchomosc(mvarDstDb)
            lObjBudynek.Nieruchomosc.Fill(lObjImportItems.NewId)

            lObjBudynek.Nazwa = CStr(lObjDataRow("Nazwa"))
            lObjBudynek.Poczta = ""
            ' The street and the house number are joined with a space, and the old Id becomes the
            ' sort order.
            lObjBudynek.Ulica = CStr(lObjDataRow("Ulica") & " " & lObjDataRow("NrDomu"))
            lObjBudynek.Sort = CInt(lObjDataRow("Id"))

            ' Yes uses the dictionary mapped under this building's old Id by
            ' ImportSlownikLBudynki; No uses the single dictionary that ImportSlownikL mapped with
            ' OldId 0.
            If lSlownikLBudynki = CApp.YesNo.Yes Then
                lObjImportItems = New CImportItem(CInt(lObjDataRow("Id")), 0, "SLOWNIKL")
                lObjBudynek.Slownik = New CSlownik(lObjImportItems.NewId)
            Else
                lObjImportItems = New CImportItem("SLOWNIKL")
                lObjBudynek.Slownik = New CSlownik(lObjImportItems.NewId)
            End If

            lObjBudynek.SposobKsiegowania = CBudynek.eSposobKsiegowania.EwKsiegowa

            lObjRet = lObjBudynek.Save()
            If lObjRet.BResult = True Then
                AddImportItem(CInt(lObjDataRow("Id")), lObjBudynek.Id, "BUDYNEK", "", "")
            End If
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function


    ''' <summary>
    ''' Copies the source estates in Id order, using the old Id as the sort order. The type,
    ''' duration and description are not copied.
    ''' </summary>
    Private Function ImportOsiedla(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjOsiedle As COsiedle
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbOsiedla ORDER BY Id")
        '[OK]Id [OK]Nazwa [OK]IdTypu [ ]CzasTrwania [ ]Opis
        For Each lObjDataRow In lObjDataTable.Rows
            lObjOsiedle = Nothing
            lObjOsiedle = New COsiedle(mvarDstDb)
            lObjOsiedle.Nazwa = CStr(lObjDataRow("Nazwa"))

            lObjOsiedle.Sort = CInt(lObjDataRow("Id"))

            lObjRet = lObjOsiedle.Save()
            If lObjRet.BResult = True Then
                AddImportItem(CInt(lObjDataRow("Id")), lObjOsiedle.Id, "OSIEDLE", "", "")
            End If
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Creates the single property and maps it with OldId 0. ImportBudynki attaches every building
    ''' to it.
    ''' </summary>
    Private Function ImportNieruchomosci(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjNieruchomosc As New CNieruchomosc(mvarDstDb)

        lObjNieruchomosc.Nazwa = "Nieruchomość nr 1"
        lObjRet = lObjNieruchomosc.Save()
        If lObjRet.BResult = True Then AddImportItem(0, lObjNieruchomosc.Id, "NIERUCHOMOSC", "", "")

        Return lObjRet
    End Function
    ''' <summary>
    ''' For each source building, creates a dictionary "Lokatorzy - &lt;name&gt;" of owner type and
    ''' maps it under SLOWNIKL with the building's Id. It then fills it with the tenants who pay for
    ''' premises in that building. Each entry is mapped under POZYCJASLOWNIKL with its
    ''' NrKontrahenta. Any failure stops both loops.
    ''' </summary>
    Private Function ImportSlownikLBudynki(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjSlownik As CSlownik
        Dim lObjPozycja As CPozycjaSlownika
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjDataTablePozycje As DataTable
        Dim lObjDataRowPozycje As DataRow
        Dim lObjKraj As CKraj
        Dim lObjImportItems As CImportItem

        Dim lIntNrKontrahenta As Integer = 0

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbBudynki ORDER BY Id")
        '[OK]Id [OK]IdOsiedla NrDomu [OK]Nazwa [ ]Miasto [OK]Ulica 
        For Each lObjDataRow In lObjDataTable.Rows
            lObjSlownik = Nothing
            lObjSlownik = New CSlownik(mvarDstDb)
            lObjSlownik.Nazwa = "Lokatorzy - " & lObjDataRow("Nazwa")
            lObjSlownik.Typ = CSlownik.eTypSlownika.Wlasciciele
            lObjRet = lObjSlownik.Save()
            If lObjRet.BResult = True Then AddImportItem(CInt(lObjDataRow("Id")), lObjSlownik.Id, "SLOWNIKL", "", "")
            If lObjRet.BResult = True Then
                ' The join gives one row per premises paid for, so a tenant who pays for two
                ' premises in the building becomes two entries, both mapped with the same old
                ' number.
                lObjDataTablePozycje = lObjDaoDatabase.GetDataTableBySql("SELECT Lokatorzy.* FROM tbLokale RIGHT OUTER JOIN Lokatorzy ON tbLokale.Platnik = Lokatorzy.NrKontrahenta WHERE tbLokale.IdBudynku = " & lObjDataRow("Id") & " ORDER BY Lokatorzy.NrKontrahenta")
                lObjKraj = New CKraj(mvarDstDb)
                ' One country, loaded by the filter "Id <> 0", is shared by every entry of this
                ' dictionary.
                lObjKraj.FillByAny("Id <> 0")
                ' The single bank account is found once through the map and loaded into a new
                ' CRachunekBankowy for each entry.
                lObjImportItems = New CImportItem("RACHUNEKBANKOWY")
                For Each lObjDataRowPozycje In lObjDataTablePozycje.Rows
                    lObjPozycja = Nothing
                    lObjPozycja = New CPozycjaSlownika(mvarDstDb, lObjSlownik)

                    lObjPozycja.Kraj = lObjKraj
                    lObjPozycja.Miejscowosc = CStr(lObjDataRowPozycje("Miejscowosc"))
                    lObjPozycja.Nazwa = CStr(lObjDataRowPozycje("Nazwa"))
                    lObjPozycja.NazwaBanku = CStr(lObjDataRowPozycje("NazwaBanku"))
                    lObjPozycja.Nip = CStr(lObjDataRowPozycje("Nip"))
                    lObjPozycja.NrKontaBankowego = CStr(lObjDataRowPozycje("NrKonta"))
                    lObjPozycja.Opis = CStr(lObjDataRowPozycje("Opis"))
                    ' A numeric postal code is formatted as 00-000, so 12345 gives "12-345"
                    ' followed by a space and the post office name. A value that is not numeric is
                    ' passed to Format unchanged.
                    If IsNumeric(lObjDataRowPozycje("KodPocztowy")) = True Then
                        lObjPozycja.Poczta = Format(CLng(lObjDataRowPozycje("KodPocztowy")), "00-000") & " " & lObjDataRowPozycje("Poczta")
                    Else
                        lObjPozycja.Poczta = Format(lObjDataRowPozycje("KodPocztowy"), "00-000") & " " & lObjDataRowPozycje("Poczta")
                    End If
                    lObjPozycja.RachunekBankowyZ = New CRachunekBankowy(mvarDstDb)
                    lObjPozycja.RachunekBankowyZ.Fill(lObjImportItems.NewId)
                    ' The street, house number and flat number are joined. For example, "Polna",
                    ' "5" and "12" give "Polna 5/12", and a blank flat number gives "Polna 5".
                    lObjPozycja.Ulica = CStr(lObjDataRowPozycje("Ulica") & " " & lObjDataRowPozycje("NrDomu") & IIf(Trim(CStr(lObjDataRowPozycje("NrLokalu"))) <> "", "/" & lObjDataRowPozycje("NrLokalu"), ""))
                    ' Vat is True only when the source Vat equals 1.
                    lObjPozycja.Vat = CBool(IIf(lObjDataRowPozycje("Vat") = 1, True, False))

                    lObjRet = lObjPozycja.Save()
                    If lObjRet.BResult = True Then AddImportItem(CInt(lObjDataRowPozycje("NrKontrahenta")), lObjPozycja.Id, "POZYCJASLOWNIKAL", "", "")
                    If lObjRet.BResult = False Then Exit For
                Next
            End If
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function
    ''' <summary>
    ''' Creates the single "Lokatorzy" owner dictionary, maps it under SLOWNIKL with OldId 0, and
    ''' copies the source tenants in number order. Placeholder "BRAK" entries fill the gaps so that
    ''' every number from 1 up to the highest gets an entry and a POZYCJASLOWNIKL mapping.
    ''' </summary>
    Private Function ImportSlownikL(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjSlownik As New CSlownik(mvarDstDb)
        Dim lObjPozycja As CPozycjaSlownika
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjKraj As CKraj
        Dim lObjImportItems As CImportItem

        Dim lIntNrKontrahenta As Integer = 0

        lObjSlownik.Nazwa = "Lokatorzy"
        lObjSlownik.Typ = CSlownik.eTypSlownika.Wlasciciele
        lObjRet = lObjSlownik.Save()
        If lObjRet.BResult = True Then AddImportItem(0, lObjSlownik.Id, "SLOWNIKL", "", "")
        If lObjRet.BResult = True Then
            lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Lokatorzy ORDER BY NrKontrahenta")
            lObjKraj = New CKraj(mvarDstDb)
            lObjKraj.FillByAny("Id <> 0")
            lObjImportItems = New CImportItem("RACHUNEKBANKOWY")

            ' Gaps are filled. For example, tenant numbers 1, 2 and 5 produce placeholders for 3
            ' and 4 before tenant 5 is saved.
            lIntNrKontrahenta = 1

            For Each lObjDataRow In lObjDataTable.Rows
                While lIntNrKontrahenta < CObj(lObjDataRow("NrKontrahenta"))
                    lObjPozycja = Nothing
                    lObjPozycja = New CPozycjaSlownika(mvarDstDb, lObjSlownik)

                    lObjPozycja.Kraj = lObjKraj
                    lObjPozycja.Miejscowosc = "BRAK"
                    lObjPozycja.Nazwa = "BRAK"
                    lObjPozycja.NazwaBanku = "BRAK"
                    lObjPozycja.Nip = "BRAK"
                    lObjPozycja.NrKontaBankowego = "BRAK"
                    lObjPozycja.Opis = "BRAK"
                    lObjPozycja.Poczta = "BRAK"
                    lObjPozycja.RachunekBankowyZ = New CRachunekBankowy(mvarDstDb)
                    lObjPozycja.RachunekBankowyZ.Fill(lObjImportItems.NewId)
                    lObjPozycja.Ulica = "BRAK"
                    lObjPozycja.Vat = False

                    lObjRet = lObjPozycja.Save()
                    If lObjRet.BResult = True Then
                        AddImportItem(lIntNrKontrahenta, lObjPozycja.Id, "POZYCJASLOWNIKAL", "", "")
                    Else
                        ' Exit For inside the While leaves the outer For Each, so a failed
                        ' placeholder ends the whole import of tenants.
                        Exit For
                    End If

                    lIntNrKontrahenta = lIntNrKontrahenta + 1
                End While

                lObjPozycja = Nothing
                lObjPozycja = New CPozycjaSlownika(mvarDstDb, lObjSlownik)

                lObjPozycja.Kraj = lObjKraj
                lObjPozycja.Miejscowosc = CStr(lObjDataRow("Miejscowosc"))
                lObjPozycja.Nazwa = CStr(lObjDataRow("Nazwa"))
                lObjPozycja.NazwaBanku = CStr(lObjDataRow("NazwaBanku"))
                lObjPozycja.Nip = CStr(lObjDataRow("Nip"))
                lObjPozycja.NrKontaBankowego = CStr(lObjDataRow("NrKonta"))
                lObjPozycja.Opis = CStr(lObjDataRow("Opis"))
                If IsNumeric(lObjDataRow("KodPocztowy")) = True Then
                    lObjPozycja.Poczta = Format(CLng(lObjDataRow("KodPocztowy")), "00-000") & " " & lObjDataRow("Poczta")
                Else
                    lObjPozycja.Poczta = Format(lObjDataRow("KodPocztowy"), "00-000") & " " & lObjDataRow("Poczta")
                End If
                lObjPozycja.RachunekBankowyZ = New CRachunekBankowy(mvarDstDb)
                lObjPozycja.RachunekBankowyZ.Fill(lObjImportItems.NewId)
                lObjPozycja.Ulica = CStr(lObjDataRow("Ulica") & " " & lObjDataRow("NrDomu") & IIf(Trim(CStr(lObjDataRow("NrLokalu"))) <> "", "/" & lObjDataRow("NrLokalu"), ""))
                lObjPozycja.Vat = CBool(IIf(lObjDataRow("Vat") = 1, True, False))

                lObjRet = lObjPozycja.Save()
                If lObjRet.BResult = True Then
                    AddImportItem(CInt(lObjDataRow("NrKontrahenta")), lObjPozycja.Id, "POZYCJASLOWNIKAL", "", "")
                Else
                    Exit For
                End If
                ' The counter moves one past the number just saved, ready for the next gap check.
                lIntNrKontrahenta = lIntNrKontrahenta + 1
            Next
        End If

        Return lObjRet
    End Function

    ''' <summary>
    ''' Copies the VAT registers. IdTypu 0 becomes Sprzedaz, and any other value becomes Zakup. Each
    ''' register is mapped under REJESTRVAT.
    ''' </summary>
    Private Function ImportRejestryVat(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjRejestrVat As CRejestrVat
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbRejestryVat")
        '[OK]Id [  ]IdTypu [OK]Nazwa [  ]SaldoOd [  ]SaldoDo KsiazkaNr
        For Each lObjDataRow In lObjDataTable.Rows
            lObjRejestrVat = Nothing
            lObjRejestrVat = New CRejestrVat(mvarDstDb)
            lObjRejestrVat.Nazwa = CStr(lObjDataRow("Nazwa"))
            lObjRejestrVat.Rodzaj = CType(IIf(lObjDataRow("IdTypu") = 0, CRejestrVat.eRodzajVat.Sprzedaz, CRejestrVat.eRodzajVat.Zakup), CRejestrVat.eRodzajVat)
            lObjRet = lObjRejestrVat.Save()
            If lObjRet.BResult = True Then AddImportItem(CInt(lObjDataRow("Id")), lObjRejestrVat.Id, "REJESTRVAT", "", "")
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Copies the document registers with no role, using the first two characters of the name as
    ''' the symbol. For example, "Kasa" gives "Ka".
    ''' </summary>
    Private Function ImportRejestryDokumentow(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjRejestrDokumentow As CRejestrDokumentow
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbRejestryDokumentow")
        '[OK]Id Symbol [OK]Nazwa [  ]SaldoOd [  ]SaldoDo
        For Each lObjDataRow In lObjDataTable.Rows
            lObjRejestrDokumentow = Nothing
            lObjRejestrDokumentow = New CRejestrDokumentow(mvarDstDb)
            lObjRejestrDokumentow.Symbol = Left(CStr(lObjDataRow("Nazwa")), 2)
            lObjRejestrDokumentow.Nazwa = CStr(lObjDataRow("Nazwa"))
            lObjRejestrDokumentow.Rola = CRejestrDokumentow.eRole.None
            lObjRet = lObjRejestrDokumentow.Save()
            If lObjRet.BResult = True Then AddImportItem(CInt(lObjDataRow("Id")), lObjRejestrDokumentow.Id, "REJESTRDOKUMENTOW", "", "")
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Builds one interest type, "Odsetki ustawowe", from all the source rate periods in DataOd
    ''' order. It is saved once and mapped with OldId 0.
    ''' </summary>
    Private Function ImportRodzajeOdsetek(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjRodzajOdsetek As CRodzajOdsetek
        Dim lObjStopaOdsetek As CStopaOdsetek
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbStopyOdsetek ORDER BY DataOd")
        '[OK]Id [OK]DataOd [OK]DataDo [OK]Stopa
        lObjRodzajOdsetek = Nothing
        lObjRodzajOdsetek = New CRodzajOdsetek
        lObjRodzajOdsetek.Nazwa = "Odsetki ustawowe"
        For Each lObjDataRow In lObjDataTable.Rows
            lObjStopaOdsetek = Nothing
            lObjStopaOdsetek = New CStopaOdsetek(lObjRodzajOdsetek)
            lObjStopaOdsetek.DataOd = CDate(lObjDataRow("DataOd"))
            lObjStopaOdsetek.DataDo = CDate(lObjDataRow("DataDo"))
            ' The source rate is multiplied by 100. For example, 0.13 is stored as 13.
            lObjStopaOdsetek.Stopa = CDec(lObjDataRow("Stopa") * 100)
            lObjRodzajOdsetek.StopyOdsetek.Add(lObjStopaOdsetek)

        Next
        lObjRet = lObjRodzajOdsetek.Save()
        If lObjRet.BResult = True Then AddImportItem(0, lObjRodzajOdsetek.Id, "RODZAJODSETEK", "", "")

        Return lObjRet
    End Function

    ''' <summary>
    ''' Copies the VAT rates in rate order, keeping the name and the rate unchanged, and maps each
    ''' one under STAWKAVAT.
    ''' </summary>
    Private Function ImportStawkiVat(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjStawkaVat As CStawkaVat
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow

        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM tbStawkiVat ORDER BY Stawka")
        '[OK]Id [OK]Nazwa [OK]Stawka
        For Each lObjDataRow In lObjDataTable.Rows
            lObjStawkaVat = Nothing
            lObjStawkaVat = New CStawkaVat(mvarDstDb)
            lObjStawkaVat.Nazwa = CStr(lObjDataRow("Nazwa"))
            lObjStawkaVat.Stawka = CDec(lObjDataRow("Stawka"))
            lObjRet = lObjStawkaVat.Save()
            If lObjRet.BResult = True Then AddImportItem(CInt(lObjDataRow("Id")), lObjStawkaVat.Id, "STAWKAVAT", "", "")
            If lObjRet.BResult = False Then Exit For
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Reads nothing from the source. It creates one bank account and maps it with OldId 0.
    ''' </summary>
    Private Function ImportRachunkiBankowe(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjRachunekBankowy As New CRachunekBankowy(mvarDstDb)

        lObjRachunekBankowy.Nazwa = "Podstawowy rachunek bankowy"
        lObjRet = lObjRachunekBankowy.Save()
        If lObjRet.BResult = True Then AddImportItem(0, lObjRachunekBankowy.Id, "RACHUNEKBANKOWY", "", "")

        Return lObjRet
    End Function


    ''' <summary>
    ''' Works like ImportSlownikL, but for the contractors: a single "Kontrahenci" dictionary mapped
    ''' under SLOWNIKK, with entries mapped under POZYCJASLOWNIKAK and placeholder "BRAK" entries
    ''' for missing numbers.
    ''' </summary>
    Private Function ImportSlownikK(ByVal lObjDaoDatabase As CDaoDatabase) As CRet
        Dim lObjRet As New CRet
        Dim lObjSlownik As New CSlownik(mvarDstDb)
        Dim lObjPozycja As CPozycjaSlownika
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjKraj As CKraj
        Dim lObjImportItems As CImportItem

        Dim lIntNrKontrahenta As Integer = 0

        lObjSlownik.Nazwa = "Kontrahenci"
        lObjSlownik.Typ = CSlownik.eTypSlownika.Kontrahenci
        lObjRet = lObjSlownik.Save()
        If lObjRet.BResult = True Then
            AddImportItem(0, lObjSlownik.Id, "SLOWNIKK", "", "")
            lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM Kontrahenci ORDER BY NrKontrahenta")
            lObjKraj = New CKraj(mvarDstDb)
            lObjKraj.FillByAny("Id <> 0")
            lObjImportItems = New CImportItem("RACHUNEKBANKOWY")

            ' Gaps are filled as in ImportSlownikL. For example, numbers 1 and 4 produce
            ' placeholders for 2 and 3.
            lIntNrKontrahenta = 1

            For Each lObjDataRow In lObjDataTable.Rows
                While lIntNrKontrahenta < CObj(lObjDataRow("NrKontrahenta"))
                    lObjPozycja = Nothing
                    lObjPozycja = New CPozycjaSlownika(mvarDstDb, lObjSlownik)

                    lObjPozycja.Kraj = lObjKraj
                    lObjPozycja.Miejscowosc = "BRAK"
                    lObjPozycja.Nazwa = "BRAK"
                    lObjPozycja.NazwaBanku = "BRAK"
                    lObjPozycja.Nip = "BRAK"
                    lObjPozycja.NrKontaBankowego = "BRAK"
                    lObjPozycja.Opis = "BRAK"
                    lObjPozycja.Poczta = "BRAK"
                    lObjPozycja.RachunekBankowyZ = New CRachunekBankowy(mvarDstDb)
                    lObjPozycja.RachunekBankowyZ.Fill(lObjImportItems.NewId)
                    lObjPozycja.Ulica = "BRAK"
                    lObjPozycja.Vat = False

                    lObjRet = lObjPozycja.Save()
                    If lObjRet.BResult = True Then
                        AddImportItem(lIntNrKontrahenta, lObjPozycja.Id, "POZYCJASLOWNIKAK", "", "")
                    Else
                        Exit For
                    End If

                    lIntNrKontrahenta = lIntNrKontrahenta + 1
                End While

                lObjPozycja = Nothing
                lObjPozycja = New CPozycjaSlownika(mvarDstDb, lObjSlownik)

                lObjPozycja.Kraj = lObjKraj
                lObjPozycja.Miejscowosc = CStr(lObjDataRow("Miejscowosc"))
                lObjPozycja.Nazwa = CStr(lObjDataRow("Nazwa"))
                lObjPozycja.NazwaBanku = CStr(lObjDataRow("NazwaBanku"))
                lObjPozycja.Nip = CStr(lObjDataRow("Nip"))
                lObjPozycja.NrKontaBankowego = CStr(lObjDataRow("NrKonta"))
                lObjPozycja.Opis = CStr(lObjDataRow("Opis"))
                If IsNumeric(lObjDataRow("KodPocztowy")) = True Then
                    lObjPozycja.Poczta = Format(CLng(lObjDataRow("KodPocztowy")), "00-000") & " " & lObjDataRow("Poczta")
                Else
                    lObjPozycja.Poczta = Format(lObjDataRow("KodPocztowy"), "00-000") & " " & lObjDataRow("Poczta")
                End If
                lObjPozycja.RachunekBankowyZ = New CRachunekBankowy(mvarDstDb)
                lObjPozycja.RachunekBankowyZ.Fill(lObjImportItems.NewId)
                lObjPozycja.Ulica = CStr(lObjDataRow("Ulica") & " " & lObjDataRow("NrDomu") & IIf(Trim(CStr(lObjDataRow("NrLokalu"))) <> "", "/" & lObjDataRow("NrLokalu"), ""))
                lObjPozycja.Vat = CBool(IIf(lObjDataRow("Vat") = 1, True, False))

                lObjRet = lObjPozycja.Save()
                If lObjRet.BResult = True Then
                    AddImportItem(CInt(lObjDataRow("NrKontrahenta")), lObjPozycja.Id, "POZYCJASLOWNIKAK", "", "")
                Else
                    Exit For
                End If
                lIntNrKontrahenta = lIntNrKontrahenta + 1
            Next
        End If

        Return lObjRet
    End Function

    ''' <summary>
    ''' Writes one row of the import map. Later CImportItem lookups find it by ItemName together
    ''' with either OldId, NewId or one of the item names. Most callers ignore the returned CRet.
    ''' </summary>
    Private Function AddImportItem(ByVal lOldId As Integer, ByVal lNewId As Integer, ByVal lStrItemName As String, ByVal lStrOldItemName As String, ByVal lStrNewItemName As String) As CRet
        Dim lObjRet As CRet
        Dim lObjImportItem As New CImportItem

        lObjImportItem.OldId = lOldId
        lObjImportItem.NewId = lNewId
        lObjImportItem.ItemName = lStrItemName
        lObjImportItem.OldItemName = lStrOldItemName
        lObjImportItem.NewItemName = lStrNewItemName

        lObjRet = lObjImportItem.Save()

        Return lObjRet
    End Function

    ''' <summary>
    ''' Empties every table in lObjTables, repeating rounds until one round has no failed delete, or
    ''' until 100 rounds have run. For example, if a delete from A fails in round 1 because B still
    ''' holds related rows, B is emptied in the same round and A succeeds in round 2.
    ''' </summary>
    Private Function DeleteData() As CRet
        Dim lObjRet As New CRet
        Dim lIntCnt As Integer
        Dim lObjListItem As CListItem

        Dim lBlnCommit As Boolean = True
        For lIntCnt = 1 To 100
            lBlnCommit = True
            For Each lObjListItem In lObjTables
                ' A False result from IsEmptyTable means the table still has rows, so it is
                ' deleted.
                lObjRet = IsEmptyTable(lObjListItem.Text)
                If lObjRet.BResult = False Then
                    lObjRet = DeleteDataFromTable(lObjListItem.Text)
                    If lObjRet.BResult = False Then
                        ' Any failed delete marks the round as unfinished, and the next round
                        ' tries the remaining non-empty tables again.
                        lBlnCommit = False
                    End If
                End If
            Next
            If lBlnCommit = True Then Exit For
        Next
        ' After 100 rounds that each had a failure, a single error message replaces the last
        ' result.
        If lBlnCommit = False Then lObjRet = New CRet(False, "Nie można usunąć danych z bazy danych!")

        Return lObjRet
    End Function

    Private Function DeleteDataFromTable(ByVal lStrTableName As String) As CRet
        Dim lObjRet As New CRet

        ' The table name is put in square brackets, with any closing bracket doubled.
        lObjRet = mvarDstDb.ExecuteNonQuerySqlCommand("DELETE FROM [" & Replace(lStrTableName, "]", "]]") & "]")
        Return lObjRet
    End Function

    ''' <summary>
    ''' The result is reversed against its name: BResult stays at the default CRet value when the
    ''' table is empty and becomes False when Count(*) is above 0. The scalar is converted
    ''' implicitly to Integer.
    ''' </summary>
    Private Function IsEmptyTable(ByVal lStrTableName As String) As CRet
        Dim lObjRet As New CRet
        Dim lIntIlosc As Integer = 0

        lIntIlosc = mvarDstDb.ExecuteScalar("SELECT Count(*) AS Ilosc FROM [" & Replace(lStrTableName, "]", "]]") & "]")
        If lIntIlosc > 0 Then lObjRet = New CRet(False)

        Return lObjRet
    End Function
#End Region
End Class
