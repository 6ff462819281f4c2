Public Class CBaseImportData

    ''' <summary>
    ''' Protected so that an override of FillCollections can fill them. ImportToMainMdb walks
    ''' CollPozycjeSlownikow, CollLokale, CollSkladniki and CollKonta with variables typed
    ''' CImportDataPozycjaSlownika, CImportDataLokal, CImportDataSkladnik and CImportDataKonto
    ''' respectively, so each collection may hold only items of its matching class; any other item
    ''' makes the For Each conversion throw. The order of the items decides the order of the
    ''' INSERTs.
    ''' </summary>
    Protected CollLokale As New Collection
    Protected CollPozycjeSlownikow As New Collection
    Protected CollSkladniki As New Collection
    Protected CollKonta As New Collection

    ''' <summary>
    ''' Now is turned into text once, when the instance is created, in the current culture's date
    ''' format. Every object saved by ImportTabela gets Opis = UniId &amp; "_" &amp; this stamp, and
    ''' later rows find their Platnik entry or their Lokal by rebuilding that same string. Links
    ''' therefore resolve only among records saved by this instance; an instance created at another
    ''' moment has a different stamp and will not find them.
    ''' </summary>
    Friend mvarUniIDImportu As String = Now

    'Prywatne class members:
    Private lObjDaoDatabase As New CDaoDatabase
    ''' <summary>
    ''' Set by the constructor and read through ImportDataParams for the .mdb folder, the WHERE
    ''' filter, the VatOd of new CSkladnik objects and the ImportSkladniki and ImportKonta switches.
    ''' If it is Nothing, the first of these reads throws NullReferenceException.
    ''' </summary>
    Private mvarImportDataParams As CImportDataParams = Nothing
    ''' <summary>
    ''' The order matters: ImportFromMainMdb validates and imports the tables in this sequence.
    ''' ImportTabela finds a Lokal's Platnik among the tbPozycjeSlownikow rows saved before it, and
    ''' a Skladnik's Lokal among the tbLokale rows saved before it. Putting tbLokale ahead of
    ''' tbPozycjeSlownikow would make every Lokal that has a UniIdPlatnika fail.
    ''' </summary>
    Private tbTabele() As String = Split("tbPozycjeSlownikow;tbLokale;tbSkladniki;tbKonta", ";")


    ''' <summary>
    ''' Only stores the parameters; nothing is opened or read until ImportFromExtData or
    ''' ImportFromMainMdb runs. The import stamp in mvarUniIDImportu is already fixed by the field
    ''' initializer before this body runs.
    ''' </summary>
    Public Sub New(ByVal lImportDataParams As CImportDataParams)

        mvarImportDataParams = lImportDataParams

    End Sub

    ''' <summary>
    ''' The base version loads nothing and returns a default CRet, the value the class treats as
    ''' success, so ImportToMainMdb would build an .mdb with four empty tables. Overridable so a
    ''' derived class can fill the four collections. Returning a CRet whose BResult is False stops
    ''' the import before the .mdb file is touched.
    ''' </summary>
    Protected Overridable Function FillCollections() As CRet
        Dim lRet As New CRet
        Return lRet
    End Function

    ''' <summary>
    ''' Runs both stages against one file in the ImportDataParams.Path folder, named after
    ''' ObjApp.Ewidencja.Symbol; the second stage runs only if the first succeeded. With Path
    ''' "D:\dane" and symbol "E1" the file is D:\dane\E1.mdb, and a Path already ending in "\" gets
    ''' no second separator. The CRet of the failing stage, or else of the second stage, is
    ''' returned.
    ''' </summary>
    Friend Function ImportFromExtData() As CRet

        Dim lRet As New CRet

        'Na razie
        Dim lStrMdbFileName As String = ImportDataParams.Path & _
                                        IIf(Right(ImportDataParams.Path, 1) = "\", "", "\") & _
                                        ObjApp.Ewidencja.Symbol & ".mdb"

        'Tworzenie źródłowej bazy mdb
        lRet = ImportToMainMdb(lStrMdbFileName)

        'Importing from Main Mdb
        If lRet.BResult Then lRet = ImportFromMainMdb(lStrMdbFileName)

        Return lRet

    End Function

    ''' <summary>
    ''' Writes the collections to a newly created .mdb. The steps run in strict order, each only if
    ''' the previous one succeeded: FillCollections, item validation, deletion of an old file,
    ''' CreateSrcDb, reopening, then the inserts. Every item is validated before the delete, so bad
    ''' input leaves an earlier file in place.
    ''' </summary>
    Private Function ImportToMainMdb(ByVal lStrMdbFileName As String) As CRet

        Dim lRet As New CRet
        Dim lDataObjectPozycjaSlownika As CImportDataPozycjaSlownika = Nothing
        Dim lDataObjectLokal As CImportDataLokal = Nothing
        Dim lDataObjectSkladnik As CImportDataSkladnik = Nothing
        Dim lDataObjectKonto As CImportDataKonto = Nothing
        Dim lObjImportDataItem As CBaseImportDataItem

        'Wstepna walidacja danych przed importem
        lRet = FillCollections()

        ' Items are validated in the same order in which they are inserted later. The first
        ' invalid item stops all checking, and its message becomes the result. Skladniki and Konta
        ' are checked only when their ImportDataParams switch is on, matching the insert loops
        ' below.
        If lRet.BResult Then

            If lRet.BResult Then
                For Each lObjImportDataItem In CollPozycjeSlownikow
                    lRet = ValidateCollItem(lObjImportDataItem)
                    If Not lRet.BResult Then Exit For
                Next
            End If

            If lRet.BResult Then
                For Each lObjImportDataItem In CollLokale
                    lRet = ValidateCollItem(lObjImportDataItem)
                    If Not lRet.BResult Then Exit For
                Next
            End If

            If lRet.BResult And ImportDataParams.ImportSkladniki Then
                For Each lObjImportDataItem In CollSkladniki
                    lRet = ValidateCollItem(lObjImportDataItem)
                    If Not lRet.BResult Then Exit For
                Next
            End If

            If lRet.BResult And ImportDataParams.ImportKonta Then
                For Each lObjImportDataItem In CollKonta
                    lRet = ValidateCollItem(lObjImportDataItem)
                    If Not lRet.BResult Then Exit For
                Next
            End If

        End If

        'Kasowanie plikow
        If lRet.BResult Then
            ' An existing file is removed before CreateSrcDb builds a new one. If Delete throws,
            ' the exception message becomes the failure result and no database is created. A
            ' missing file is not an error.
            If IO.File.Exists(lStrMdbFileName) Then
                Try
                    IO.File.Delete(lStrMdbFileName)
                    lRet = New CRet
                Catch ex As Exception
                    lRet = New CRet(False, ex.Message)
                End Try
            End If
        End If

        If lRet.BResult Then

            'Tworzenie bazy
            lRet = CreateSrcDb(lStrMdbFileName)

            If lRet.BResult Then

                'Otwieranie bazy
                lRet = lObjDaoDatabase.OpenDaoDatabase(lStrMdbFileName, "", "")

                ' Close is reached only when the open succeeded. A failed insert still falls
                ' through to it, so the file is not left open after an insert returns a failure.
                If lRet.BResult Then

                    If lRet.BResult Then
                        ' Each insert loop stops at the first failing insert, and the later loops
                        ' are skipped; rows already inserted stay in the file. The ImportSkladniki
                        ' and ImportKonta switches gate the inserts the same way they gate
                        ' validation, so with a switch off that table stays empty.
                        For Each lDataObjectPozycjaSlownika In CollPozycjeSlownikow
                            lRet = UpdateTablePozycjeSlownikow(lDataObjectPozycjaSlownika)
                            If Not lRet.BResult Then Exit For
                        Next
                    End If

                    If lRet.BResult Then
                        For Each lDataObjectLokal In CollLokale
                            lRet = UpdateTableLokale(lDataObjectLokal)
                            If Not lRet.BResult Then Exit For
                        Next
                    End If

                    If lRet.BResult And ImportDataParams.ImportSkladniki Then
                        For Each lDataObjectSkladnik In CollSkladniki
                            lRet = UpdateTableSkladniki(lDataObjectSkladnik)
                            If Not lRet.BResult Then Exit For
                        Next
                    End If

                    If lRet.BResult And ImportDataParams.ImportKonta Then
                        For Each lDataObjectKonto In CollKonta
                            lRet = UpdateTableKonta(lDataObjectKonto)
                            If Not lRet.BResult Then Exit For
                        Next
                    End If

                    'Zamykanie bazy
                    lObjDaoDatabase.Close()

                End If

            End If

        End If

        Return lRet

    End Function

    ''' <summary>
    ''' Second stage: reads the four tables from the given .mdb, validates all of them, and only
    ''' then imports them, so one invalid row in any table means nothing is saved. Friend, so it can
    ''' also be run on an .mdb prepared by other code. Each table is queried twice, once per pass,
    ''' with the same SELECT.
    ''' </summary>
    Friend Function ImportFromMainMdb(ByVal lStrFileNameAndPath As String) As CRet

        Dim lRet As New CRet
        Dim lObjDataTable As DataTable = Nothing
        Dim i As Integer = 0

        'Validacja danych

        'Otwieranie bazy
        lRet = lObjDaoDatabase.OpenDaoDatabase(lStrFileNameAndPath, "", "")

        If lRet.BResult Then
            ' Finally closes the database even when a query or a Save throws; the exception itself
            ' still propagates to the caller.
            Try
            ' After the first failing table the loop keeps running but skips the rest, so lRet
            ' carries that table's message out. Validation covers all four tables whatever the
            ' ImportSkladniki and ImportKonta switches say.
            For i = tbTabele.GetLowerBound(0) To tbTabele.GetUpperBound(0)
                If lRet.BResult Then
                    ' ImportDataParams.Where is appended to the query of every table, so its
                    ' condition may use only columns that all four tables have, such as
                    ' SymbolEwidencji or UniId. An empty Where selects every row. With Where
                    ' "SymbolEwidencji = 'E1'", the first query is SELECT * FROM
                    ' tbPozycjeSlownikow followed by WHERE SymbolEwidencji = 'E1'.
                    lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM " & tbTabele(i) & " " & _
                                                                       IIf(ImportDataParams.Where <> "", " WHERE " & ImportDataParams.Where, ""))
                    lRet = ValidateTable(tbTabele(i), lObjDataTable)
                End If
            Next

            ' Import pass. A failure in one table stops the following tables, and objects already
            ' saved for earlier rows or tables are not undone here.
            If lRet.BResult Then
                For i = tbTabele.GetLowerBound(0) To tbTabele.GetUpperBound(0)
                    If lRet.BResult Then
                        lObjDataTable = lObjDaoDatabase.GetDataTableBySql("SELECT * FROM " & tbTabele(i) & " " & _
                                                                          IIf(ImportDataParams.Where <> "", " WHERE " & ImportDataParams.Where, ""))
                        lRet = ImportTabela(tbTabele(i), lObjDataTable)
                    End If
                Next
            End If

            Finally
            'Zamykanie bazy
            lObjDaoDatabase.Close()
            End Try
        End If

        Return lRet

    End Function

    ''' <summary>
    ''' Checks one collection item before it is written to the .mdb and returns the message of the
    ''' first rule it breaks, or a default CRet. SymbolEwidencji and UniId are required for every
    ''' item, and Trim makes a value of only spaces count as missing. The further rules are chosen
    ''' by TypeName, the item's class name. CImportDataKonto has no case, so Konto items get only
    ''' the two common checks.
    ''' </summary>
    Private Function ValidateCollItem(ByVal lObjImportDataItem As CBaseImportDataItem) As CRet

        Dim lRet As New CRet

        If Trim(lObjImportDataItem.SymbolEwidencji) = "" Then
            Return New CRet(False, "Brak wartości w polu SymbolEwidencji!")
        ElseIf Trim(lObjImportDataItem.UniId) = "" Then
            Return New CRet(False, "Brak wartości w polu UniId!")
        Else
            Select Case TypeName(lObjImportDataItem)
                Case "CImportDataPozycjaSlownika"
                    If Trim(CType(lObjImportDataItem, CImportDataPozycjaSlownika).Slownik) = "" Then
                        Return New CRet(False, "Brak wartości w polu Slownik!")
                    ElseIf Not IsNumeric(CType(lObjImportDataItem, CImportDataPozycjaSlownika).TypSlownika) Then
                        Return New CRet(False, "Zła wartość w polu TypSlownika!")
                    ElseIf Trim(CType(lObjImportDataItem, CImportDataPozycjaSlownika).Nazwa) = "" Then
                        Return New CRet(False, "Brak wartości w polu Nazwa!")
                    ElseIf Trim(CType(lObjImportDataItem, CImportDataPozycjaSlownika).Kraj) = "" Then
                        Return New CRet(False, "Brak wartości w polu Kraj!")
                    End If

                Case "CImportDataLokal"
                    ' Budynek, Slownik and TypLokalu are the keys ImportTabela passes to
                    ' GetBudynek and GetTypLokalu, so they must not be blank. UniIdPlatnika may
                    ' stay empty, which means the Lokal gets no Platnik link.
                    If Trim(CType(lObjImportDataItem, CImportDataLokal).Budynek) = "" Then
                        Return New CRet(False, "Brak wartości w polu Budynek!")
                    ElseIf Trim(CType(lObjImportDataItem, CImportDataLokal).Slownik) = "" Then
                        Return New CRet(False, "Brak wartości w polu Slownik!")
                    ElseIf Trim(CType(lObjImportDataItem, CImportDataLokal).TypLokalu) = "" Then
                        Return New CRet(False, "Brak wartości w polu TypLokalu!")
                    End If

                Case "CImportDataSkladnik"
                    ' UniIdLokalu is required because the second stage finds the Skladnik's Lokal
                    ' by it. Nazwa, Jm and StawkaVatNazwa are the names under which the CSkladnik,
                    ' CJm and CStawkaVat are looked up or created.
                    If Trim(CType(lObjImportDataItem, CImportDataSkladnik).UniIdLokalu) = "" Then
                        Return New CRet(False, "Brak wartości w polu UniIdLokalu!")
                    ElseIf Trim(CType(lObjImportDataItem, CImportDataSkladnik).Nazwa) = "" Then
                        Return New CRet(False, "Brak wartości w polu Nazwa!")
                    ElseIf Not IsNumeric(CType(lObjImportDataItem, CImportDataSkladnik).Ilosc) Then
                        Return New CRet(False, "Zła wartość w polu Ilosc!")
                    ElseIf Trim(CType(lObjImportDataItem, CImportDataSkladnik).Jm) = "" Then
                        Return New CRet(False, "Brak wartości w polu Jm!")
                    ElseIf Not IsNumeric(CType(lObjImportDataItem, CImportDataSkladnik).Cena) Then
                        Return New CRet(False, "Zła wartość w polu Cena!")
                    ElseIf Trim(CType(lObjImportDataItem, CImportDataSkladnik).StawkaVatNazwa) = "" Then
                        Return New CRet(False, "Brak wartości w polu StawkaVatNazwa!")
                    ElseIf Not IsNumeric(CType(lObjImportDataItem, CImportDataSkladnik).StawkaVatProcent) Then
                        Return New CRet(False, "Zła wartość w polu StawkaVatProcent!")
                    End If

            End Select

        End If

        Return lRet

    End Function

    ''' <summary>
    ''' Inserts one item as a row of tbPozycjeSlownikow through lObjDaoDatabase, which must already
    ''' be open. OleDb binds parameters by position, not by name, so the Add calls must follow the
    ''' column order of the INSERT. The names here lack the @ used in the other insert methods,
    ''' which does not affect binding. Text longer than the column sizes set in CreateSrcDb is not
    ''' shortened here.
    ''' </summary>
    Private Function UpdateTablePozycjeSlownikow(ByVal lObjImportDataPozycjaSlownika As CImportDataPozycjaSlownika) As CRet

        Dim lRet As New CRet
        Dim lDbCommand As OleDb.OleDbCommand = Nothing

        'Zapis
        lDbCommand = New OleDb.OleDbCommand
        lDbCommand.CommandText = "INSERT INTO tbPozycjeSlownikow (SymbolEwidencji, UniId, Slownik, TypSlownika, Nazwa, Ulica, Poczta, Miejscowosc, Kraj, Nip, Telefon, Fax, Email) " & _
                                 "VALUES (@SymbolEwidencji, @UniId, @Slownik, @TypSlownika, @Nazwa, @Ulica, @Poczta, @Miejscowosc, @Kraj, @Nip, @Telefon, @Fax, @Email)"

        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("SymbolEwidencji", lObjImportDataPozycjaSlownika.SymbolEwidencji))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("UniId", lObjImportDataPozycjaSlownika.UniId))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Slownik", lObjImportDataPozycjaSlownika.Slownik))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("TypSlownika", lObjImportDataPozycjaSlownika.TypSlownika))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Nazwa", lObjImportDataPozycjaSlownika.Nazwa))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Ulica", lObjImportDataPozycjaSlownika.Ulica))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Poczta", lObjImportDataPozycjaSlownika.Poczta))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Miejscowosc", lObjImportDataPozycjaSlownika.Miejscowosc))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Kraj", lObjImportDataPozycjaSlownika.Kraj))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Nip", lObjImportDataPozycjaSlownika.Nip))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Telefon", lObjImportDataPozycjaSlownika.Telefon))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Fax", lObjImportDataPozycjaSlownika.Fax))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("Email", lObjImportDataPozycjaSlownika.Email))

        'Wykonanie zapytania
        lRet = lObjDaoDatabase.ExecuteNonQueryCmd(lDbCommand)

        ' The command is disposed once ExecuteNonQueryCmd returns, whatever its result, and that
        ' CRet is passed back unchanged.
        lDbCommand.Dispose()
        lDbCommand = Nothing

        Return lRet

    End Function

    ''' <summary>
    ''' Inserts one CImportDataLokal as a row of tbLokale. As in the other insert methods, the
    ''' parameter order must match the VALUES list because OleDb binds by position.
    ''' </summary>
    Private Function UpdateTableLokale(ByVal lObjImportDataLokal As CImportDataLokal) As CRet

        Dim lRet As New CRet
        Dim lDbCommand As OleDb.OleDbCommand = Nothing

        'Zapis
        lDbCommand = New OleDb.OleDbCommand
        lDbCommand.CommandText = "INSERT INTO tbLokale (SymbolEwidencji, UniId, UniIdPlatnika, Budynek, Slownik, TypLokalu, NrLokalu, Powierzchnia, PowierzchniaDod, " & _
                                                       "PowierzchniaDod2, IloscOsob, IloscIzb, Udzial) " & _
                                 "VALUES (@SymbolEwidencji, @UniId, @UniIdPlatnika, @Budynek, @Slownik, @TypLokalu, @NrLokalu, @Powierzchnia, @PowierzchniaDod, " & _
                                         "@PowierzchniaDod2, @IloscOsob, @IloscIzb, @Udzial)"

        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@SymbolEwidencji", lObjImportDataLokal.SymbolEwidencji))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@UniId", lObjImportDataLokal.UniId))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@UniIdPlatnika", lObjImportDataLokal.UniIdPlatnika))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Budynek", lObjImportDataLokal.Budynek))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Slownik", lObjImportDataLokal.Slownik))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@TypLokalu", lObjImportDataLokal.TypLokalu))
        ' NrLokalu is cut to its first 10 characters to fit the 10-character column made in
        ' CreateSrcDb, so "ABCDEFGHIJKL" is stored as "ABCDEFGHIJ". Other text values are passed
        ' at full length.
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@NrLokalu", Left(lObjImportDataLokal.NrLokalu, 10)))
        ' Decimal fields are sent with an explicit Currency type, matching their dbCurrency
        ' columns. Each parameter is created first, and its Value is set afterwards by looking it
        ' up by name.
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Powierzchnia", OleDb.OleDbType.Currency, 0, "Powierzchnia"))
        lDbCommand.Parameters("@Powierzchnia").Value = lObjImportDataLokal.Powierzchnia
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@PowierzchniaDod", OleDb.OleDbType.Currency, 0, "PowierzchniaDod"))
        lDbCommand.Parameters("@PowierzchniaDod").Value = lObjImportDataLokal.PowierzchniaDod
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@PowierzchniaDod2", OleDb.OleDbType.Currency, 0, "PowierzchniaDod2"))
        lDbCommand.Parameters("@PowierzchniaDod2").Value = lObjImportDataLokal.PowierzchniaDod2
        ' IloscOsob and IloscIzb are Decimal in CImportDataLokal but go to dbLong columns, so they
        ' are sent as Integer parameters.
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@IloscOsob", OleDb.OleDbType.Integer, 0, "IloscOsob"))
        lDbCommand.Parameters("@IloscOsob").Value = lObjImportDataLokal.IloscOsob
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@IloscIzb", OleDb.OleDbType.Integer, 0, "IloscIzb"))
        lDbCommand.Parameters("@IloscIzb").Value = lObjImportDataLokal.IloscIzb
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Udzial", OleDb.OleDbType.Currency, 0, "Udzial"))
        lDbCommand.Parameters("@Udzial").Value = lObjImportDataLokal.Udzial

        'Wykonanie zapytania
        lRet = lObjDaoDatabase.ExecuteNonQueryCmd(lDbCommand)

        lDbCommand.Dispose()
        lDbCommand = Nothing

        Return lRet

    End Function

    ''' <summary>
    ''' Inserts one CImportDataSkladnik into tbSkladniki. Ilosc, Cena and StawkaVatProcent go as
    ''' Currency to their dbCurrency columns and the rest as text, all in the column order of the
    ''' INSERT.
    ''' </summary>
    Private Function UpdateTableSkladniki(ByVal lObjImportDataSkladnik As CImportDataSkladnik) As CRet

        Dim lRet As New CRet
        Dim lDbCommand As OleDb.OleDbCommand = Nothing

        'Zapis
        lDbCommand = New OleDb.OleDbCommand
        lDbCommand.CommandText = "INSERT INTO tbSkladniki (SymbolEwidencji, UniId, UniIdLokalu, Nazwa, Ilosc, Jm, Cena, StawkaVatNazwa, StawkaVatProcent) " & _
                                 "VALUES (@SymbolEwidencji, @UniId, @UniIdLokalu, @Nazwa, @Ilosc, @Jm, @Cena, @StawkaVatNazwa, @StawkaVatProcent)"

        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@SymbolEwidencji", lObjImportDataSkladnik.SymbolEwidencji))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@UniId", lObjImportDataSkladnik.UniId))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@UniIdLokalu", lObjImportDataSkladnik.UniIdLokalu))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Nazwa", lObjImportDataSkladnik.Nazwa))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Ilosc", OleDb.OleDbType.Currency, 0, "Ilosc"))
        lDbCommand.Parameters("@Ilosc").Value = lObjImportDataSkladnik.Ilosc
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Jm", lObjImportDataSkladnik.Jm))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Cena", OleDb.OleDbType.Currency, 0, "Cena"))
        lDbCommand.Parameters("@Cena").Value = lObjImportDataSkladnik.Cena
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@StawkaVatNazwa", lObjImportDataSkladnik.StawkaVatNazwa))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@StawkaVatProcent", OleDb.OleDbType.Currency, 0, "StawkaVatProcent"))
        lDbCommand.Parameters("@StawkaVatProcent").Value = lObjImportDataSkladnik.StawkaVatProcent

        'Wykonanie zapytania
        lRet = lObjDaoDatabase.ExecuteNonQueryCmd(lDbCommand)

        lDbCommand.Dispose()
        lDbCommand = Nothing

        Return lRet

    End Function

    ''' <summary>
    ''' Inserts one CImportDataKonto into tbKonta. Nr is a String here but lands in a dbLong column,
    ''' and the second stage rejects a row whose Nr is 0. Rozrachunkowe is a CApp.YesNo written to a
    ''' one-character text column, which ValidateRow later accepts only as "0" or "1".
    ''' </summary>
    Private Function UpdateTableKonta(ByVal lObjImportDataKonto As CImportDataKonto) As CRet

        Dim lRet As New CRet
        Dim lDbCommand As OleDb.OleDbCommand = Nothing

        'Zapis
        lDbCommand = New OleDb.OleDbCommand
        lDbCommand.CommandText = "INSERT INTO tbKonta (SymbolEwidencji, UniId, Nr, NrKonta, NrKontaNad, Nazwa, Rozrachunkowe, Slownik) " & _
                                 "VALUES (@SymbolEwidencji, @UniId, @Nr, @NrKonta, @NrKontaNad, @Nazwa, @Rozrachunkowe, @Slownik)"
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@SymbolEwidencji", lObjImportDataKonto.SymbolEwidencji))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@UniId", lObjImportDataKonto.UniId))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Nr", lObjImportDataKonto.Nr))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@NrKonta", lObjImportDataKonto.NrKonta))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@NrKontaNad", lObjImportDataKonto.NrKontaNad))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Nazwa", lObjImportDataKonto.Nazwa))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Rozrachunkowe", lObjImportDataKonto.Rozrachunkowe))
        lDbCommand.Parameters.Add(New OleDb.OleDbParameter("@Slownik", lObjImportDataKonto.Slownik))

        'Wykonanie zapytania
        lRet = lObjDaoDatabase.ExecuteNonQueryCmd(lDbCommand)

        lDbCommand.Dispose()
        lDbCommand = Nothing

        Return lRet

    End Function

    ''' <summary>
    ''' Turns the rows of one validated table into application objects and calls Save on each,
    ''' stopping at the first failing Save. It relies on ValidateRow having run on the same rows,
    ''' since several columns are read without DBNull checks. Lookup objects such as CSlownik,
    ''' CKraj, CBudynek, CTypLokalu, CSkladnik, CJm and CStawkaVat come from the Get* helpers, which
    ''' create any that are missing.
    ''' </summary>
    Private Function ImportTabela(ByVal lStrTableName As String, _
                                  ByVal lObjDataTable As DataTable) As CRet

        Dim lRet As New CRet
        Dim lObjDataRow As DataRow = Nothing
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu = Nothing
        Dim lObjLokal As CLokal = Nothing
        Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing
        Dim lObjPozycjaSlownika As CPozycjaSlownika = Nothing
        Dim lObjKonto As CKonto = Nothing
        ' Running counter for the Sort of each CLokal: the first tbLokale row gets 1, the second
        ' 2, and so on, in the order the SELECT returns the rows.
        Dim mvarSortLokalow As Integer = 0

        Select Case lStrTableName

            Case "tbPozycjeSlownikow"

                For Each lObjDataRow In lObjDataTable.Rows

                    lObjPozycjaSlownika = Nothing
                    ' ValidateRow has limited TypSlownika to 0 or 1, so one of the two cases
                    ' applies. Each case builds the entry in the CSlownik named by the Slownik
                    ' column, with the matching CSlownik type, and creates that CSlownik if
                    ' needed.
                    Select Case CType(lObjDataRow("TypSlownika"), eTypSlownika)
                        Case eTypSlownika.Kontrahenci
                            lObjPozycjaSlownika = New CPozycjaSlownika(ObjApp.Db, GetSlownik(lObjDataRow("Slownik"), CSlownik.eTypSlownika.Kontrahenci))
                        Case eTypSlownika.Wlasciciele
                            lObjPozycjaSlownika = New CPozycjaSlownika(ObjApp.Db, GetSlownik(lObjDataRow("Slownik"), CSlownik.eTypSlownika.Wlasciciele))
                    End Select

                    lObjPozycjaSlownika.Nazwa = lObjDataRow("Nazwa")
                    lObjPozycjaSlownika.Ulica = IIf(IsDBNull(lObjDataRow("Ulica")), "", lObjDataRow("Ulica"))
                    lObjPozycjaSlownika.Poczta = IIf(IsDBNull(lObjDataRow("Poczta")), "", lObjDataRow("Poczta"))
                    lObjPozycjaSlownika.Miejscowosc = IIf(IsDBNull(lObjDataRow("Miejscowosc")), "", lObjDataRow("Miejscowosc"))
                    ' A null Kraj becomes "Polska". The name is then looked up in ObjApp.Kraje and
                    ' created there if new.
                    lObjPozycjaSlownika.Kraj = GetKraj(IIf(IsDBNull(lObjDataRow("Kraj")), "Polska", lObjDataRow("Kraj")))
                    lObjPozycjaSlownika.Telefon = IIf(IsDBNull(lObjDataRow("Telefon")), "", lObjDataRow("Telefon"))
                    lObjPozycjaSlownika.Fax = IIf(IsDBNull(lObjDataRow("Fax")), "", lObjDataRow("Fax"))
                    lObjPozycjaSlownika.Email = IIf(IsDBNull(lObjDataRow("Email")), "", lObjDataRow("Email"))
                    ' Every imported entry gets the first item of ObjApp.RachunkiBankowe, or a
                    ' newly created one when there is none.
                    lObjPozycjaSlownika.RachunekBankowyZ = GetRachunekBankowy()

                    ' Tags the entry with its source UniId and the import stamp, so UniId "K17"
                    ' gives "K17_" followed by mvarUniIDImportu. tbLokale rows later find their
                    ' Platnik by this exact Opis.
                    lObjPozycjaSlownika.Opis = lObjDataRow("UniId") & "_" & Me.mvarUniIDImportu

                    lRet = lObjPozycjaSlownika.Save()
                    If Not lRet.BResult Then Exit For

                Next

            Case "tbLokale"

                For Each lObjDataRow In lObjDataTable.Rows
                    ' Incremented before use, so numbering starts at 1.
                    mvarSortLokalow += 1

                    lObjLokal = Nothing
                    ' The CBudynek is found by the Budynek name together with Slownik, or created.
                    ' The Slownik value must also equal the Platnik entry's Slownik name further
                    ' down.
                    lObjLokal = New CLokal(GetBudynek(lObjDataRow("Budynek"), lObjDataRow("Slownik")))
                    lObjLokal.TypLokalu = GetTypLokalu(lObjDataRow("TypLokalu"))

                    lObjLokal.NrLokalu = IIf(IsDBNull(lObjDataRow("NrLokalu")), "", lObjDataRow("NrLokalu"))
                    ' These columns are read without DBNull checks because ValidateRow rejected
                    ' nulls in each of them; NrLokalu may still be an empty string.
                    lObjLokal.Udzial = lObjDataRow("Udzial")
                    lObjLokal.Powierzchnia = lObjDataRow("Powierzchnia")
                    lObjLokal.PowierzchniaDod = lObjDataRow("PowierzchniaDod")
                    lObjLokal.PowierzchniaDod2 = lObjDataRow("PowierzchniaDod2")
                    lObjLokal.IloscOsob = lObjDataRow("IloscOsob")
                    lObjLokal.IloscIzb = lObjDataRow("IloscIzb")
                    lObjLokal.Opis = lObjDataRow("UniId") & "_" & Me.mvarUniIDImportu
                    lObjLokal.Sort = mvarSortLokalow

                    ' The Platnik step below runs only after this Save succeeded and only when
                    ' UniIdPlatnika holds text. And evaluates both sides, but the inner AndAlso
                    ' keeps the string comparison from ever seeing DBNull.
                    lRet = lObjLokal.Save()

                    'if lokal ma powiązanego płatnika, to zapiszamy go
                    If lRet.BResult And _
                       (Not IsDBNull(lObjDataRow("UniIdPlatnika")) AndAlso _
                       (lObjDataRow("UniIdPlatnika") <> "")) Then

                        lObjPozycjaSlownika = Nothing
                        lObjPozycjaSlownika = New CPozycjaSlownika

                        ' Finds the Platnik among the entries this instance saved from
                        ' tbPozycjeSlownikow, by rebuilding the Opis tag from UniIdPlatnika and
                        ' the same stamp.
                        lObjPozycjaSlownika.FillByField("Opis", lObjDataRow("UniIdPlatnika") & "_" & Me.mvarUniIDImportu)

                        ' Id > 0 means FillByField found a record. The entry must also belong to
                        ' the CSlownik named in the Lokal's Slownik; otherwise the row fails with
                        ' the "Brak płatnika" message and the loop stops.
                        If lObjPozycjaSlownika.Id > 0 AndAlso lObjPozycjaSlownika.Slownik.Nazwa = lObjDataRow("Slownik") Then
                            lObjPlatnikLokalu = New CPlatnikLokalu(lObjLokal)
                            ' The link runs from the date part of ObjApp.Okresy.ItemBo.MinDate()
                            ' up to DateTimePicker.MaxDateTime, and the same entry is set as both
                            ' Platnik and Wlasciciel.
                            lObjPlatnikLokalu.DataOd = ObjApp.Okresy.ItemBo.MinDate().Date

                            lObjPlatnikLokalu.DataDo = DateTimePicker.MaxDateTime
                            lObjPlatnikLokalu.Platnik = lObjPozycjaSlownika
                            lObjPlatnikLokalu.Wlasciciel = lObjPozycjaSlownika

                            lRet = lObjPlatnikLokalu.Save()
                        Else
                            lRet = New CRet(False, "Brak płatnika o unikalnym identyfikatorze: " & lObjDataRow("UniIdPlatnika"))
                        End If

                    End If

                    ' Checked after both Saves, so a failure of either the Lokal or its Platnik
                    ' link ends the loop.
                    If Not lRet.BResult Then Exit For

                Next

            Case "tbSkladniki"

                ' With ImportSkladniki off, the tbSkladniki rows are still validated but not
                ' imported.
                If ImportDataParams.ImportSkladniki Then

                    For Each lObjDataRow In lObjDataTable.Rows

                        lObjSkladnikDlaLokalu = Nothing

                        lObjLokal = Nothing
                        lObjLokal = New CLokal
                        ' The Lokal is found by the Opis tag written when tbLokale was imported
                        ' earlier in this run.
                        lObjLokal.FillByField("Opis", lObjDataRow("UniIdLokalu") & "_" & Me.mvarUniIDImportu)
                        ' When no Lokal matches, the row is skipped without error. lRet keeps the
                        ' result of the previous row, so the loop goes on.
                        If lObjLokal.Id > 0 Then
                            lObjSkladnikDlaLokalu = New CSkladnikDlaLokalu(lObjLokal)

                            ' An existing CSkladnik is found by Nazwa only; Jm and the VAT values
                            ' matter only when it has to be created.
                            lObjSkladnikDlaLokalu.Skladnik = GetSkladnik(lObjDataRow("Nazwa"), lObjDataRow("Jm"), lObjDataRow("StawkaVatNazwa"), lObjDataRow("StawkaVatProcent"))
                            lObjSkladnikDlaLokalu.Ilosc = lObjDataRow("Ilosc")
                            ' CenaNetto and CenaBrutto both get the same Cena value.
                            lObjSkladnikDlaLokalu.CenaNetto = lObjDataRow("Cena")
                            lObjSkladnikDlaLokalu.CenaBrutto = lObjDataRow("Cena")
                            lObjSkladnikDlaLokalu.Jm = GetJm(lObjDataRow("Jm"))
                            lObjSkladnikDlaLokalu.StawkaVat = GetStawkaVat(lObjDataRow("StawkaVatNazwa"), lObjDataRow("StawkaVatProcent"))
                            ' Every imported Skladnik is attached to the CTypDokumentuCzynszowego
                            ' named "Naliczenie opłat", which is created with fixed settings if it
                            ' does not exist yet.
                            lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = GetTypDokumentuCzynszowego("Naliczenie opłat")

                            lRet = lObjSkladnikDlaLokalu.Save()
                        End If

                        If Not lRet.BResult Then Exit For

                    Next

                End If

            Case "tbKonta"

                ' With ImportKonta off, the tbKonta rows are still validated but not imported.
                If ImportDataParams.ImportKonta Then

                    For Each lObjDataRow In lObjDataTable.Rows

                        lObjKonto = Nothing
                        lObjKonto = New CKonto

                        lObjKonto.Nr = lObjDataRow("Nr")
                        If Not IsDBNull(lObjDataRow("NrKontaNad")) AndAlso _
                           (lObjDataRow("NrKontaNad") <> "") Then
                            ' A non-empty NrKontaNad gives the CKonto a Parent built from that
                            ' number and an empty second argument. An empty NrKontaNad leaves
                            ' Parent unset.
                            lObjKonto.Parent = New CKonto(lObjDataRow("NrKontaNad"), "")
                        End If
                        ' ValidateRow allows only "0" or "1" here, so "1" maps to True and "0" to
                        ' False.
                        lObjKonto.Rozrachunkowe = (lObjDataRow("Rozrachunkowe") = "1")
                        lObjKonto.Nazwa = lObjDataRow("Nazwa")

                        ' ValidateRow rejects a null Slownik, so this comparison is on text. An
                        ' empty Slownik leaves the CKonto's Slownik untouched.
                        If lObjDataRow("Slownik") <> "" Then
                            lObjKonto.Slownik = lObjDataRow("Slownik")
                        End If

                        lRet = lObjKonto.Save()

                        If Not lRet.BResult Then Exit For

                    Next

                End If
        End Select

        Return lRet

    End Function

    ''' <summary>
    ''' Validates every row of one table and stops at the first bad one. The row number counts from
    ''' 1 in the order the rows came back, so a failure on the third row yields "Weryfikacja danych.
    ''' Tabela: tbLokale. Wiersz: 3. " followed by lRet(0) from ValidateRow. An empty table returns
    ''' a default CRet.
    ''' </summary>
    Private Function ValidateTable(ByVal lStrTableName As String, _
                                   ByVal lObjDataTable As DataTable) As CRet

        Dim lRet As New CRet
        Dim lObjDataRow As DataRow = Nothing
        Dim i As Integer = 0

        For Each lObjDataRow In lObjDataTable.Rows
            i = i + 1
            lRet = ValidateRow(lStrTableName, lObjDataRow)
            If Not lRet.BResult Then Return New CRet(False, "Weryfikacja danych. Tabela: " & lStrTableName & ". Wiersz: " & i & ". " & lRet(0))
        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Per-table rules for one row, checked in a fixed order, with the first broken rule giving the
    ''' message. The OrElse pairs test for DBNull before comparing with "", because comparing DBNull
    ''' with a string throws. A table name not listed passes unchecked.
    ''' </summary>
    Private Function ValidateRow(ByVal lStrTableName As String, _
                                 ByVal lObjDataRow As DataRow) As CRet

        Dim lRet As New CRet

        Select Case lStrTableName
            Case "tbPozycjeSlownikow"
                If IsDBNull(lObjDataRow("SymbolEwidencji")) OrElse _
                   lObjDataRow("SymbolEwidencji") = "" Then
                    Return New CRet(False, "Nie określono symbolu ewidencji!")
                ElseIf IsDBNull(lObjDataRow("UniId")) OrElse _
                   lObjDataRow("UniId") = "" Then
                    Return New CRet(False, "Brak unikalnego identyfikatora w polu UniId!")
                ElseIf IsDBNull(lObjDataRow("Slownik")) OrElse _
                        lObjDataRow("Slownik") = "" Then
                    Return New CRet(False, "Brak wartości w polu Slownik!")
                ElseIf IsDBNull(lObjDataRow("TypSlownika")) Then
                    Return New CRet(False, "Nie określono typu słownika!")
                ElseIf lObjDataRow("TypSlownika") <> eTypSlownika.Kontrahenci And _
                        lObjDataRow("TypSlownika") <> eTypSlownika.Wlasciciele Then
                    Return New CRet(False, "Zła wartość w polu TypSlownika!")
                ElseIf IsDBNull(lObjDataRow("Nazwa")) OrElse _
                        lObjDataRow("Nazwa") = "" Then
                    Return New CRet(False, "Brak wartości w polu Nazwa!")
                End If

            Case "tbLokale"
                If IsDBNull(lObjDataRow("SymbolEwidencji")) OrElse _
                   lObjDataRow("SymbolEwidencji") = "" Then
                    Return New CRet(False, "Nie określono symbolu ewidencji!")
                ElseIf IsDBNull(lObjDataRow("UniId")) OrElse _
                   lObjDataRow("UniId") = "" Then
                    Return New CRet(False, "Brak unikalnego identyfikatora w polu UniId!")
                ElseIf IsDBNull(lObjDataRow("Slownik")) OrElse _
                        lObjDataRow("Slownik") = "" Then
                    Return New CRet(False, "Brak wartości w polu Slownik!")
                ElseIf IsDBNull(lObjDataRow("Budynek")) OrElse _
                        lObjDataRow("Budynek") = "" Then
                    Return New CRet(False, "Brak wartości w polu Budynek!")
                ElseIf IsDBNull(lObjDataRow("TypLokalu")) OrElse _
                        lObjDataRow("TypLokalu") = "" Then
                    Return New CRet(False, "Brak wartości w polu TypLokalu!")
                ElseIf IsDBNull(lObjDataRow("NrLokalu")) Then
                    Return New CRet(False, "Brak wartości w polu NrLokalu!")
                ElseIf IsDBNull(lObjDataRow("Powierzchnia")) Then
                    Return New CRet(False, "Brak wartości w polu Powierzchnia!")
                ElseIf IsDBNull(lObjDataRow("PowierzchniaDod")) Then
                    Return New CRet(False, "Brak wartości w polu PowierzchniaDod!")
                ElseIf IsDBNull(lObjDataRow("PowierzchniaDod2")) Then
                    Return New CRet(False, "Brak wartości w polu PowierzchniaDod2!")
                ElseIf IsDBNull(lObjDataRow("Udzial")) Then
                    Return New CRet(False, "Brak wartości w polu Udzial!")
                ElseIf IsDBNull(lObjDataRow("IloscOsob")) Then
                    Return New CRet(False, "Brak wartości w polu IloscOsob!")
                ElseIf IsDBNull(lObjDataRow("IloscIzb")) Then
                    Return New CRet(False, "Brak wartości w polu IloscIzb!")
                End If

            Case "tbSkladniki"
                If IsDBNull(lObjDataRow("SymbolEwidencji")) OrElse _
                   lObjDataRow("SymbolEwidencji") = "" Then
                    Return New CRet(False, "Nie określono symbolu ewidencji!")
                ElseIf IsDBNull(lObjDataRow("UniId")) OrElse _
                   lObjDataRow("UniId") = "" Then
                    Return New CRet(False, "Brak unikalnego identyfikatora w polu UniId!")
                ElseIf IsDBNull(lObjDataRow("UniIdLokalu")) OrElse _
                        lObjDataRow("UniIdLokalu") = "" Then
                    Return New CRet(False, "Brak identyfikatora w polu UniIdLokalu!")
                ElseIf IsDBNull(lObjDataRow("Nazwa")) OrElse _
                        lObjDataRow("Nazwa") = "" Then
                    Return New CRet(False, "Brak wartości w polu Nazwa!")
                ElseIf IsDBNull(lObjDataRow("Ilosc")) Then
                    Return New CRet(False, "Brak wartości w polu Ilosc!")
                ElseIf IsDBNull(lObjDataRow("Jm")) OrElse _
                        lObjDataRow("Jm") = "" Then
                    Return New CRet(False, "Brak wartości w polu Jm!")
                ElseIf IsDBNull(lObjDataRow("Cena")) Then
                    Return New CRet(False, "Brak wartości w polu Cena!")
                ElseIf IsDBNull(lObjDataRow("StawkaVatProcent")) Then
                    Return New CRet(False, "Brak wartości w polu StawkaVatProcent!")
                ElseIf IsDBNull(lObjDataRow("StawkaVatNazwa")) OrElse _
                        lObjDataRow("StawkaVatNazwa") = "" Then
                    Return New CRet(False, "Brak wartości w polu StawkaVatNazwa!")
                End If

            Case "tbKonta"
                If IsDBNull(lObjDataRow("SymbolEwidencji")) OrElse _
                   lObjDataRow("SymbolEwidencji") = "" Then
                    Return New CRet(False, "Nie określono symbolu ewidencji!")
                ElseIf IsDBNull(lObjDataRow("UniId")) OrElse _
                   lObjDataRow("UniId") = "" Then
                    Return New CRet(False, "Brak unikalnego identyfikatora w polu UniId!")
                ElseIf IsDBNull(lObjDataRow("Nr")) OrElse _
                        lObjDataRow("Nr") = 0 Then
                    Return New CRet(False, "Brak numeru konta!")
                ElseIf IsDBNull(lObjDataRow("NrKonta")) OrElse _
                        lObjDataRow("NrKonta") = "" Then
                    Return New CRet(False, "DBNULL w polu NrKonta!")
                ElseIf IsDBNull(lObjDataRow("NrKontaNad")) Then
                    Return New CRet(False, "DBNULL w polu NrKontaNad!")
                ElseIf IsDBNull(lObjDataRow("Nazwa")) OrElse _
                        lObjDataRow("Nazwa") = "" Then
                    Return New CRet(False, "Brak wartości w polu Nazwa!")
                ElseIf IsDBNull(lObjDataRow("Rozrachunkowe")) OrElse _
                        (lObjDataRow("Rozrachunkowe") <> "0" And lObjDataRow("Rozrachunkowe") <> "1") Then
                    Return New CRet(False, "Zła wartość w polu Rozrachunkowe!")
                ElseIf IsDBNull(lObjDataRow("Slownik")) Then
                    Return New CRet(False, "DBNULL w polu Slownik!")

                End If

        End Select

        Return lRet

    End Function

    ''' <summary>
    ''' Returns the CTypDokumentuCzynszowego with the given name from
    ''' ObjApp.TypyDokumentowCzynszowych. If there is none, it creates one with fixed values: Symbol
    ''' "NC", Typ Naliczenie, AutoNumer Yes, DniTerminuPlatnosci 9, Sort 0, VatOd Netto and Zaliczka
    ''' Yes. It returns Nothing when the new item cannot be saved, and ImportTabela assigns the
    ''' result without checking it.
    ''' </summary>
    Private Function GetTypDokumentuCzynszowego(ByVal lStrNazwa As String) As CTypDokumentuCzynszowego

        Dim lRet As New CRet
        Dim lTypDokumentuCzynszowego As CTypDokumentuCzynszowego = Nothing

        lTypDokumentuCzynszowego = ObjApp.TypyDokumentowCzynszowych.ItemByNazwa(lStrNazwa)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lTypDokumentuCzynszowego) Then

            lTypDokumentuCzynszowego = New CTypDokumentuCzynszowego
            lTypDokumentuCzynszowego.Nazwa = lStrNazwa
            lTypDokumentuCzynszowego.Symbol = "NC"
            lTypDokumentuCzynszowego.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Naliczenie
            lTypDokumentuCzynszowego.AutoNumer = CApp.YesNo.Yes
            lTypDokumentuCzynszowego.DniTerminuPlatnosci = 9
            lTypDokumentuCzynszowego.Sort = 0
            lTypDokumentuCzynszowego.VatOd = CApp.eVatOd.Netto
            lTypDokumentuCzynszowego.Zaliczka = CApp.YesNo.Yes

            lRet = lTypDokumentuCzynszowego.Save()

            If Not lRet.BResult Then
                lTypDokumentuCzynszowego = Nothing
            Else
                ' The collection is refilled after a new item is saved, so that the ItemByNazwa
                ' lookup for a later row with the same name can find it instead of creating
                ' another.
                ObjApp.TypyDokumentowCzynszowych.FillCollection(True)
            End If

        End If

        Return lTypDokumentuCzynszowego

    End Function

    ''' <summary>
    ''' A CSlownik is matched by name and type together, so the same name used with both Kontrahenci
    ''' and Wlasciciele gives two separate CSlownik objects. Uses the same lookup, create and refill
    ''' pattern as GetTypDokumentuCzynszowego, and returns Nothing on a failed save.
    ''' </summary>
    Private Function GetSlownik(ByVal lStrNazwa As String, _
                                ByVal lTyp As CSlownik.eTypSlownika) As CSlownik

        Dim lRet As New CRet
        Dim lSlownik As CSlownik = Nothing

        lSlownik = ObjApp.Slowniki.ItemByNazwaAndTyp(lStrNazwa, lTyp)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lSlownik) Then
            lSlownik = New CSlownik
            lSlownik.Nazwa = lStrNazwa
            lSlownik.Typ = lTyp

            lRet = lSlownik.Save()
            If Not lRet.BResult Then
                lSlownik = Nothing
            Else
                ObjApp.Slowniki.FillCollection(True)
            End If

        End If

        Return lSlownik

    End Function

    ''' <summary>
    ''' Looks up a CKraj by name and creates it when missing; ImportTabela passes "Polska" for a
    ''' null Kraj.
    ''' </summary>
    Private Function GetKraj(ByVal lStrNazwa As String) As CKraj

        Dim lRet As New CRet
        Dim lKraj As CKraj

        lKraj = ObjApp.Kraje.ItemByNazwa(lStrNazwa)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lKraj) Then

            lKraj = New CKraj
            lKraj.Nazwa = lStrNazwa
            lRet = lKraj.Save()
            If Not lRet.BResult Then
                lKraj = Nothing
            Else
                ObjApp.Kraje.FillCollection(True)
            End If

        End If

        Return lKraj

    End Function

    ''' <summary>
    ''' Same lookup-or-create pattern for the TypLokalu name of a tbLokale row.
    ''' </summary>
    Private Function GetTypLokalu(ByVal Nazwa As String) As CTypLokalu

        Dim lRet As New CRet
        Dim TypLokalu As CTypLokalu = Nothing

        TypLokalu = ObjApp.TypyLokali.ItemByNazwa(Nazwa)

        'Jesli nie istnieje tworzymy nowy
        If TypLokalu Is Nothing Then

            TypLokalu = New CTypLokalu
            TypLokalu.Nazwa = Nazwa
            lRet = TypLokalu.Save()
            If Not lRet.BResult Then
                TypLokalu = Nothing
            Else
                ObjApp.TypyLokali.FillCollection(True)
            End If

        End If

        Return TypLokalu

    End Function

    ''' <summary>
    ''' Finds a CSkladnik by name only, so an existing one keeps its own Jm, StawkaVat and VatOd
    ''' even when the row says otherwise. A new one gets the row's Jm and StawkaVat (each looked up
    ''' or created), VatOd from ImportDataParams.CenaOd, and the CZestawSkladnikow named "Składniki
    ''' opłat".
    ''' </summary>
    Private Function GetSkladnik(ByVal lStrNazwa As String, _
                                 ByVal lStrJm As String, _
                                 ByVal lStrStawkaVatNazwa As String, _
                                 ByVal lStrStawkaVatProcent As Decimal) As CSkladnik

        Dim lRet As New CRet
        Dim lSkladnik As CSkladnik = Nothing

        lSkladnik = ObjApp.Skladniki.ItemByNazwa(lStrNazwa)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lSkladnik) Then

            lSkladnik = New CSkladnik
            lSkladnik.Nazwa = lStrNazwa
            lSkladnik.Jm = GetJm(lStrJm)
            lSkladnik.StawkaVat = GetStawkaVat(lStrStawkaVatNazwa, lStrStawkaVatProcent)
            lSkladnik.VatOd = Me.ImportDataParams.CenaOd
            lSkladnik.ZestawSkladnikow = GetZestawSkladnikow("Składniki opłat")

            lRet = lSkladnik.Save()

            If Not lRet.BResult Then
                lSkladnik = Nothing
            Else
                ObjApp.Skladniki.FillCollection(True)
            End If

        End If

        Return lSkladnik

    End Function

    Private Function GetZestawSkladnikow(ByVal lStrNazwa As String) As CZestawSkladnikow

        Dim lRet As New CRet
        Dim lZestawSkladnikow As CZestawSkladnikow = Nothing

        lZestawSkladnikow = ObjApp.ZestawySkladnikow.ItemByNazwa(lStrNazwa)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lZestawSkladnikow) Then

            lZestawSkladnikow = New CZestawSkladnikow
            lZestawSkladnikow.Nazwa = lStrNazwa
            lRet = lZestawSkladnikow.Save()
            If Not lRet.BResult Then
                lZestawSkladnikow = Nothing
            Else
                ObjApp.ZestawySkladnikow.FillCollection(True)
            End If

        End If

        Return lZestawSkladnikow

    End Function

    ''' <summary>
    ''' Found by name only; the percentage matters only when the CStawkaVat has to be created.
    ''' </summary>
    Private Function GetStawkaVat(ByVal lStrNazwa As String, _
                                  ByVal lProcent As Decimal) As CStawkaVat

        Dim lRet As New CRet
        Dim lStawkaVat As CStawkaVat = Nothing

        lStawkaVat = ObjApp.StawkiVat.ItemByNazwa(lStrNazwa)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lStawkaVat) Then

            lStawkaVat = New CStawkaVat
            lStawkaVat.Nazwa = lStrNazwa
            ' The percentage is stored as a fraction, so 23 becomes 0.23 and 8 becomes 0.08.
            lStawkaVat.Stawka = lProcent / 100
            lRet = lStawkaVat.Save()
            If Not lRet.BResult Then
                lStawkaVat = Nothing
            Else
                ObjApp.StawkiVat.FillCollection(True)
            End If

        End If

        Return lStawkaVat

    End Function

    ''' <summary>
    ''' Lookup-or-create for a Jm name; GetSkladnik also uses it for new CSkladnik objects.
    ''' </summary>
    Private Function GetJm(ByVal lStrNazwa As String) As CJm

        Dim lRet As New CRet
        Dim lJm As CJm = Nothing

        lJm = ObjApp.JednostkiMiar.ItemByNazwa(lStrNazwa)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lJm) Then

            lJm = New CJm
            lJm.Nazwa = lStrNazwa
            lRet = lJm.Save()
            If Not lRet.BResult Then
                lJm = Nothing
            Else
                ObjApp.JednostkiMiar.FillCollection(True)
            End If

        End If

        Return lJm

    End Function

    ''' <summary>
    ''' A CBudynek is matched by name and Slownik. A new one is placed in the COsiedle "Osiedle
    ''' (import)" and the CNieruchomosc "Nieruchomość (import)", both created on first use, and gets
    ''' the Slownik as a Wlasciciele CSlownik. Rows naming the same Budynek and Slownik share one
    ''' CBudynek.
    ''' </summary>
    Private Function GetBudynek(ByVal Nazwa As String, _
                                ByVal lStrSlownik As String) As CBudynek

        Dim lRet As New CRet
        Dim lBudynek As CBudynek = Nothing

        lBudynek = ObjApp.BudynkiAll.ItemByNazwaAndSlownik(Nazwa, lStrSlownik)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lBudynek) Then

            lBudynek = New CBudynek(GetOsiedle("Osiedle (import)"))
            lBudynek.Nazwa = Nazwa
            lBudynek.Slownik = GetSlownik(lStrSlownik, CSlownik.eTypSlownika.Wlasciciele)
            lBudynek.Nieruchomosc = GetNieruchomosc("Nieruchomość (import)")
            lRet = lBudynek.Save()

            If Not lRet.BResult Then
                lBudynek = Nothing
            Else
                ObjApp.BudynkiAll.FillCollection(True)
            End If

        End If

        Return lBudynek

    End Function

    ''' <summary>
    ''' Lookup-or-create by name. GetBudynek always asks for the same fixed name, so every new
    ''' CBudynek shares one COsiedle.
    ''' </summary>
    Private Function GetOsiedle(ByVal lStrNazwa As String) As COsiedle

        Dim lRet As New CRet
        Dim lOsiedle As COsiedle = Nothing

        lOsiedle = ObjApp.OsiedlaAll.ItemByNazwa(lStrNazwa)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lOsiedle) Then

            lOsiedle = New COsiedle
            lOsiedle.Nazwa = lStrNazwa

            lRet = lOsiedle.Save()

            If Not lRet.BResult Then
                lOsiedle = Nothing
            Else
                ObjApp.OsiedlaAll.FillCollection(True)
            End If

        End If

        Return lOsiedle

    End Function

    ''' <summary>
    ''' Same pattern as GetOsiedle; every new CBudynek gets the one CNieruchomosc with the fixed
    ''' name.
    ''' </summary>
    Private Function GetNieruchomosc(ByVal lStrNazwa As String) As CNieruchomosc

        Dim lRet As New CRet
        Dim lNieruchomosc As CNieruchomosc = Nothing

        lNieruchomosc = ObjApp.NieruchomosciAll.ItemByNazwa(lStrNazwa)

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lNieruchomosc) Then

            lNieruchomosc = New CNieruchomosc
            lNieruchomosc.Nazwa = lStrNazwa

            lRet = lNieruchomosc.Save()

            If Not lRet.BResult Then
                lNieruchomosc = Nothing
            Else
                ObjApp.NieruchomosciAll.FillCollection(True)
            End If

        End If

        Return lNieruchomosc

    End Function

    ''' <summary>
    ''' Takes the first item of ObjApp.RachunkiBankowe, whatever its name. Only when there is none
    ''' is one named "Podstawowy rachunek bankowy" created, and the function returns Nothing if that
    ''' save fails.
    ''' </summary>
    Private Function GetRachunekBankowy() As CRachunekBankowy

        Dim lRet As New CRet
        Dim lRachunekBankowy As CRachunekBankowy = Nothing

        lRachunekBankowy = ObjApp.RachunkiBankowe.FirstItem

        'Jesli nie istnieje tworzymy nowy
        If IsNothing(lRachunekBankowy) Then

            lRachunekBankowy = New CRachunekBankowy
            lRachunekBankowy.Nazwa = "Podstawowy rachunek bankowy"

            lRet = lRachunekBankowy.Save()

            If Not lRet.BResult Then
                lRachunekBankowy = Nothing
            Else
                ObjApp.RachunkiBankowe.FillCollection(True)
            End If

        End If

        Return lRachunekBankowy

    End Function

