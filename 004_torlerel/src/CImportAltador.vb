''' <summary>
''' Imports from the old rent system's dBase tables. The tables are copied into a temporary MDB, the
''' target tables are emptied, and then dictionaries, properties, buildings, flats, charges, meters
''' and accounts are rebuilt. tbImportAltadorItems links each old key to its new id between steps.
''' </summary>
Public Class CImportAltador

#Region "Consts & Vars"
	''' <summary>
	''' Names of the tables that DeleteData empties, held as CListItem entries whose Text is the
	''' table name. PrepareCollTables fills it when the object is constructed, so it lists the
	''' tables that existed at that moment.
	''' </summary>
	Private lObjTables As Collection
	''' <summary>
	''' Row filter shared by most LOKATOR queries. Both OR branches require a five-digit NUMER and
	''' an empty DAT_ZWOLN, and together they need NAZWISKO or IMIE to be non-null. A row with NUMER
	''' 12345, no DAT_ZWOLN and only IMIE filled passes. A row with a DAT_ZWOLN value, or with
	''' neither name, is skipped.
	''' </summary>
	Private Const V_WHERE As String = " ((LEN(CSTR(NUMER)) = 5) AND (DAT_ZWOLN IS NULL) AND (NOT (NAZWISKO IS NULL)) OR (LEN(CSTR(NUMER)) = 5) AND (DAT_ZWOLN IS NULL) AND (NOT (IMIE IS NULL))) "
#End Region 'Consts & Vars

#Region "Events"
	''' <summary>
	''' Raised between steps with a fixed percent and a Polish message. ImportSlownikLBudynki also
	''' raises it with percent 0 for each building it processes.
	''' </summary>
	Public Event Status(ByVal lPercent As Short, ByVal lStrStatusText As String)
#End Region 'Events

#Region "Constructors & initialization"
	''' <summary>
	''' Because the table list is built here, DeleteData only clears the tables present when this
	''' object was created.
	''' </summary>
	Friend Sub New()
		PrepareCollTables()
	End Sub
#End Region 'Constructors & initialization

#Region "Public procedures"
#End Region 'Public procedures