#Region "Overridables"
    ''' <summary>
    ''' Settings for one import, passed to the constructor. Its fields are Friend and are set
    ''' directly by the caller.
    ''' </summary>
    Public Class CImportDataParams
        Friend FileNameAndPath As String = ""
        ''' <summary>
        ''' Folder of the intermediate .mdb; a trailing "\" is optional.
        ''' </summary>
        Friend Path As String = ""
        Friend CodePageSrc As eCodePage = eCodePage.Win1250
        ''' <summary>
        ''' SQL condition without the WHERE keyword, added to the SELECT of all four tables in
        ''' ImportFromMainMdb; empty means no filter.
        ''' </summary>
        Friend Where As String = ""
        ''' <summary>
        ''' Becomes the VatOd of every CSkladnik that GetSkladnik has to create; existing ones keep
        ''' theirs.
        ''' </summary>
        Friend CenaOd As CApp.eVatOd = CApp.eVatOd.Netto
        Friend FieldsSep As String = ";"
        ''' <summary>
        ''' Together with ImportKonta, gates the item checks and .mdb inserts in ImportToMainMdb and
        ''' the import of that table in ImportTabela. The row checks in ImportFromMainMdb run
        ''' regardless. Both are off by default, so only PozycjeSlownikow and Lokale are imported
        ''' unless they are set.
        ''' </summary>
        Friend ImportSkladniki As Boolean = False
        Friend ImportKonta As Boolean = False
        Friend ImportZapisy As Boolean = False
    End Class

    ''' <summary>
    ''' Fields every item needs. ValidateCollItem rejects an item whose SymbolEwidencji or UniId is
    ''' blank, and UniId is what later rows use to refer to it.
    ''' </summary>
    Public Class CBaseImportDataItem
        Friend SymbolEwidencji As String = ""
        Friend UniId As String = ""
    End Class

    Public Class CImportDataPozycjaSlownika
        Inherits CBaseImportDataItem
        Friend Slownik As String = ""
        ''' <summary>
        ''' Kept as text. ValidateCollItem only requires it to be numeric, and ValidateRow then
        ''' requires 0 or 1.
        ''' </summary>
        Friend TypSlownika As String = ""
        Friend Nazwa As String = ""
        Friend Ulica As String = ""
        Friend Poczta As String = ""
        Friend Miejscowosc As String = ""
        Friend Kraj As String = ""
        Friend Nip As String = ""
        Friend Telefon As String = ""
        Friend Fax As String = ""
        Friend Email As String = ""
    End Class

    Public Class CImportDataLokal
        Inherits CBaseImportDataItem
        ''' <summary>
        ''' UniId of an imported CImportDataPozycjaSlownika to link as Platnik; empty means no link.
        ''' </summary>
        Friend UniIdPlatnika As String = ""
        Friend Budynek As String = ""
        Friend Slownik As String = ""
        Friend TypLokalu As String = ""
        ''' <summary>
        ''' Only the first 10 characters reach the .mdb.
        ''' </summary>
        Friend NrLokalu As String = ""
        Friend Powierzchnia As Decimal = 0
        Friend PowierzchniaDod As Decimal = 0
        Friend PowierzchniaDod2 As Decimal = 0
        ''' <summary>
        ''' Decimal here but stored in a dbLong column, as is IloscIzb.
        ''' </summary>
        Friend IloscOsob As Decimal = 0
        Friend IloscIzb As Decimal = 0
        Friend Udzial As Decimal = 0
    End Class

    Public Class CImportDataSkladnik
        Inherits CBaseImportDataItem
        ''' <summary>
        ''' UniId of the CImportDataLokal this item belongs to. A value with no matching imported
        ''' Lokal makes the second stage skip the row.
        ''' </summary>
        Friend UniIdLokalu As String = ""
        Friend Nazwa As String = ""
        Friend Ilosc As Decimal = 0
        Friend Jm As String = ""
        Friend Cena As Decimal = 0
        Friend StawkaVatNazwa As String = ""
        ''' <summary>
        ''' A percentage such as 23, divided by 100 when a new CStawkaVat is created.
        ''' </summary>
        Friend StawkaVatProcent As Decimal = 0
    End Class


    Public Class CImportDataKonto
        Inherits CBaseImportDataItem
        ''' <summary>
        ''' Text here but stored in a dbLong column, and it must not be 0.
        ''' </summary>
        Friend Nr As String = ""
        Friend NrKonta As String = ""
        ''' <summary>
        ''' Empty means no Parent. GetNrKontaNadFromNrKonta produces values of this form from a full
        ''' NrKonta.
        ''' </summary>
        Friend NrKontaNad As String = ""
        Friend Nazwa As String = ""
        Friend Rozrachunkowe As CApp.YesNo = CApp.YesNo.No
        Friend Slownik As String = ""
    End Class

    Public Enum eCodePage
        Win1250 = 1250
        Other_Dbf = -100
        Other_Costam = -101
    End Enum

    ''' <summary>
    ''' Values stored in the TypSlownika column. ValidateRow accepts only these two, and
    ''' ImportTabela maps them to the CSlownik.eTypSlownika members of the same names.
    ''' </summary>
    Public Enum eTypSlownika
        Kontrahenci = 0
        Wlasciciele = 1
    End Enum