#Region "Friend procedures"
	''' <summary>
	''' Runs the whole import, and every step runs only while lRet.BResult is still True. The order
	''' matters because later steps read tbImportAltadorItems rows written by earlier ones.
	''' Buildings need estates, properties and dictionaries, flats need buildings, flat types and
	''' tenants, and per-flat components, meters and accounts need flats and tenants. The default
	''' dictionaries are created first because later steps look up a BO register, an interest type,
	''' a VAT rate, a country and a bank account.
	''' </summary>
	Friend Overloads Function StartImportCzynszeFk(ByVal lStrFolderCzynsze As String, ByVal lStrFolderFk As String, _
                                                   ByVal lIntRok As Short) As OperationResult

		Dim lObjKredyt As CBaseDbObject

		Dim lRet As New OperationResult

		Dim lObjDbTools As CSqlDatabaseTools
		Dim lObjMdb As New CDaoDatabase


		lObjDbTools = New CSqlDatabaseTools(ObjApp.Db.Cnn)

		Dim lStrImportTableName As String = "tbImportAltadorItems"

		Dim lStrFileName As String = ""

		' Adds a backslash only when the folder lacks one, so "D:\x" and "D:\x\" both give
		' "D:\x\pvimport.mdb".
		lStrFileName = Trim(lStrFolderCzynsze) & IIf(Right(Trim(lStrFolderCzynsze), 1) = "\", "", "\") & "pvimport.mdb"

		' Dropping and then recreating the table gives each run an empty key map. If the drop
		' fails, the existing table is reused and lRet stays as initialised.
		lObjDbTools.DropTable(lStrImportTableName)

		If lObjDbTools.ExistTable(lStrImportTableName) = False Then
			lRet = lObjDbTools.CreatePVTable(lStrImportTableName)
			If lRet.BResult = True Then lRet = lObjDbTools.CreateColumn(lStrImportTableName, "OldStrId", CSqlDatabaseTools.eFieldType.Varchar, 200, 0, False, "''")
			If lRet.BResult = True Then lRet = lObjDbTools.CreateColumn(lStrImportTableName, "NewId", CSqlDatabaseTools.eFieldType.Int, 0, 0, False, "0")
			If lRet.BResult = True Then lRet = lObjDbTools.CreateColumn(lStrImportTableName, "ItemName", CSqlDatabaseTools.eFieldType.Varchar, 200, 0, False, "''")
			If lRet.BResult = True Then lRet = lObjDbTools.CreateColumn(lStrImportTableName, "OldItemName", CSqlDatabaseTools.eFieldType.Varchar, 200, 0, False, "''")
			If lRet.BResult = True Then lRet = lObjDbTools.CreateColumn(lStrImportTableName, "NewItemName", CSqlDatabaseTools.eFieldType.Varchar, 200, 0, False, "''")
		End If

		' The collections are reset before and after DeleteData, presumably so that objects cached
		' from the old contents are not used by the later FillCollection and lookup calls.
		If lRet.BResult = True Then
			'reset collections
			ObjApp.ResetCollections()

			'utworzeni bazy tempolranej i importowanie tabel
			If lRet.BResult = True Then
				RaiseEvent Status(5, "Tworzenie tymczasowej bazy danych (" & lStrFileName & ") ...")

				' Any earlier temporary file is deleted so that CreateMdbDatabase and the SELECT
				' INTO copies start from an empty database.
				If Dir(lStrFileName) <> "" Then Kill(lStrFileName)

				lRet = lObjMdb.CreateMdbDatabase(lStrFileName)
			End If

			' Only these four dBase tables are copied; every later query in this class reads the
			' copies through lObjMdb.
			If lRet.BResult = True Then lRet = CopyDbfTableToMdb(lStrFolderCzynsze, "LOKATOR", "LOKATOR", lStrFileName)
			If lRet.BResult = True Then lRet = CopyDbfTableToMdb(lStrFolderCzynsze, "NALICZEN", "NALICZEN", lStrFileName)
			If lRet.BResult = True Then lRet = CopyDbfTableToMdb(lStrFolderCzynsze, "SYNTETYK", "SYNTETYK", lStrFileName)
			If lRet.BResult = True Then lRet = CopyDbfTableToMdb(lStrFolderCzynsze, "WPLATY", "WPLATY", lStrFileName)

			If lRet.BResult = True Then lRet = lObjMdb.Open(lStrFileName)

			If lRet.BResult = True Then
				RaiseEvent Status(15, "Przygotowywanie bazy danych ...")
				' DeleteData must run before any AddImportItem call, because tbImportAltadorItems
				' matches "tb%" and may be in the list of tables to clear.
				lRet = DeleteData()
			End If

			'Reset collections
			ObjApp.ResetCollections()

			' These defaults must exist before the later steps. ImportBO204 takes the register
			' with role Bo, ImportPlanKont takes the first interest type, ImportSkladniki looks up
			' the VAT rate named "Zw", and ImportSlownikLBudynki loads the first country and bank
			' account. The results of CreateDefaultValues are not checked.
			If lRet.BResult = True Then
				RaiseEvent Status(20, "Tworzenie definicji krajów ...")
				lObjKredyt = New CKraj
				lObjKredyt.CreateDefaultValues(ObjApp.Db)

				RaiseEvent Status(20, "Tworzenie definicji rodzajów odsetek ...")
				lObjKredyt = New CRodzajOdsetek
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)

				RaiseEvent Status(22, "Tworzenie definicji typów podatku vat ...")
				lObjKredyt = New CTypVat
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)

				RaiseEvent Status(23, "Tworzenie definicji sposobów zapłaty ...")
				lObjKredyt = New CSposobZaplaty
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)

				RaiseEvent Status(25, "Tworzenie definicji dokumentów czynszowych ...")
				lObjKredyt = New CTypDokumentuCzynszowego
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)

				RaiseEvent Status(25, "Tworzenie definicji rachunków bankowych ...")
				lObjKredyt = New CRachunekBankowy
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)

				RaiseEvent Status(25, "Tworzenie definicji stawek vat ...")
				lObjKredyt = New CStawkaVat
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)

				RaiseEvent Status(25, "Tworzenie definicji rejestrów dokumentów księgowych ...")
				lObjKredyt = New CRejestrDokumentow
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)

				RaiseEvent Status(25, "Tworzenie definicji rejestrów vat ...")
				lObjKredyt = New CRejestrVat
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)
			End If

			' Builds one tenant dictionary per building. It must precede ImportBudynki (which
			' reads the SLOWNIKL keys) and ImportLokale (which reads the POZYCJASLOWNIKAL keys).
			If lRet.BResult = True Then
				RaiseEvent Status(38, "Importowanie słownika lokatorów ...")
				lRet = ImportSlownikLBudynki(lObjMdb)
			End If

			If lRet.BResult = True Then
				RaiseEvent Status(42, "Tworzenie nieruchomości ...")
				lRet = ImportNieruchomosci(lObjMdb)
			End If

			If lRet.BResult = True Then
				RaiseEvent Status(44, "Importowanie osiedli ...")
				lRet = ImportOsiedla(lObjMdb)
			End If

			If lRet.BResult = True Then
				RaiseEvent Status(46, "Importowanie budynków ...")
				lRet = ImportBudynki(lObjMdb)
			End If

			If lRet.BResult = True Then
				RaiseEvent Status(48, "Importowanie definicji typów lokali ...")
				lRet = ImportTypyLokali(lObjMdb)
			End If

			If lRet.BResult = True Then
				RaiseEvent Status(50, "Importowanie lokali ...")
				lRet = ImportLokale(lObjMdb)
			End If

			' Units of measure and component sets are created here because ImportSkladniki reads
			' both right afterwards. ImportWodomierze then needs the m3 unit.
			If lRet.BResult = True Then
				RaiseEvent Status(25, "Tworzenie jednostek miar ...")
				lObjKredyt = New CJm
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)
			End If

			If lRet.BResult = True Then
				RaiseEvent Status(25, "Tworzenie zestawów składników ...")
				lObjKredyt = New CZestawSkladnikow
				Call lObjKredyt.CreateDefaultValues(ObjApp.Db)
			End If

			If lRet.BResult = True Then
				RaiseEvent Status(50, "Importowanie składników ...")
				lRet = ImportSkladniki(lObjMdb)
			End If

			If lRet.BResult = True Then
				RaiseEvent Status(50, "Importowanie składników dla lokali ...")
				lRet = ImportSkladnikiLokali(lObjMdb)
			End If

			If lRet.BResult = True Then
				RaiseEvent Status(50, "Importowanie wodomierzy ...")
				lRet = ImportWodomierze(lObjMdb)
			End If

			' ImportPlanKont also writes opening balances and interest documents for every tenant
			' entry found in the dictionaries.
			If lRet.BResult = True Then
				RaiseEvent Status(82, "Tworzenie planu kont ...")
				lRet = ImportPlanKont(lObjMdb, lIntRok)
			End If

			' The temporary database is closed only on this branch, because it is opened only
			' inside it. The pvimport.mdb file itself is left on disk.
			lObjMdb.Close()
			lObjMdb = Nothing

		End If

		' The collections are reset once more so that callers reload the imported data instead of
		' using collections filled during the import.
		ObjApp.ResetCollections()

		Return lRet


	End Function

	''' <summary>
	''' Builds the opening balance for one tenant account from the SYNTETYK row whose NUMER, padded
	''' to seven digits, equals lStrOldId. Charges and payments go into one CWnMa and interest into
	''' a second one. A booking document is saved for the first, and an interest document for the
	''' second when it has a positive debit. With no matching row nothing is saved and the initial
	''' lRet is returned.
	''' </summary>
	Private Function ImportBO204(ByVal lObjSrcDb As CDaoDatabase, ByVal lStrNewNrKonta As String, ByVal lStrOldId As String) As OperationResult

		Dim lRet As New OperationResult
		Dim lTable As DataTable = Nothing
		Dim lRow As DataRow = Nothing
		Dim lWnMa As CWnMa = Nothing
		Dim lWnMaOds As CWnMa = Nothing
		Dim lObjOds As CDokumentOdsetkowyKs = Nothing

		' Only the first matching SYNTETYK row is used, even if several rows share the padded
		' NUMER.
		lTable = lObjSrcDb.GetDataTableBySql("SELECT * FROM SYNTETYK WHERE Format(NUMER,'0000000') = '" & lStrOldId & "'")
		If lTable.Rows.Count > 0 Then
			lRow = lTable.Rows(0)
			lWnMa = New CWnMa
			lWnMaOds = New CWnMa

			' Debit side: opening amounts (POCZ_*, BO_*) plus charges (NAL_*, NA_*), each NULL
			' counted as 0. For example, POCZ_CZYN 100 and NAL_CZYN 300 give KwotaWn 400.
			lWnMa.KwotaWn += IIf(IsDBNull(lRow("POCZ_CZYN")), 0, lRow("POCZ_CZYN"))
			lWnMa.KwotaWn += IIf(IsDBNull(lRow("BO_KRNORMA")), 0, lRow("BO_KRNORMA"))
			lWnMa.KwotaWn += IIf(IsDBNull(lRow("POCZ_KRED")), 0, lRow("POCZ_KRED"))

			' The ODS1 and ODSET columns go to lWnMaOds rather than lWnMa, so interest never
			' enters the main balance document.
			lWnMaOds.KwotaWn += IIf(IsDBNull(lRow("POCZ_ODS1")), 0, lRow("POCZ_ODS1"))
			lWnMaOds.KwotaWn += IIf(IsDBNull(lRow("POCZ_ODSET")), 0, lRow("POCZ_ODSET"))

			lWnMa.KwotaWn += IIf(IsDBNull(lRow("POCZ_REMON")), 0, lRow("POCZ_REMON"))
			lWnMa.KwotaWn += IIf(IsDBNull(lRow("POCZ_C2001")), 0, lRow("POCZ_C2001"))

			lWnMa.KwotaWn += IIf(IsDBNull(lRow("NAL_CZYN")), 0, lRow("NAL_CZYN"))
			lWnMa.KwotaWn += IIf(IsDBNull(lRow("NA_KRNORMA")), 0, lRow("NA_KRNORMA"))
			lWnMa.KwotaWn += IIf(IsDBNull(lRow("NAL_KRED")), 0, lRow("NAL_KRED"))
			lWnMaOds.KwotaWn += IIf(IsDBNull(lRow("NAL_ODS1")), 0, lRow("NAL_ODS1"))
			lWnMaOds.KwotaWn += IIf(IsDBNull(lRow("NAL_ODSET")), 0, lRow("NAL_ODSET"))
			lWnMa.KwotaWn += IIf(IsDBNull(lRow("NAL_REMONT")), 0, lRow("NAL_REMONT"))
			lWnMa.KwotaWn += IIf(IsDBNull(lRow("NAL_C2001")), 0, lRow("NAL_C2001"))

			' Credit side: payments (WPL_*, WP_*). Continuing the example, WPL_CZYN 350 gives
			' KwotaMa 350 against the debit of 400.
			lWnMa.KwotaMa += IIf(IsDBNull(lRow("WPL_CZYN")), 0, lRow("WPL_CZYN"))
			lWnMa.KwotaMa += IIf(IsDBNull(lRow("WP_KRNORMA")), 0, lRow("WP_KRNORMA"))
			lWnMa.KwotaMa += IIf(IsDBNull(lRow("WPL_KRED")), 0, lRow("WPL_KRED"))
			lWnMaOds.KwotaMa += IIf(IsDBNull(lRow("WPL_ODS1")), 0, lRow("WPL_ODS1"))
			lWnMaOds.KwotaMa += IIf(IsDBNull(lRow("WPL_ODSET")), 0, lRow("WPL_ODSET"))
			lWnMa.KwotaMa += IIf(IsDBNull(lRow("WPL_REMONT")), 0, lRow("WPL_REMONT"))
			lWnMa.KwotaMa += IIf(IsDBNull(lRow("WPL_C2001")), 0, lRow("WPL_C2001"))

			Dim lObjDB As CDokumentKsiegowy = Nothing
			Dim lObjDBPoz As CPozycjaDokumentu = Nothing
			Dim lObjDBZap As CZapisKsiegowy = Nothing

			Try
				' Saldo's return value replaces both pairs. The tests below look only at the
				' returned amounts, so the document amounts come from Saldo and not from the raw
				' sums.
				lWnMa = lWnMa.Saldo()
				lWnMaOds = lWnMaOds.Saldo()

				' A document is created only when at least one side is non-zero, so tenants with a
				' zero result get no BO document.
				If lWnMa.KwotaWn <> 0 Or lWnMa.KwotaMa <> 0 Then
					lObjDB = Nothing

					lObjDB = New CDokumentKsiegowy
					' The BO register must already exist, which is why StartImportCzynszeFk
					' creates CRejestrDokumentow defaults before this runs. All three dates and
					' the period come from the first period in ObjApp.Okresy.
					lObjDB.RejestrDokumentow = ObjApp.RejestryDokumentow.GetItemByRole(CRejestrDokumentow.eRole.Bo)
					lObjDB.DataDokumentu = CType(ObjApp.Okresy.FirstItem, COkres).MinDate
					lObjDB.DataZdarzenia = CType(ObjApp.Okresy.FirstItem, COkres).MinDate
					lObjDB.DataWprowadzenia = CType(ObjApp.Okresy.FirstItem, COkres).MinDate
					lObjDB.Okres = ObjApp.Okresy.FirstItem
					' The number is "BO " followed by that period's year, so all opening documents
					' share one number.
					lObjDB.NrDokumentu = "BO " & CStr(lObjDB.Okres.Rok)
					lObjDB.TerminPlatnosci = lObjDB.Okres.MaxDate
					lObjDB.Tresc = "Bilans otwarcia konta: " & lStrNewNrKonta
					lObjDB.NrKontaBo = lStrNewNrKonta

					lObjDBPoz = Nothing
					' Each document has one position, and that position has one entry on the
					' tenant's new account carrying both the debit and the credit amount.
					lObjDBPoz = New CPozycjaDokumentu(lObjDB)
					lObjDBPoz.Opis = lObjDB.NrDokumentu

					lObjDBZap = Nothing
					lObjDBZap = New CZapisKsiegowy(lObjDBPoz)

					lObjDBZap.Konto = New CKonto(lStrNewNrKonta, "")
					lObjDBZap.KwotaWn = lWnMa.KwotaWn
					lObjDBZap.KwotaMa = lWnMa.KwotaMa

					lObjDBPoz.Zapisy.Add(lObjDBZap)

					lObjDB.Pozycje.Add(lObjDBPoz)
					lRet = lObjDB.Save()
				End If

				' Interest is booked only if the BO save succeeded, or was not needed, and the
				' interest debit is positive. Interest that is only a credit or zero is not
				' imported.
				If lRet.BResult = True And lWnMaOds.KwotaWn > 0 Then
					'utwórz jeszcze jeden dokument z odsetkami
					lObjOds = New CDokumentOdsetkowyKs
					lObjOds.DataDokumentu = CType(ObjApp.Okresy.FirstItem, COkres).MinDate
					lObjOds.DataZdarzenia = CType(ObjApp.Okresy.FirstItem, COkres).MinDate
					lObjOds.Konto = New CKonto(lStrNewNrKonta, "")
					lObjOds.Kwota = lWnMaOds.KwotaWn
					' The & operator binds more loosely than -, so the number is "ODS " followed
					' by the first period's year minus one. For year N it reads "ODS N-1".
					lObjOds.NrDokumentu = "ODS " & CType(ObjApp.Okresy.FirstItem, COkres).Rok - 1
					' The interest document is placed in month 1 of the first period's year rather
					' than in the first period object itself.
					lObjOds.Okres = ObjApp.Okresy.ItemByRokMiesiac(CType(ObjApp.Okresy.FirstItem, COkres).Rok, 1)
					lObjOds.Tresc = "Odsetki " & CType(ObjApp.Okresy.FirstItem, COkres).Rok - 1
					lRet = lObjOds.Save


				End If

			Catch objErr As Exception
				' Any exception becomes a failed OperationResult carrying its message, which stops
				' the caller's chain of steps.
				lRet = New OperationResult(False, objErr.Message)
			Finally
				lObjDBPoz = Nothing
				lObjDBZap = Nothing
			End Try
		End If

		Return lRet

	End Function

	''' <summary>
	''' Creates the parent account 204 and one settlement sub-account per loaded dictionary,
	''' numbered 1, 2, 3… in collection order. It then maps each dictionary entry to its full
	''' account number and books its opening balance. lObjSrcDb is only passed on to ImportBO204.
	''' </summary>
	Private Function ImportPlanKont(ByVal lObjSrcDb As CDaoDatabase, ByVal lIntRok As Integer) As OperationResult

		Dim lRet As New OperationResult
		Dim lRow As DataRow
		Dim lTable As DataTable
		Dim lImportAltadorItem As CImportAltadorItem
		Dim lObjKonto204 As New CKonto
		Dim lSlownik As CSlownik
		Dim lCnt As Integer = 0
		Dim lObjKonto As CKonto

		' The parent must be saved first so that its Id exists when the children are saved and
		' mapped.
		lObjKonto204.Nazwa = "Rozrachunki z tyt. opłat eksploatacyjnych"
		lObjKonto204.Nr = 204
		lRet = lObjKonto204.Save

		'Dodaj konta z kartoteki i ich zapisy bo/obroty
		If lRet.BResult = True Then
			'Pobranie słowników
			ObjApp.Slowniki.FillCollection(True)
			' The interest-type collection is loaded so that every sub-account can be given its
			' first item.
			ObjApp.RodzajeOdsetek.FillCollection(True)

			' The counter rises for every dictionary, even one whose account fails to save, so
			' account numbers follow the collection order.
			lCnt = 1
			For Each lSlownik In ObjApp.Slowniki
				lObjKonto = Nothing
				lObjKonto = New CKonto
				lObjKonto.Parent = lObjKonto204
				lObjKonto.Nazwa = lSlownik.Nazwa
				lObjKonto.Nr = lCnt
				lObjKonto.Rozrachunkowe = True

				lObjKonto.RodzajOdsetek = ObjApp.RodzajeOdsetek.FirstItem

				lObjKonto.Slownik = lSlownik
				lRet = lObjKonto.Save
				If lRet.BResult = True Then

					' The map row stores the sub-account number as the old key and the parent
					' 204's Id as the new id, under item name KONTO.
					AddImportItem(lObjKonto.NrKonta, lObjKonto204.Id, "KONTO", "", "")

					'Pozycje

					lTable = lSlownik.GetPozycjeSlownika
					For Each lRow In lTable.Rows
						lImportAltadorItem = Nothing
						' An item is built from the new Id with an empty old key and its OldStrId
						' is read back. This reverse lookup yields the tenant's seven-digit NUMER
						' saved by ImportSlownikLBudynki.
						lImportAltadorItem = New CImportAltadorItem("", CInt(lRow("Id")), "POZYCJASLOWNIKAL")

						' The full account number is the sub-account number followed by the
						' entry's own NrKonta column. It is stored in OldItemName, with NewId 0
						' and the tenant key as OldStrId.
						AddImportItem(lImportAltadorItem.OldStrId, 0, "KONTO", lObjKonto.NrKonta & lRow("NrKonta"), "")

						'Saldo początkowe 204-1-1
						lRet = ImportBO204(lObjSrcDb, lObjKonto.NrKonta & lRow("NrKonta"), lImportAltadorItem.OldStrId)
					Next
				End If
				lCnt += 1
			Next
		End If

		'pomocnczy konto
		lObjKonto204 = Nothing
		lObjKonto = Nothing

		' Only the result of the last save or ImportBO204 call reaches the caller, because lRet is
		' overwritten on every iteration.
		Return lRet
	End Function

	''' <summary>
	''' Creates a cold-water and a hot-water meter type and then, for each flat, the number of
	''' meters of each kind implied by its LOKATOR row. Each meter is linked to the flat with factor
	''' 1.
	''' </summary>
	Private Function ImportWodomierze(ByVal lObjSrcDb As CDaoDatabase) As OperationResult

		Dim lRet As New OperationResult
		Dim lCntRyZ As Integer = 0
		Dim lCntRyCw As Integer = 0
		Dim lCnt As Integer
		Dim lBudynek As CBudynek
		Dim lTable As DataTable
		Dim lRow As DataRow
		Dim lImportAltadorItem As CImportAltadorItem
		Dim lLokal As CLokal
		Dim lMiernikLokalu As CMiernikLokalu
		Dim lTmpLokatorNr As String
		Dim lMiernik As CMiernik

		' The buildings are reloaded so the loop sees the flats that ImportLokale has just saved.
		ObjApp.BudynkiAll.FillCollection(True)

		' The two meter types are saved before any meter refers to them. Their save results are
		' not checked.
		Dim lTypMiernikaZ As New CTypMiernika
		lTypMiernikaZ.Jm = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.m3)
		lTypMiernikaZ.Nazwa = "Licznik zimnej wody"
		lTypMiernikaZ.RodzajPomiaru = CTypMiernika.eRodzajPomiaru.Zuzycie
		lTypMiernikaZ.Symbol = "LZW"
		lTypMiernikaZ.Save()

		Dim lTypMiernikaCw As New CTypMiernika
		lTypMiernikaCw.Jm = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.m3)
		lTypMiernikaCw.Nazwa = "Licznik ciepłej wody"
		lTypMiernikaCw.RodzajPomiaru = CTypMiernika.eRodzajPomiaru.Zuzycie
		lTypMiernikaCw.Symbol = "LCW"
		lTypMiernikaCw.Save()


		'utworz wodomierz dla każdego lokatora
		For Each lBudynek In ObjApp.BudynkiAll
			' Every flat of every building is visited, and the flat is linked back to its source
			' row through the LOKAL key map.
			For Each lLokal In lBudynek.Lokale
				' Reverse lookup from the flat's new Id gives the seven-digit NUMER that
				' ImportLokale stored as the LOKAL key.
				lImportAltadorItem = New CImportAltadorItem("", lLokal.Id, "LOKAL")

				' This query does not apply V_WHERE, so the row is found by NUMER alone.
				lTable = lObjSrcDb.GetDataTableBySql("SELECT * FROM LOKATOR WHERE Format(NUMER, '0000000') = '" & lImportAltadorItem.OldStrId & "'")

				' Meters are created only when exactly one source row matches. Zero or duplicate
				' rows leave the flat without meters.
				If lTable.Rows.Count = 1 Then
					lRow = lTable.Rows(0)

					' Both counters are reset for each flat, so counts never carry over between
					' flats.
					lCntRyZ = 0
					lCntRyCw = 0

					' Meters are considered only when ODCZYT_WOD is non-null and non-zero. Inside
					' that, each meter column must be non-null and differ from 0, 50 and 52.
					If Not IsDBNull(lRow("ODCZYT_WOD")) Then
						If lRow("ODCZYT_WOD") <> 0 Then
							If Not IsDBNull(lRow("WODOM_ZIM")) Then
								If lRow("WODOM_ZIM") <> 0 Then
									If lRow("WODOM_ZIM") <> 50 Then
										If lRow("WODOM_ZIM") <> 52 Then
											' The prefix is the first three characters of the
											' padded NUMER. For a five-digit NUMER it is "00" plus
											' the first digit, so NUMER 61234 becomes "0061234"
											' and gives prefix "006".
											lTmpLokatorNr = Left(Format(lRow("NUMER"), "0000000"), 3)
											If lTmpLokatorNr = "001" _
											Or lTmpLokatorNr = "002" _
											Or lTmpLokatorNr = "003" _
											Or lTmpLokatorNr = "004" _
											Or lTmpLokatorNr = "005" _
											Or lTmpLokatorNr = "008" _
											Or lTmpLokatorNr = "009" Then
												lCntRyZ += 2
											ElseIf lTmpLokatorNr = "006" _
											Or lTmpLokatorNr = "007" Then
												lCntRyZ += 2
											End If
										End If
									End If
								End If
							End If
							' Hot water gives two meters for prefixes 006 and 007 and one meter
							' otherwise. So NUMER 61234 gets 2 cold and 2 hot meters, while NUMER
							' 31234 (prefix "003") gets 2 cold and 1 hot.
							If Not IsDBNull(lRow("WODOM_CIEP")) Then
								If lRow("WODOM_CIEP") <> 0 Then
									If lRow("WODOM_CIEP") <> 50 Then
										If lRow("WODOM_CIEP") <> 52 Then
											lTmpLokatorNr = Left(Format(lRow("NUMER"), "0000000"), 3)
											If lTmpLokatorNr = "006" _
											Or lTmpLokatorNr = "007" Then
												lCntRyCw += 2
											Else
												lCntRyCw += 1
											End If
										End If
									End If
								End If
							End If

							' Meter numbers restart at 1 for every flat, so numbers such as "LZW
							' 1" and "LZW 2" repeat across flats.
							For lCnt = 1 To lCntRyZ
								lMiernik = Nothing
								lMiernik = New CMiernik
								lMiernik.DataDo = CDate("2008-12-31")
								lMiernik.NrMiernika = lTypMiernikaZ.Symbol & " " & lCnt
								lMiernik.TypMiernika = lTypMiernikaZ
								lRet = lMiernik.Save()
								If lRet.BResult = True Then
									lMiernikLokalu = Nothing
									lMiernikLokalu = New CMiernikLokalu(lLokal)
									lMiernikLokalu.Miernik = lMiernik
									' Each meter is linked to exactly one flat with factor 1. A
									' link is attempted only if the meter itself saved, and the
									' link's own save result is not checked.
									lMiernikLokalu.Wskaznik = 1
									lMiernikLokalu.Save()
								End If
							Next

							For lCnt = 1 To lCntRyCw
								lMiernik = Nothing
								lMiernik = New CMiernik
								lMiernik.DataDo = CDate("2008-12-31")
								lMiernik.NrMiernika = lTypMiernikaCw.Symbol & " " & lCnt
								lMiernik.TypMiernika = lTypMiernikaCw
								lRet = lMiernik.Save()
								If lRet.BResult = True Then
									lMiernikLokalu = Nothing
									lMiernikLokalu = New CMiernikLokalu(lLokal)
									lMiernikLokalu.Miernik = lMiernik
									lMiernikLokalu.Wskaznik = 1
									lMiernikLokalu.Save()
								End If

							Next
						End If
					End If
				End If

			Next
		Next

		Return lRet
	End Function

	''' <summary>
	''' Gives each flat one CSkladnikDlaLokalu per component whose LOKATOR column holds a non-zero
	''' value. Area-based components store a price per square metre with the flat area as quantity.
	''' Flat-rate components store the column value with quantity 1.
	''' </summary>
	Private Function ImportSkladnikiLokali(ByVal lObjSrcDb As CDaoDatabase) As OperationResult
		Dim lRet As New OperationResult
		Dim lFlImport As Boolean
		Dim lBudynek As CBudynek
		Dim lRow As DataRow
		Dim lTable As DataTable
		Dim lSkladnikLokalu As CSkladnikDlaLokalu
		Dim lImportAltadorItem As CImportAltadorItem
		Dim lLokal As CLokal

		lFlImport = False
		ObjApp.BudynkiAll.FillCollection(True)

		'składniki
		ObjApp.Skladniki.FillCollection(True)

		'utworz skladniklokalu dla kazdego lokatora
		Dim lSkladnik As CSkladnik
		' Both the buildings and the components are reloaded, so this loop sees what ImportLokale
		' and ImportSkladniki just saved.
		For Each lBudynek In ObjApp.BudynkiAll
			For Each lLokal In lBudynek.Lokale
				lImportAltadorItem = New CImportAltadorItem("", lLokal.Id, "LOKAL")

				' As in ImportWodomierze, the row is found by NUMER without V_WHERE, and only a
				' single match is used.
				lTable = lObjSrcDb.GetDataTableBySql("SELECT * FROM LOKATOR WHERE Format(NUMER, '0000000') = '" & lImportAltadorItem.OldStrId & "'")

				If lTable.Rows.Count = 1 Then
					lRow = lTable.Rows(0)

					' A fresh CSkladnikDlaLokalu is built for every component, and lFlImport
					' decides whether it is saved.
					For Each lSkladnik In ObjApp.Skladniki
						lSkladnikLokalu = Nothing
						lSkladnikLokalu = New CSkladnikDlaLokalu(lLokal)
						lSkladnikLokalu.Skladnik = New CSkladnik(lSkladnik.Id)
						lSkladnikLokalu.Jm = lSkladnik.Jm
						lSkladnikLokalu.StawkaVat = lSkladnik.StawkaVat
						lFlImport = False

						' Reverse lookup turns the component Id into the key given in
						' ImportSkladniki. Most keys are also LOKATOR column names, so the key is
						' used to index the row.
						lImportAltadorItem = New CImportAltadorItem("", lSkladnik.Id, "SKLADNIK")

						Select Case lImportAltadorItem.OldStrId
							Case "CZYNSZ"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									' The monthly amount is divided by the flat area and rounded
									' to two decimals through Format. For example, 250.00 over 60
									' m2 gives 4.1666…, formatted as "4.17". The same price goes
									' to both net and gross.
									lSkladnikLokalu.CenaNetto = PVToDecimal(Format(lRow(lImportAltadorItem.OldStrId) / lLokal.Powierzchnia, "### ### ##0.00"), 2)
									lSkladnikLokalu.CenaBrutto = PVToDecimal(Format(lRow(lImportAltadorItem.OldStrId) / lLokal.Powierzchnia, "### ### ##0.00"), 2)
									lSkladnikLokalu.Ilosc = lLokal.Powierzchnia
								End If
							Case "CO"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = PVToDecimal(Format(lRow(lImportAltadorItem.OldStrId) / lLokal.Powierzchnia, "### ### ##0.00"), 2)
									lSkladnikLokalu.CenaBrutto = PVToDecimal(Format(lRow(lImportAltadorItem.OldStrId) / lLokal.Powierzchnia, "### ### ##0.00"), 2)
									lSkladnikLokalu.Ilosc = lLokal.Powierzchnia
								End If
							' Flat-rate components take the column value as the price with
							' quantity 1, unchanged.
							Case "ABON_Z_WOD"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.CenaBrutto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.Ilosc = 1
								End If
							Case "STALA_CW"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.CenaBrutto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.Ilosc = 1
								End If
							Case "GARAZ"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.CenaBrutto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.Ilosc = 1
								End If
							' Both garage-management components read the one ZARZ_GARAZ column.
							' This case applies when the extra area is positive and differs from
							' the flat area, and the price is spread over PowierzchniaDod.
							Case "ZARZ_GARAZ_POWDOD"
								If Not IsDBNull(lRow("ZARZ_GARAZ")) Then
									If lRow("ZARZ_GARAZ") <> 0 Then
										If lLokal.Powierzchnia <> lLokal.PowierzchniaDod And lLokal.PowierzchniaDod > 0 Then
											lFlImport = True
											lSkladnikLokalu.CenaNetto = PVToDecimal(Format(lRow("ZARZ_GARAZ") / lLokal.PowierzchniaDod, "### ### ##0.00"), 2)
											lSkladnikLokalu.CenaBrutto = PVToDecimal(Format(lRow("ZARZ_GARAZ") / lLokal.PowierzchniaDod, "### ### ##0.00"), 2)
											lSkladnikLokalu.Ilosc = lLokal.PowierzchniaDod
										End If
									End If
								End If
							Case "ZARZ_GARAZ_M2"
								If Not IsDBNull(lRow("ZARZ_GARAZ")) Then
									If lRow("ZARZ_GARAZ") <> 0 Then
										' The m2 variant applies only when both areas are equal,
										' so for a given flat at most one of the two garage
										' components is saved.
										If lLokal.Powierzchnia = lLokal.PowierzchniaDod Then
											lFlImport = True
											lSkladnikLokalu.CenaNetto = PVToDecimal(Format(lRow("ZARZ_GARAZ") / lLokal.Powierzchnia, "### ### ##0.00"), 2)
											lSkladnikLokalu.CenaBrutto = PVToDecimal(Format(lRow("ZARZ_GARAZ") / lLokal.Powierzchnia, "### ### ##0.00"), 2)
											lSkladnikLokalu.Ilosc = lLokal.Powierzchnia
										End If
									End If
								End If
							Case "STALA_GAZ"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.CenaBrutto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.Ilosc = 1
								End If
							Case "PIWNICA"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.CenaBrutto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.Ilosc = 1
								End If
							Case "SATELITA"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.CenaBrutto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.Ilosc = 1
								End If
							Case "FUND_REMON"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = PVToDecimal(Format(lRow(lImportAltadorItem.OldStrId) / lLokal.Powierzchnia, "### ### ##0.00"), 2)
									lSkladnikLokalu.CenaBrutto = PVToDecimal(Format(lRow(lImportAltadorItem.OldStrId) / lLokal.Powierzchnia, "### ### ##0.00"), 2)
									lSkladnikLokalu.Ilosc = lLokal.Powierzchnia
								End If
							Case "F_REM_CEL"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = PVToDecimal(Format(lRow(lImportAltadorItem.OldStrId) / lLokal.Powierzchnia, "### ### ##0.00"), 2)
									lSkladnikLokalu.CenaBrutto = PVToDecimal(Format(lRow(lImportAltadorItem.OldStrId) / lLokal.Powierzchnia, "### ### ##0.00"), 2)
									lSkladnikLokalu.Ilosc = lLokal.Powierzchnia
								End If
							Case "ODCZYT_WOD"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.CenaBrutto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.Ilosc = 1
								End If
							Case "KRED_NORMA"
								lFlImport = (Not IsDBNull(lRow(lImportAltadorItem.OldStrId)) AndAlso lRow(lImportAltadorItem.OldStrId) <> 0)
								If lFlImport = True Then
									lSkladnikLokalu.CenaNetto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.CenaBrutto = lRow(lImportAltadorItem.OldStrId)
									lSkladnikLokalu.Ilosc = 1
								End If
						End Select

						' Only components with a usable value are saved. The key map gets one
						' SKLADNIKDLALOKALU row per saved item, and all rows for one component
						' share the same OldStrId.
						If lFlImport = True Then
							'add skladnik
							lRet = lSkladnikLokalu.Save()

							If lRet.BResult = True Then AddImportItem(lImportAltadorItem.OldStrId, lSkladnikLokalu.Id, "SKLADNIKDLALOKALU")
						End If
					Next
				End If

			Next
		Next

		Return lRet
	End Function

	''' <summary>
	''' Creates the fixed list of rent components, all in the first component set and with the VAT
	''' rate named "Zw". Each is mapped under item name SKLADNIK with a key that
	''' ImportSkladnikiLokali matches against LOKATOR columns.
	''' </summary>
	Private Function ImportSkladniki(ByVal lObjSrcDb As CDaoDatabase) As OperationResult
		Dim lRet As New OperationResult
		Dim lCtArr As New Collection
		Dim lArr() As String
		Dim lSkladnik As CSkladnik
		Dim lJMNone, lJMM2, lJMm2P, lJMm3, lJMOsoba, lJMLokal As CJm
		Dim lVat23 As CStawkaVat

		'przygotowanie I obsługa CT v 2009
		ObjApp.JednostkiMiar.FillCollection(True)
		' Units, VAT rates and component sets are reloaded so the lookups below see the defaults
		' created just before this step.
		ObjApp.StawkiVat.FillCollection(True)
		ObjApp.ZestawySkladnikow.FillCollection(True)

		lJMM2 = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.M2)
		lJMm3 = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.m3)
		lJMOsoba = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Osoba)
		lJMm2P = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.M2Dod)
		lJMLokal = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal)
		lJMNone = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.None)
		' The rate is looked up by the name "Zw" whatever the variable name says, and every
		' component gets this one rate.
		lVat23 = ObjApp.StawkiVat.GetStawkaByName("Zw")

		' Each entry is "name;unit Id;sort;VAT Id;key", split on ";". The indexes 0 to 4 used in
		' the loop below depend on this exact field order.
		lCtArr.Add(PVToStrArray("Czynsz podstawowy;" & lJMM2.Id & ";0;" & lVat23.Id & ";CZYNSZ", ";"), , , )
		lCtArr.Add(PVToStrArray("Opłata CO;" & lJMM2.Id & ";1;" & lVat23.Id & ";CO", ";"), , , )
		lCtArr.Add(PVToStrArray("Abonament wody zimnej;" & lJMLokal.Id & ";2;" & lVat23.Id & ";ABON_Z_WOD", ";"), , , )
		lCtArr.Add(PVToStrArray("Oplata stała CW (podgrzanie);" & lJMLokal.Id & ";3;" & lVat23.Id & ";STALA_CW", ";"), , , )
		lCtArr.Add(PVToStrArray("Opłata za garaż;" & lJMNone.Id & ";4;" & lVat23.Id & ";GARAZ", ";"), , , )
		lCtArr.Add(PVToStrArray("Zarządzanie garażem (pow.dod.);" & lJMm2P.Id & ";5;" & lVat23.Id & ";ZARZ_GARAZ_POWDOD", ";"), , , )
		lCtArr.Add(PVToStrArray("Zarządzanie garażem (m2);" & lJMM2.Id & ";6;" & lVat23.Id & ";ZARZ_GARAZ_M2", ";"), , , )
		lCtArr.Add(PVToStrArray("Opłata stała pomiar gazu;" & lJMLokal.Id & ";7;" & lVat23.Id & ";STALA_GAZ", ";"), , , )
		lCtArr.Add(PVToStrArray("Piwnica;" & lJMNone.Id & ";8;" & lVat23.Id & ";PIWNICA", ";"), , , )
		lCtArr.Add(PVToStrArray("Antena satelitarna;" & lJMLokal.Id & ";9;" & lVat23.Id & ";SATELITA", ";"), , , )
		lCtArr.Add(PVToStrArray("Fundusz remontowy;" & lJMM2.Id & ";10;" & lVat23.Id & ";FUND_REMON", ";"), , , )
		lCtArr.Add(PVToStrArray("Fundusz remontowy celowy;" & lJMM2.Id & ";11;" & lVat23.Id & ";F_REM_CEL", ";"), , , )
		lCtArr.Add(PVToStrArray("Odczyt wodomierzy;" & lJMLokal.Id & ";12;" & lVat23.Id & ";ODCZYT_WOD", ";"), , , )
		lCtArr.Add(PVToStrArray("Kredyt;" & lJMLokal.Id & ";13;" & lVat23.Id & ";KRED_NORMA", ";"), , , )

		For Each lArr In lCtArr
			lSkladnik = New CSkladnik
			lSkladnik.Nazwa = lArr(0)
			lSkladnik.Opis = lArr(0)
			lSkladnik.Jm = New CJm(CInt(lArr(1)))
			lSkladnik.Sort = CInt(lArr(2))
			lSkladnik.StawkaVat = New CStawkaVat(CInt(lArr(3)))
			lSkladnik.VatOd = CApp.eVatOd.Netto
			' ZestawySkladnikow(0) is the first loaded set, so every component joins that same
			' set.
			lSkladnik.ZestawSkladnikow = ObjApp.ZestawySkladnikow(0)
			lSkladnik.Save()

			' This check reads lRet, which nothing in this loop assigns, so mapping does not
			' depend on the result of lSkladnik.Save.
			If lRet.BResult = True Then AddImportItem(lArr(4), lSkladnik.Id, "SKLADNIK")

		Next

		lSkladnik = Nothing

		Return lRet

	End Function

	''' <summary>
	''' Creates the flats of each imported building from the LOKATOR rows whose padded NUMER starts
	''' with the building's five-character key. Each flat gets its type, person count, areas, number
	''' and one payer record pointing to the tenant entry, and is then mapped under LOKAL.
	''' </summary>
	Private Function ImportLokale(ByVal lObjSrcDb As CDaoDatabase) As OperationResult
		Dim lRet As New OperationResult
		Dim lBudynek As CBudynek
		Dim lRow As DataRow
		Dim lTable As DataTable
		Dim lLokal As CLokal
		Dim lImportAltadorItem As CImportAltadorItem
		Dim lPozycjaSlownika As CPozycjaSlownika
		Dim lPlatnik As CPlatnikLokalu

		' The buildings are reloaded so the loop covers those saved by ImportBudynki.
		ObjApp.BudynkiAll.FillCollection(True)
		For Each lBudynek In ObjApp.BudynkiAll

			' Reverse lookup gives the building's five-character key, for example "00102" for
			' NUMER 10203.
			lImportAltadorItem = New CImportAltadorItem("", lBudynek.Id, "BUDYNEK")


			lTable = lObjSrcDb.GetDataTableBySql("SELECT * FROM LOKATOR WHERE " & V_WHERE & " AND MID(Format(NUMER, '0000000'), 1, 5) = '" & lImportAltadorItem.OldStrId & "'")
			For Each lRow In lTable.Rows
				lLokal = Nothing
				lLokal = New CLokal(lBudynek)

				' The flat type is found by the concatenated TYP and RODZAJ, the same key
				' ImportTypyLokali saved.
				lImportAltadorItem = New CImportAltadorItem(lRow("TYP") & lRow("RODZAJ"), 0, "TYPLOKALU")

				lLokal.TypLokalu = New CTypLokalu(lImportAltadorItem.NewId)

				lLokal.IloscIzb = 0
				If Not IsDBNull(lRow("IL_OSOB")) Then lLokal.IloscOsob = lRow("IL_OSOB")
				' The flat number is the last two digits of the padded NUMER with any leading zero
				' removed. For NUMER 10203, "0010203" ends in "03", which gives "3".
				lLokal.NrLokalu = Format(CInt(Right(Format(lRow("NUMER"), "0000000"), 2)), "0")
				If Not IsDBNull(lRow("POWIERZCH")) Then lLokal.Powierzchnia = lRow("POWIERZCH")
				If Not IsDBNull(lRow("POW_GARAZU")) Then lLokal.PowierzchniaDod = lRow("POW_GARAZU")
				' The flat number always comes from CInt, so it is numeric here and Sort gets the
				' same integer.
				If IsNumeric(lLokal.NrLokalu) Then lLokal.Sort = CType(lLokal.NrLokalu, Integer)
				lLokal.Udzial = 0
				' The seven-digit NUMER selects the tenant entry that ImportSlownikLBudynki saved
				' for this row.
				lImportAltadorItem = New CImportAltadorItem(Format(lRow("NUMER"), "0000000"), 0, "POZYCJASLOWNIKAL")
				lPozycjaSlownika = Nothing
				lPozycjaSlownika = New CPozycjaSlownika(lImportAltadorItem.NewId)

				lPlatnik = Nothing
				lPlatnik = New CPlatnikLokalu(lLokal)
				' Without DAT_ZAJEC the payer starts at the minimum date of the BO period.
				If Not IsDBNull(lRow("DAT_ZAJEC")) Then lPlatnik.DataOd = lRow("DAT_ZAJEC") Else lPlatnik.DataOd = ObjApp.Okresy.ItemBo.MinDate
				' V_WHERE admits only rows with DAT_ZWOLN empty, so for the rows read here the
				' payer's end date is always DateTimePicker.MaxDateTime.
				If Not IsDBNull(lRow("DAT_ZWOLN")) Then lPlatnik.DataDo = lRow("DAT_ZWOLN") Else lPlatnik.DataDo = DateTimePicker.MaxDateTime
				' The same tenant entry is set as both payer and owner of the flat.
				lPlatnik.Platnik = lPozycjaSlownika
				lPlatnik.Wlasciciel = lPozycjaSlownika
				lLokal.Platnicy.Add(lPlatnik)

				lRet = lLokal.Save()
				' The flat is mapped by its seven-digit NUMER. ImportSkladnikiLokali and
				' ImportWodomierze use this key to find the LOKATOR row again.
				If lRet.BResult = True Then AddImportItem(Format(lRow("NUMER"), "0000000"), lLokal.Id, "LOKAL")

			Next
		Next

		Return lRet
	End Function

	''' <summary>
	''' Creates one flat type per distinct non-null pair of TYP and RODZAJ among the filtered
	''' tenants. The type is named and mapped by the two values joined together.
	''' </summary>
	Private Function ImportTypyLokali(ByVal lObjSrcDb As CDaoDatabase) As OperationResult
		Dim lRet As New OperationResult
		Dim lRow As DataRow
		Dim lTable As DataTable
		Dim lTypLokalu As CTypLokalu

		' Grouping on both columns together with the HAVING clause yields each pair once and drops
		' pairs with a null part.
		lTable = lObjSrcDb.GetDataTableBySql("SELECT TYP, RODZAJ FROM LOKATOR WHERE " & V_WHERE & " GROUP BY TYP, RODZAJ HAVING (NOT (TYP IS NULL)) AND (NOT (RODZAJ IS NULL))")
		For Each lRow In lTable.Rows
			lTypLokalu = New CTypLokalu()
			' No separator is added, so TYP "A" with RODZAJ "B" gives the name and key "AB".
			lTypLokalu.Nazwa = lRow("TYP") & lRow("RODZAJ")
			lRet = lTypLokalu.Save
			If lRet.BResult = True Then AddImportItem(lRow("TYP") & lRow("RODZAJ"), lTypLokalu.Id, "TYPLOKALU")
		Next

		Return lRet
	End Function

	''' <summary>
	''' Creates one building per distinct five-character NUMER prefix. The building is attached to
	''' its estate, property and tenant dictionary through the key map entries written by the
	''' earlier steps.
	''' </summary>
	Private Function ImportBudynki(ByVal lObjSrcDb As CDaoDatabase) As OperationResult
		Dim lRet As New OperationResult
		Dim lRowNrOsBud As DataRow
		Dim lTableNrOsBud, lTable As DataTable
		Dim lBudynek As CBudynek
		Dim lNazwaUlica As String = ""
		Dim lImportAltadorItem As CImportAltadorItem

		' The first five characters of the seven-digit padded NUMER form the building key.
		' Five-digit numbers are padded with "00", so NUMER 12345 gives "00123".
		lTableNrOsBud = lObjSrcDb.GetDataTableBySql("SELECT MID(Format(NUMER, '0000000'), 1, 5) AS NrOsBud FROM LOKATOR WHERE " & V_WHERE & " GROUP BY MID(Format(NUMER, '0000000'), 1, 5)")
		For Each lRowNrOsBud In lTableNrOsBud.Rows

			lBudynek = Nothing
			lBudynek = New CBudynek

			' This query has no V_WHERE, so the estate name may come from a row the other steps
			' skip. The first non-null value wins.
			lTable = lObjSrcDb.GetDataTableBySql("SELECT OSIEDLE FROM LOKATOR WHERE NOT OSIEDLE IS NULL AND MID(Format(NUMER, '0000000'), 1, 5) = '" & lRowNrOsBud("NrOsBud") & "'")
			If lTable.Rows.Count > 0 Then
				lNazwaUlica = lTable.Rows(0)("OSIEDLE")
			Else
				' Without any OSIEDLE value the key "0" is looked up. ImportOsiedla maps only
				' non-null estate names.
				lNazwaUlica = "0"
			End If
			lImportAltadorItem = New CImportAltadorItem(lNazwaUlica, 0, "OSIEDLE")

			lBudynek.Parent = New COsiedle(lImportAltadorItem.NewId)

			' The property is found by the same building key that ImportNieruchomosci mapped.
			lImportAltadorItem = New CImportAltadorItem(lRowNrOsBud("NrOsBud"), 0, "NIERUCHOMOSC")

			lBudynek.Nieruchomosc = New CNieruchomosc(lImportAltadorItem.NewId)

			' The building name is copied from the property loaded by its new Id, so it matches
			' the property's street-based name.
			lBudynek.Nazwa = lBudynek.Nieruchomosc.Nazwa

			lBudynek.Poczta = "08-500 Altador"

			' The street uses V_WHERE, unlike the property name. Its fallback is the bare building
			' key rather than "Budynek " plus the key.
			lTable = lObjSrcDb.GetDataTableBySql("SELECT ULICA FROM LOKATOR WHERE " & V_WHERE & " AND MID(Format(NUMER, '0000000'), 1, 5) = '" & lRowNrOsBud("NrOsBud") & "'")
			If lTable.Rows.Count > 0 Then
				If Not IsDBNull(lTable.Rows(0)("ULICA")) Then
					lNazwaUlica = PVToNormalCase(lTable.Rows(0)("ULICA"))
				Else
					lNazwaUlica = lRowNrOsBud("NrOsBud")
				End If
			Else
				lNazwaUlica = lRowNrOsBud("NrOsBud")
			End If

			lBudynek.Ulica = lNazwaUlica

			' The tenant dictionary is found by the building key, mapped under SLOWNIKL by
			' ImportSlownikLBudynki.
			lImportAltadorItem = New CImportAltadorItem(lRowNrOsBud("NrOsBud"), 0, "SLOWNIKL")

			lBudynek.Slownik = New CSlownik(lImportAltadorItem.NewId)

			lBudynek.SposobKsiegowania = CBudynek.eSposobKsiegowania.EwKsiegowa

			lRet = lBudynek.Save()
			' Mapped under BUDYNEK by the five-character key, which ImportLokale later reads back
			' through a reverse lookup.
			If lRet.BResult = True Then AddImportItem(CStr(lRowNrOsBud("NrOsBud")), lBudynek.Id, "BUDYNEK")
		Next

		Return lRet
	End Function

	''' <summary>
	''' Creates one estate per distinct non-null OSIEDLE value among the filtered tenants, named
	''' "Osiedle " plus the value and mapped by the raw value.
	''' </summary>
	Private Function ImportOsiedla(ByVal lObjSrcdb As CDaoDatabase) As OperationResult
		Dim lRet As New OperationResult
		Dim lRow As DataRow
		Dim lTable As DataTable
		Dim lOsiedle As COsiedle

		' GROUP BY together with the HAVING clause yields each estate value once and excludes
		' nulls.
		lTable = lObjSrcdb.GetDataTableBySql("SELECT OSIEDLE FROM LOKATOR WHERE " & V_WHERE & " GROUP BY OSIEDLE HAVING (NOT (OSIEDLE IS NULL))")
		For Each lRow In lTable.Rows
			lOsiedle = New COsiedle
			lOsiedle.Nazwa = "Osiedle " & lRow("OSIEDLE")
			lRet = lOsiedle.Save()

			' The key is the raw OSIEDLE value without the "Osiedle " prefix, which is how
			' ImportBudynki looks it up.
			If lRet.BResult = True Then AddImportItem(lRow("OSIEDLE"), lOsiedle.Id, "OSIEDLE")

		Next

		Return lRet
	End Function

	''' <summary>
	''' Creates one property per building key. Each is named after the first street found for the
	''' key, or "Budynek " plus the key, and is mapped under NIERUCHOMOSC.
	''' </summary>
	Private Function ImportNieruchomosci(ByVal lObjsrcdb As CDaoDatabase) As OperationResult
		Dim lRet As New OperationResult
		Dim lRowNrOsBud As DataRow
		Dim lTableNrOsBud As DataTable
		Dim lNieruchomosc As CNieruchomosc
		Dim lNazwaNieruchomosci As String = ""
		Dim lTable As DataTable

		lTableNrOsBud = lObjsrcdb.GetDataTableBySql("SELECT MID(Format(NUMER, '0000000'), 1, 5) AS NrOsBud FROM LOKATOR WHERE " & V_WHERE & " GROUP BY MID(Format(NUMER, '0000000'), 1, 5)")
		For Each lRowNrOsBud In lTableNrOsBud.Rows

			' Unlike the key list above, this street query has no V_WHERE, so any row with the key
			' prefix can supply the name.
			lTable = lObjsrcdb.GetDataTableBySql("SELECT ULICA FROM LOKATOR WHERE MID(Format(NUMER, '0000000'), 1, 5) = '" & lRowNrOsBud("NrOsBud") & "'")
			If lTable.Rows.Count > 0 Then
				If Not IsDBNull(lTable.Rows(0)("ULICA")) Then
					lNazwaNieruchomosci = PVToNormalCase(lTable.Rows(0)("ULICA"))
				Else
					' For example, key "00123" with no street gives "Budynek 00123".
					lNazwaNieruchomosci = "Budynek " & lRowNrOsBud("NrOsBud")
				End If
			Else
				lNazwaNieruchomosci = "Budynek " & lRowNrOsBud("NrOsBud")
			End If

			lNieruchomosc = New CNieruchomosc
			lNieruchomosc.Nazwa = lNazwaNieruchomosci
			lRet = lNieruchomosc.Save()

			' Mapped by the building key so that ImportBudynki can attach the building to this
			' property.
			If lRet.BResult = True Then AddImportItem(CStr(lRowNrOsBud("NrOsBud")), lNieruchomosc.Id, "NIERUCHOMOSC")
		Next

		Return lRet
	End Function

	''' <summary>
	''' Copies one dBase table from a folder into the given MDB using a Jet SELECT INTO … IN query
	''' run on the dBase connection. The destination table must not already exist, which the fresh
	''' MDB ensures.
	''' </summary>
	Private Function CopyDbfTableToMdb(ByVal lStrDbfDataSource As String, ByVal lStrSrcTableName As String, ByVal lStrDestTableName As String, ByVal lStrMdbFileName As String) As OperationResult
		Dim lRet As New OperationResult

		Dim lObjDbf As New CDBaseDatabase
		lRet = lObjDbf.Open(lStrDbfDataSource)
		' Single quotes in the MDB path are doubled so that the quoted IN path stays valid. The
		' table names are inserted as given.
		If lRet.BResult = True Then lRet = lObjDbf.ExecuteNonQuery("SELECT " & lStrSrcTableName & ".* INTO [" & lStrDestTableName & "] IN '" & Replace(lStrMdbFileName, "'", "''") & "' FROM " & lStrSrcTableName & "")
		' The dBase connection is closed whether or not the copy succeeded, so each call opens its
		' own connection.
		lObjDbf.Close()

		Return lRet
	End Function

	''' <summary>
	''' Empties every table in lObjTables in up to 100 passes. A DELETE that fails in one pass is
	''' tried again in the next, by which time other tables may have been emptied. The passes stop
	''' after the first pass with no failed delete.
	''' </summary>
	Friend Function DeleteData() As OperationResult
		Dim lRet As New OperationResult
		Dim lFlDeleted As Boolean
		Dim lItem As CListItem
		Dim lCounter As Integer

		lFlDeleted = True
		' The limit of 100 passes ends the loop even if some table can never be emptied. In that
		' case lFlDeleted stays False, but only the last lRet is returned.
		For lCounter = 1 To 100
			lFlDeleted = True
			For Each lItem In lObjTables
				lRet = IsEmptyTable(lItem.Text)

				' A False result from IsEmptyTable means the table still has rows, not that an
				' error occurred.
				If lRet.BResult = False Then
					lRet = DeleteDataFromTable(lItem.Text)
					If lRet.BResult = False Then
						lFlDeleted = False
					End If
				End If
			Next lItem
			' A pass with no failed deletes means every table is empty, so further passes are not
			' needed.
			If lFlDeleted = True Then Exit For
		Next lCounter

		Return lRet
	End Function

#End Region 'Friend procedures

#Region "Private procedures"

	''' <summary>
	''' Deletes every row of the named table through the application connection. The name is
	''' inserted as given.
	''' </summary>
	Private Function DeleteDataFromTable(ByVal lStrTableName As String) As OperationResult
		Dim lRet As New OperationResult

		lRet = ObjApp.Db.ExecuteNonQuerySqlCommand("DELETE FROM " & lStrTableName)

		Return lRet
	End Function

	''' <summary>
	''' Returns a failed result when the table has rows and keeps the initial result when its count
	''' is 0. DeleteData relies on this inverted meaning.
	''' </summary>
	Private Function IsEmptyTable(ByVal lStrTableName As String) As OperationResult
		Dim lCount As Integer
		Dim lRet As New OperationResult

		lCount = 0
		lCount = CInt(ObjApp.Db.ExecuteScalar("SELECT Count(*) AS Ilosc FROM " & lStrTableName))
		' Only a positive count changes the result. A count of zero keeps the default result.
		If lCount > 0 Then
			lRet = New OperationResult(False)
		End If

		Return lRet
	End Function

	''' <summary>
	''' Builds the list of tables to clear from the SQL Server sp_tables procedure. It keeps only
	''' base tables whose names match "tb%" and leaves out a fixed set.
	''' </summary>
	Private Sub PrepareCollTables()
		Dim lRow As DataRow

		lObjTables = New Collection

		' The pattern 'tb%' and the ['TABLE'] type filter leave views and tables not starting with
		' "tb" out of the list.
		Dim lTable As DataTable = ObjApp.Db.GetDataTableBySql("sp_tables 'tb%', NULL, NULL, ['TABLE']")
		For Each lRow In lTable.Rows
			Select Case CStr(lRow("TABLE_NAME"))
				' Users, security roles, configuration and tbOkresy are kept. The import still
				' needs the periods, for example for ObjApp.Okresy.FirstItem and ItemBo.
				Case "tbUsers", "tbSecurityRoles", "tbUsersSecurityRoles", "tbUsersConfigs", "tbOkresy", "tbGlobalConfig"
				Case Else
					lObjTables.Add(New CListItem(0, CStr(lRow("TABLE_NAME"))))
			End Select
		Next
	End Sub

	''' <summary>
	''' For each building key, creates a dictionary of type Wlasciciele named "Lokatorzy - " plus
	''' the street, and saves one entry per filtered tenant row. Each entry is mapped by the
	''' tenant's seven-digit NUMER. Any exception is shown in a message box and returned as a
	''' failure.
	''' </summary>
	Private Function ImportSlownikLBudynki(ByVal lObjSrcDb As CDaoDatabase) As OperationResult
		Dim lObjPozycjaSlownika As CPozycjaSlownika

		Dim lObjOwner As CKraj
		Dim lObjBank As CRachunekBankowy

		Dim lRet As New OperationResult
		Dim lNrOsBudRow As DataRow
		Dim lNrOsBudTable As DataTable

		Dim lRow As DataRow
		Dim lTable As DataTable

		Dim lSlownik As CSlownik

		Dim lNazwaUlica As String = ""

		Try
			' This is the same building-key query used by ImportNieruchomosci and ImportBudynki,
			' so all three steps walk the same set of keys.
			lNrOsBudTable = lObjSrcDb.GetDataTableBySql("SELECT MID(Format(NUMER, '0000000'), 1, 5) AS NrOsBud FROM LOKATOR WHERE " & V_WHERE & " GROUP BY MID(Format(NUMER, '0000000'), 1, 5)")
			For Each lNrOsBudRow In lNrOsBudTable.Rows 'Dla każdego budynku

				' The first filtered row with a non-null street names the dictionary. Otherwise
				' the name is "Budynek " plus the key.
				lTable = lObjSrcDb.GetDataTableBySql("SELECT ULICA FROM LOKATOR WHERE " & V_WHERE & " AND MID(Format(NUMER, '0000000'), 1, 5) = '" & lNrOsBudRow("NrOsBud") & "'")
				If lTable.Rows.Count > 0 Then
					If Not IsDBNull(lTable.Rows(0)("ULICA")) Then
						lNazwaUlica = PVToNormalCase(lTable.Rows(0)("ULICA"))
					Else
						lNazwaUlica = "Budynek " & lNrOsBudRow("NrOsBud")
					End If
				Else
					lNazwaUlica = "Budynek " & lNrOsBudRow("NrOsBud")
				End If

				lSlownik = Nothing
				lSlownik = New CSlownik
				lSlownik.Nazwa = "Lokatorzy - " & lNazwaUlica

				lSlownik.Typ = CSlownik.eTypSlownika.Wlasciciele
				lRet = lSlownik.Save
				' Mapped under SLOWNIKL by the five-character key, which ImportBudynki looks up.
				If lRet.BResult = True Then AddImportItem(lNrOsBudRow("NrOsBud"), lSlownik.Id, "SLOWNIKL")

				RaiseEvent Status(0, "Import słownika właścicieli (" & lNazwaUlica & ") ...")

				If lRet.BResult = True Then

					lTable = lObjSrcDb.GetDataTableBySql("SELECT * FROM LOKATOR WHERE " & V_WHERE & " AND MID(Format(NUMER, '0000000'), 1, 5) = '" & lNrOsBudRow("NrOsBud") & "' ORDER BY NUMER")

					' Every entry shares the first country and the first bank account with a
					' non-zero Id. These are loaded once per building, not once per row.
					lObjOwner = New CKraj
					lObjOwner.FillByAny("Id <> 0")

					lObjBank = New CRachunekBankowy
					lObjBank.FillByAny("Id <> 0")

					For Each lRow In lTable.Rows
						lObjPozycjaSlownika = Nothing
						lObjPozycjaSlownika = New CPozycjaSlownika(ObjApp.Db, lSlownik)

						lObjPozycjaSlownika.Kraj = lObjOwner

						If Not IsDBNull(lRow("MIEJSCOWOS")) Then
							lObjPozycjaSlownika.Miejscowosc = PVToNormalCase(lRow("MIEJSCOWOS"))
						Else
							lObjPozycjaSlownika.Miejscowosc = "Altador"
						End If

						' The name is the surname plus a space and the first name. If the result
						' is blank, a placeholder is used.
						If Not IsDBNull(lRow("NAZWISKO")) Then
							lObjPozycjaSlownika.Nazwa = PVToNormalCase(lRow("NAZWISKO"))
						End If
						If Not IsDBNull(lRow("IMIE")) Then
							lObjPozycjaSlownika.Nazwa += " " & PVToNormalCase(lRow("IMIE"))
						End If
						' V_WHERE guarantees at least one of the two names is non-null. The
						' placeholder covers values that are still blank after PVToNormalCase.
						If Trim(lObjPozycjaSlownika.Nazwa) = "" Then
							lObjPozycjaSlownika.Nazwa = "Brak Nazwiska i Imienia"
						End If

						lObjPozycjaSlownika.NazwaBanku = ""
						If Not IsDBNull(lRow("NIP")) Then lObjPozycjaSlownika.Nip = Trim(lRow("NIP"))
						lObjPozycjaSlownika.NrKontaBankowego = ""
						lObjPozycjaSlownika.Opis = ""

						If Not IsDBNull(lRow("POCZTA")) Then
							lObjPozycjaSlownika.Poczta = PVToNormalCase(lRow("POCZTA"))
						Else
							lObjPozycjaSlownika.Poczta = "08-500 Altador"
						End If

						lObjPozycjaSlownika.RachunekBankowyZ = lObjBank

						If Not IsDBNull(lRow("ULICA")) Then
							' A street that already starts with "UL", ignoring case and outer
							' spaces, is kept. Any other street gets the "Ul. " prefix, so "Lipowa
							' 3" becomes "Ul. Lipowa 3".
							If Left(UCase(Trim(lRow("ULICA"))), 2) = "UL" Then
								lObjPozycjaSlownika.Ulica = PVToNormalCase(lRow("ULICA"))
							Else
								lObjPozycjaSlownika.Ulica = "Ul. " & PVToNormalCase(lRow("ULICA"))
							End If
						Else
							lObjPozycjaSlownika.Ulica = "Brak ulicy i nr"
						End If

						' The VAT flag follows only whether NIP is non-null, even if the NIP text
						' is blank.
						lObjPozycjaSlownika.Vat = Not IsDBNull(lRow("NIP"))

						lRet = lObjPozycjaSlownika.Save
						' The seven-digit NUMER is the key that ImportLokale and ImportPlanKont
						' later use for this entry.
						If lRet.BResult = True Then AddImportItem(Format(lRow("NUMER"), "0000000"), lObjPozycjaSlownika.Id, "POZYCJASLOWNIKAL")

						' A failed save ends the loop over this building's rows. The outer loop
						' still moves on to the next building, and its next save replaces lRet.
						If lRet.BResult = False Then Exit For

					Next
				End If
			Next

		Catch objErr As Exception
			' The error is shown to the user here and also returned, so the caller skips the
			' remaining steps.
			lRet = New OperationResult(False, objErr.Message)
			lRet.MessageBox("Importowanie słowników", MsgBoxStyle.Information)
		End Try

		Return lRet
	End Function

	''' <summary>
	''' Writes one row to tbImportAltadorItems. The item name strings ("LOKAL", "SKLADNIK" ...) must
	''' match exactly the ones later lookups pass.
	''' </summary>
	Private Function AddImportItem(ByVal lOldStrId As String, ByVal lNewId As Integer, ByVal lStrItemName As String, _
			Optional ByVal lStrOldItemName As String = "", Optional ByVal lStrNewItemName As String = "") As OperationResult


		Dim lObjItem As New CImportAltadorItem

		lObjItem.OldStrId = lOldStrId
		lObjItem.NewId = lNewId
		lObjItem.ItemName = lStrItemName
		lObjItem.OldItemName = lStrOldItemName
		lObjItem.NewItemName = lStrNewItemName

		Dim lRet As OperationResult = lObjItem.Save

		Return lRet
	End Function

#End Region 'Private procedures

End Class