#End Region

#Region "Properties"

    ''' <summary>
    ''' Settable after construction. Each stage reads the parameters when it runs, so a change made
    ''' between the two stages affects the second.
    ''' </summary>
    Friend Property ImportDataParams() As CImportDataParams
        Get
            Return mvarImportDataParams
        End Get
        Set(ByVal Value As CImportDataParams)
            mvarImportDataParams = Value
        End Set
    End Property

#End Region

#Region "Bazy (ogólne)"

    ''' <summary>
    ''' Creates the .mdb, opens it, adds the four tables with their columns, and closes it again.
    ''' Each step runs only if the previous one succeeded, so the first failing CreateTable or
    ''' CreateField ends the chain with its CRet. Close is called at the end in every case, even
    ''' when the create or open failed.
    ''' </summary>
    Private Function CreateSrcDb(ByVal lStrFileNameAndPath As String) As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        lRet = lObjDaoDatabase.CreateMdbDatabase(lStrFileNameAndPath)

        If lRet.BResult Then
            lRet = lObjDaoDatabase.OpenDaoDatabase(lStrFileNameAndPath, "", "")
        End If

        'Tworzenie tabeli Pozycji słowników
        If lRet.BResult Then
            lStrTableName = "tbPozycjeSlownikow"
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateTable(lStrTableName)
            ' Text sizes here bound what the inserts may store. The last argument is True only for
            ' columns that ValidateRow never checks: Ulica, Poczta, Miejscowosc, Kraj, Nip,
            ' Telefon, Fax, Email and UniIdPlatnika.
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "SymbolEwidencji", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "UniId", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Slownik", CDaoDatabase.eDaoFieldType.dbText, 100, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "TypSlownika", CDaoDatabase.eDaoFieldType.dbLong, 0, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Nazwa", CDaoDatabase.eDaoFieldType.dbText, 250, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Ulica", CDaoDatabase.eDaoFieldType.dbText, 100, True)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Poczta", CDaoDatabase.eDaoFieldType.dbText, 100, True)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Miejscowosc", CDaoDatabase.eDaoFieldType.dbText, 100, True)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Kraj", CDaoDatabase.eDaoFieldType.dbText, 50, True)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Nip", CDaoDatabase.eDaoFieldType.dbText, 50, True)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Telefon", CDaoDatabase.eDaoFieldType.dbText, 50, True)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Fax", CDaoDatabase.eDaoFieldType.dbText, 50, True)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Email", CDaoDatabase.eDaoFieldType.dbText, 50, True)
        End If

        'Tworzenie tabeli Lokali
        If lRet.BResult Then
            lStrTableName = "tbLokale"
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateTable(lStrTableName)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "SymbolEwidencji", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "UniId", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "UniIdPlatnika", CDaoDatabase.eDaoFieldType.dbText, 50, True)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Budynek", CDaoDatabase.eDaoFieldType.dbText, 100, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Slownik", CDaoDatabase.eDaoFieldType.dbText, 100, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "TypLokalu", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            ' Width 10, matching the Left(..., 10) applied to NrLokalu in UpdateTableLokale.
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "NrLokalu", CDaoDatabase.eDaoFieldType.dbText, 10, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Udzial", CDaoDatabase.eDaoFieldType.dbCurrency, 0, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Powierzchnia", CDaoDatabase.eDaoFieldType.dbCurrency, 0, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "PowierzchniaDod", CDaoDatabase.eDaoFieldType.dbCurrency, 0, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "PowierzchniaDod2", CDaoDatabase.eDaoFieldType.dbCurrency, 0, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "IloscOsob", CDaoDatabase.eDaoFieldType.dbLong, 0, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "IloscIzb", CDaoDatabase.eDaoFieldType.dbLong, 0, False)
        End If

        'Tworzenie tabeli skladników
        If lRet.BResult Then
            lStrTableName = "tbSkladniki"
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateTable(lStrTableName)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "SymbolEwidencji", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "UniId", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "UniIdLokalu", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Nazwa", CDaoDatabase.eDaoFieldType.dbText, 150, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Ilosc", CDaoDatabase.eDaoFieldType.dbCurrency, 0, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Jm", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Cena", CDaoDatabase.eDaoFieldType.dbCurrency, 0, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "StawkaVatNazwa", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "StawkaVatProcent", CDaoDatabase.eDaoFieldType.dbCurrency, 0, False)
        End If

        'Tworzenie tabeli Kont
        If lRet.BResult Then
            lStrTableName = "tbKonta"
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateTable(lStrTableName)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "SymbolEwidencji", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "UniId", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "NrKonta", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Nr", CDaoDatabase.eDaoFieldType.dbLong, 0, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "NrKontaNad", CDaoDatabase.eDaoFieldType.dbText, 50, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Nazwa", CDaoDatabase.eDaoFieldType.dbText, 150, False)
            ' One character, holding "0" or "1" as ValidateRow requires.
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Rozrachunkowe", CDaoDatabase.eDaoFieldType.dbText, 1, False)
            If lRet.BResult Then lRet = lObjDaoDatabase.CreateField(lStrTableName, "Slownik", CDaoDatabase.eDaoFieldType.dbText, 150, False)
        End If

        lObjDaoDatabase.Close()

        Return lRet

    End Function

    ''' <summary>
    ''' Extracts Nr from a dash-separated NrKonta; Protected, so it is available to derived classes.
    ''' Blank input gives "", and a non-numeric segment makes CInt throw.
    ''' </summary>
    Protected Function GetNrFromNrKonta(ByVal lStr As String) As String

        Dim lStrRet As String = ""
        Dim lStrArr() As String = Nothing

        If Trim(lStr) <> "" Then

            lStrArr = Split(lStr, "-")

            If lStrArr.GetUpperBound(0) = 0 Then
                ' A single segment is read as an integer, written without leading zeros, and cut
                ' to 3 characters, so "0123" gives "123" and "12345" gives "123".
                lStrRet = Left(Format(CInt(Trim(lStrArr(0))), "0"), 3)
            Else
                ' With several segments, only the last one is returned as a plain integer, so
                ' "201-01-005" gives "5".
                lStrRet = Format(CInt(lStrArr(lStrArr.GetUpperBound(0))), "0")
            End If

        End If

        Return lStrRet

    End Function

    ''' <summary>
    ''' Returns everything before the last dash-separated segment, normalised by
    ''' RemoveLeadingZeroFromNrKonta, or "" for a single-segment or blank value.
    ''' </summary>
    Protected Function GetNrKontaNadFromNrKonta(ByVal lStr As String) As String

        Dim lStrRet As String = ""
        Dim lStrArr() As String = Nothing

        If Trim(lStr) <> "" Then

            lStrArr = Split(lStr, "-")

            If lStrArr.GetUpperBound(0) = 0 Then
                lStrRet = ""
            Else
                ' Cuts off the last segment and its dash. For "201-01-005" the last segment has 3
                ' characters, so 10 - (3 + 1) = 6 characters remain, "201-01", which normalises to
                ' "201-1".
                lStrRet = RemoveLeadingZeroFromNrKonta(Left(lStr, Len(lStr) - (Len(lStrArr(lStrArr.GetUpperBound(0))) + 1)))
            End If

        End If

        Return lStrRet

    End Function

    ''' <summary>
    ''' Normalises a dash-separated NrKonta: the first segment is padded to at least 3 digits and
    ''' then cut to 3, and every later segment loses its leading zeros. "0201-001" gives "201-1",
    ''' "5" gives "005", and "1234" gives "123". Blank input gives "", and non-numeric segments make
    ''' CInt throw.
    ''' </summary>
    Protected Function RemoveLeadingZeroFromNrKonta(ByVal lStr As String) As String

        Dim lStrRet As String = ""
        Dim lStrArr() As String = Nothing
        Dim i As Integer = 0

        If Trim(lStr) <> "" Then

            lStrArr = Split(lStr, "-")
            If lStrArr.GetUpperBound(0) > 0 Then
                'Usuniecie 1 zera z konta analit
                lStrArr(0) = Left(Format(CInt(Trim(lStrArr(0))), "000"), 3)
                ' Later segments become plain integers, so "01" turns into "1" and "000" into "0".
                For i = 1 To lStrArr.GetUpperBound(0)
                    lStrArr(i) = Format(CInt(Trim(lStrArr(i))), "0")
                Next
            Else
                ' A single segment gets the same 3-digit treatment as the first segment above.
                lStrArr(0) = Left(Format(CInt(Trim(lStrArr(0))), "000"), 3)
            End If

            ' The segments are rejoined with the same dash separator.
            lStrRet = Join(lStrArr, "-")

        End If

        Return lStrRet

    End Function

#End Region

End Class
