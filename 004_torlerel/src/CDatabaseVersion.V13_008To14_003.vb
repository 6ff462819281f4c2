' Holds schema upgrade checks for the application's SQL database, grouped by release step, each a
' Friend function that returns a CRet whose BResult reports the outcome. Every step probes for a
' table, column or view column through lDbTools and creates or alters it only when it is missing,
' so running a step again on an upgraded database changes nothing. Within a step, blocks run in
' order, and each block is guarded by the BResult of the last call made before it. Tables that
' other tables point to are created before the columns, indexes and relations that reference them.
Imports VB = Microsoft.VisualBasic
Imports ksiegabazowa


Partial Public Class CDatabaseVersion


    ''' <summary>Sprawdzenie aktualizacji bazy dla wersji v14.003</summary>  
    Friend Function Chk_v14_003_Lokale_DodPola() As CRet
        ' Each create call replaces lRet, so the BResult test before the next block sees only the
        ' outcome of the most recent call. A block whose objects all exist already leaves lRet
        ' untouched.
        Dim lRet As New CRet
        Dim lTableName As String = ""

        ' tbStatusyLokali must exist before tbLokale gets its IdStatusuLokalu relation further
        ' down, which is why this block comes first.
        If lRet.BResult = True Then
            lTableName = "tbStatusyLokali"
            If lDbTools.ExistTable(lTableName) = False Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)
            End If
        End If

        If lRet.BResult = True Then
            lTableName = "tbLokale"
            ' Each column is probed on its own, so a database where only some of these columns
            ' were added earlier gets just the missing ones.
            If lDbTools.ExistColumn(lTableName, "Poziom") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "Poziom", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If lDbTools.ExistColumn(lTableName, "NrKw") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "NrKw", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            ' The column, its index and its relation are created together only when the column is
            ' absent. If the column exists but its index or relation does not, this block adds
            ' neither.
            If lDbTools.ExistColumn(lTableName, "IdStatusuLokalu") = False Then
                ' Passes True for the flag where the other key columns in this method pass False,
                ' and gives no default value.
                lRet = lDbTools.CreateColumn(lTableName, "IdStatusuLokalu", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                ' The index name is built from the table and column, giving
                ' IX_tbLokale_IdStatusuLokalu. It is created before the relation to
                ' tbStatusyLokali.Id.
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdStatusuLokalu", "IdStatusuLokalu", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdStatusuLokalu", "tbStatusyLokali", "Id", "")
            End If
        End If

        If lRet.BResult = True Then
            lTableName = "tbRodzajeOsobLokali"
            ' tbRodzajeOsobLokali is created before tbOsobyLokali because that table's
            ' IdRodzajuOsoby relation points here.
            If lDbTools.ExistTable(lTableName) = False Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)
            End If
        End If

        If lRet.BResult = True Then
            ' tbOsobyLokali gets three foreign keys: IdLokalu to tbLokale, IdRodzajuOsoby to
            ' tbRodzajeOsobLokali and IdOsoby to tbPozycjeSlownikow. All three target tables must
            ' exist before their relations are made.
            lTableName = "tbOsobyLokali"
            If lDbTools.ExistTable(lTableName) = False Then
                lRet = lDbTools.CreatePVTableDbObject(lTableName)
            End If
            ' The column probes run whether or not the table was just created, so a table left by
            ' an earlier partial run is completed as well.
            If lDbTools.ExistColumn(lTableName, "IdLokalu") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "IdLokalu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdLokalu", "IdLokalu", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdLokalu", "tbLokale", "Id", "")
            End If
            If lDbTools.ExistColumn(lTableName, "IdRodzajuOsoby") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "IdRodzajuOsoby", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdRodzajuOsoby", "IdRodzajuOsoby", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdRodzajuOsoby", "tbRodzajeOsobLokali", "Id", "")
            End If
            If lDbTools.ExistColumn(lTableName, "IdOsoby") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "IdOsoby", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdOsoby", "IdOsoby", False)
                lRet = lDbTools.CreateRelation(lTableName, "IdOsoby", "tbPozycjeSlownikow", "Id", "")
            End If
            If lDbTools.ExistColumn(lTableName, "UdzialWLokalu") = False Then
                ' decimal(10,4) keeps four digits after the point and six before it, so the
                ' largest value is 999999.9999. A share of 0.5 is stored as 0.5000.
                lRet = lDbTools.CreateColumn(lTableName, "UdzialWLokalu", CSqlDatabaseTools.eFieldType.decimal, 10, 4, False, "0")
            End If
        End If

        ' Visual Basic names are case-insensitive, so assigning to the lowercase function name
        ' sets this function's return value.
        chk_v14_003_Lokale_DodPola = lRet
    End Function


    ''' <summary>Sprawdzenie aktualizacji bazy dla wersji v14.002</summary>  
    Friend Function Chk_v14_002_Budynki_DodPola() As CRet
        ' lTN holds the table name. It is set once because every column in this step goes into
        ' tbBudynki.
        Dim lRet As New CRet
        Dim lTN As String = ""

        lTN = "tbBudynki"
        If lRet.BResult = True Then
            If lDbTools.ExistColumn(lTN, "PowUzytkowa") = False Then
                ' decimal(10,2) allows up to 99999999.99. An area of 1234.5 is stored as 1234.50.
                lRet = lDbTools.CreateColumn(lTN, "PowUzytkowa", CSqlDatabaseTools.eFieldType.decimal, 10, 2, False, "0")
            End If
            If lDbTools.ExistColumn(lTN, "PowLokali") = False Then
                lRet = lDbTools.CreateColumn(lTN, "PowLokali", CSqlDatabaseTools.eFieldType.decimal, 10, 2, False, "0")
            End If
            If lDbTools.ExistColumn(lTN, "IloscLokali") = False Then
                ' smallint holds whole numbers from -32768 to 32767, with existing rows getting
                ' the default 0.
                lRet = lDbTools.CreateColumn(lTN, "IloscLokali", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If lDbTools.ExistColumn(lTN, "DataOddania") = False Then
                ' DataOddania is a text column of at most 10 characters, not a datetime, so any
                ' value kept here is stored and compared as text.
                lRet = lDbTools.CreateColumn(lTN, "DataOddania", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTN, "NrDzialki") = False Then
                lRet = lDbTools.CreateColumn(lTN, "NrDzialki", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTN, "NrKw") = False Then
                lRet = lDbTools.CreateColumn(lTN, "NrKw", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
        End If

        chk_v14_002_Budynki_DodPola = lRet
    End Function


    ''' <summary>Sprawdzenie aktualizacji bazy dla wersji v13_011 wysyalnie sms przez poczte email</summary>  
    Friend Function Chk_v13_011_PozycjeSlownikow_EmailToSms() As CRet
        ' This step adds a single column and returns lRet unchanged when that column already
        ' exists.
        Dim lRet As New CRet
        Dim lTableName As String = ""


        lTableName = "tbPozycjeSlownikow"
        If lRet.BResult = True Then
            If lDbTools.ExistColumn(lTableName, "TelefonKomorkowySms") = False Then
                ' The column is sized as 59 characters, unlike the 50 or 100 used by neighbouring
                ' text columns.
                lRet = lDbTools.CreateColumn(lTableName, "TelefonKomorkowySms", CSqlDatabaseTools.eFieldType.varchar, 59, 0, False, "''")
            End If
        End If

        chk_v13_011_PozycjeSlownikow_EmailToSms = lRet
    End Function


    ''' <summary>Sprawdzenie aktualizacji bazy dla wersji v13_010 wysyalnie sms przez poczte email</summary>  
    Friend Function Chk_v13_010_GlobalConfig_EmailToSms() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        ' All five columns go into tbGlobalConfig, each probed separately so a partly upgraded
        ' table only receives what it lacks.
        lTableName = "tbGlobalConfig"
        If lRet.BResult = True Then
            If lDbTools.ExistColumn(lTableName, "EmailToSmsAdresBramki") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "EmailToSmsAdresBramki", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "EmailToSmsUserName") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "EmailToSmsUserName", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "EmailToSmsUserPwd") = False Then
                ' The UserPwd column is sized at 250 characters, wider than the user name and
                ' gateway columns of this step.
                lRet = lDbTools.CreateColumn(lTableName, "EmailToSmsUserPwd", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "EmailToSmsParams") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "EmailToSmsParams", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "EmailToSmsOperator") = False Then
                ' EmailToSmsOperator defaults to 1, unlike the smallint columns in other steps
                ' that default to 0.
                lRet = lDbTools.CreateColumn(lTableName, "EmailToSmsOperator", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
            End If
        End If

        chk_v13_010_GlobalConfig_EmailToSms = lRet
    End Function

    ''' <summary>Sprawdzenie aktualizacji bazy dla wersji v13_008 formularze VAT</summary>  
    Friend Function Chk_v13_008_Formularze_Vat_Users_GlobalConfig() As CRet
        ' The tbUsers block runs first. The tbGlobalConfig block after it is skipped if the last
        ' tbUsers call reported failure.
        Dim lRet As New CRet
        Dim lTableName As String = ""

        lTableName = "tbUsers"
        If lRet.BResult = True Then
            If lDbTools.ExistColumn(lTableName, "Nazwisko") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "Nazwisko", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
                ' Copies NazwiskoIImie into the new Nazwisko column for every row. It runs only in
                ' the branch that just created the column, so a second pass never overwrites
                ' surnames edited afterwards.
                lRet = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET Nazwisko = NazwiskoIImie")
            End If
            If lDbTools.ExistColumn(lTableName, "Imie") = False Then
                ' Imie is not filled from NazwiskoIImie and starts with the empty default.
                lRet = lDbTools.CreateColumn(lTableName, "Imie", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
        End If

        ' Reusing lTableName for the second table keeps each block's calls identical in shape.
        lTableName = "tbGlobalConfig"
        If lRet.BResult = True Then
            If lDbTools.ExistColumn(lTableName, "FirmaNazwa") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaNazwa", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaNip") = False Then
                ' FirmaNip is capped at 10 characters and FirmaRegon, below, at 9, tighter than
                ' the other 50-character address fields.
                lRet = lDbTools.CreateColumn(lTableName, "FirmaNip", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaRegon") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaRegon", CSqlDatabaseTools.eFieldType.varchar, 9, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaKraj") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaKraj", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaWojewodztwo") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaWojewodztwo", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaPowiat") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaPowiat", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaGmina") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaGmina", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaUlica") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaUlica", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaNrDomu") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaNrDomu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaNrLokalu") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaNrLokalu", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaMiejscowosc") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaMiejscowosc", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaKodPocztowy") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaKodPocztowy", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaPoczta") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaPoczta", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaTelefon") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaTelefon", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaTelefonPod") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaTelefonPod", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaEMail") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaEMail", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaWww") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaWww", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaUrzadSkarbowy") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaUrzadSkarbowy", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaVat") = False Then
                ' FirmaVat starts at 1 and FirmaVatTypOkresu at 0 for existing configuration rows.
                lRet = lDbTools.CreateColumn(lTableName, "FirmaVat", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
            End If
            If lDbTools.ExistColumn(lTableName, "FirmaVatTypOkresu") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "FirmaVatTypOkresu", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        chk_v13_008_Formularze_Vat_Users_GlobalConfig = lRet
    End Function


    ''' <summary>Sprawdznei aktualizacji bazy dla wersji v13_009 formularze VAT</summary>  
    Friend Function Chk_v13_009_Formularze_Vat() As CRet
        ' Two column blocks on existing tables come first, then four tables built parent before
        ' child: tbFormularze, tbZakladkiFormularzy, tbSekcjeFormularzy, tbPolaFormularzy. Each
        ' child's relation needs its parent to exist.
        Dim lRet As New CRet
        Dim lTableName As String = ""

        lTableName = "tbTypyVat"
        If lRet.BResult = True Then
            If lDbTools.ExistColumn(lTableName, "TypPod") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "TypPod", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If lDbTools.ExistColumn(lTableName, "ProcentOdliczenia") = False Then
                ' money is a fixed-point type with four decimal places, ranging from about -922
                ' trillion to +922 trillion.
                lRet = lDbTools.CreateColumn(lTableName, "ProcentOdliczenia", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
            End If
        End If

        lTableName = "tbStawkiVat"
        If lRet.BResult = True Then
            If lDbTools.ExistColumn(lTableName, "TypPtu") = False Then
                lRet = lDbTools.CreateColumn(lTableName, "TypPtu", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If lDbTools.ExistColumn(lTableName, "SymbolPtu") = False Then
                ' SymbolPtu holds exactly one character at most.
                lRet = lDbTools.CreateColumn(lTableName, "SymbolPtu", CSqlDatabaseTools.eFieldType.varchar, 1, 0, False, "''")
            End If
        End If

        lTableName = "tbFormularze"
        If lRet.BResult = True Then
            ' The columns, indexes and relation for a new table are added only in the branch that
            ' created it. An already existing table is left as it is.
            If lDbTools.ExistTable(lTableName) = False Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)

                If lRet.BResult = True Then
                    ' These calls run back to back without checking BResult in between, so lRet
                    ' ends up holding only the result of the final CreateRelation.
                    lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "SubTyp", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "TypOkresu", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "RokMiesiacOd", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "RokMiesiacDo", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "IdOkresu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Typ", "Typ", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_SubTyp", "SubTyp", False)
                    ' tbOkresy is not created by this step, so it must already exist for this
                    ' relation to succeed.
                    lRet = lDbTools.CreateRelation(lTableName, "IdOkresu", "tbOkresy", "Id", "")
                End If
            End If
        End If

        lTableName = "tbZakladkiFormularzy"
        If lRet.BResult = True Then
            If lDbTools.ExistTable(lTableName) = False Then
                ' The child form tables use the Sort variant of the table builder, while
                ' tbFormularze uses the plain DbItem variant.
                lRet = lDbTools.CreatePVTableDbItemSort(lTableName)

                If lRet.BResult = True Then
                    lRet = lDbTools.CreateColumn(lTableName, "IdFormularza", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    ' The unique index on (IdFormularza, Symbol) rejects two tabs with the same
                    ' Symbol under form 5. The same Symbol under form 6 is still allowed.
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdFormularza_Symbol", "IdFormularza, Symbol", True)
                    lRet = lDbTools.CreateRelation(lTableName, "IdFormularza", "tbFormularze", "Id", "")
                End If
            End If
        End If

        lTableName = "tbSekcjeFormularzy"
        If lRet.BResult = True Then
            If lDbTools.ExistTable(lTableName) = False Then
                lRet = lDbTools.CreatePVTableDbItemSort(lTableName)

                If lRet.BResult = True Then
                    lRet = lDbTools.CreateColumn(lTableName, "IdZakladki", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    ' Same rule one level down: a Symbol must be unique within its tab,
                    ' IdZakladki.
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdZakladki_Symbol", "IdZakladki, Symbol", True)
                    lRet = lDbTools.CreateRelation(lTableName, "IdZakladki", "tbZakladkiFormularzy", "Id", "")
                End If
            End If
        End If

        lTableName = "tbPolaFormularzy"
        If lRet.BResult = True Then
            If lDbTools.ExistTable(lTableName) = False Then
                ' Field rows carry one column per value kind (text, decimal, yes/no, date,
                ' integer) next to layout columns such as SpaceTop, Width, Height and NewRow.
                lRet = lDbTools.CreatePVTableDbItemSort(lTableName)

                If lRet.BResult = True Then
                    lRet = lDbTools.CreateColumn(lTableName, "IdSekcji", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    ' TextValue is the widest text column in this step, at 400 characters.
                    lRet = lDbTools.CreateColumn(lTableName, "TextValue", CSqlDatabaseTools.eFieldType.varchar, 400, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "DecValue", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "YesNoValue", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "DateValue", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "IntValue", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Enabled", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "ChkGroup", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "FormatString", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "MaxLenght", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "AutoSize", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "SpaceTop", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "SpaceLeft", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Width", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Height", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "NewRow", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    ' Field symbols are unique per section through the composite index on
                    ' (IdSekcji, Symbol), created before the relation to tbSekcjeFormularzy.
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdSekcji_Symbol", "IdSekcji, Symbol", True)
                    lRet = lDbTools.CreateRelation(lTableName, "IdSekcji", "tbSekcjeFormularzy", "Id", "")
                End If
            End If
        End If

        ' Return and assigning to the function name are equivalent in Visual Basic, and this
        ' method uses Return.
        Return lRet
    End Function


    ''' <summary>Sprawdzenie aktualizacji bazy dla wersji v14.001 Sekretariat V_SPRAWY</summary>  
    Friend Function Chk_v14_001DbVersionSekretariat() As CRet
        ' Rebuilds two views, V_SPRAWY and V_UMOWY, each only when a column added by the new
        ' definition is missing from the view.
        Dim lRet As New CRet
        Dim lTableName As String = ""
        ' lCom carries the select list, the FROM clause and a third, empty argument into
        ' AlterView.
        Dim lCom As CSqlCommand

        If lRet.BResult = True Then
            lTableName = "V_SPRAWY"
            If lRet.BResult = True Then
                ' ExistColumn is used here on a view name, and a V_SPRAWY without Status is taken
                ' as the old definition.
                If lDbTools.ExistColumn(lTableName, "Status") = False Then
                    ' The LEFT OUTER JOIN to tbUsers keeps cases without an assignee, with
                    ' NazwaZleceniobiorcy null for them. The INNER JOINs drop cases whose register
                    ' or counterparty row is missing, even though no tbRejestrySpraw column is
                    ' selected.
                    lCom = New CSqlCommand("SELECT tbSprawy.Id," &
                                    "tbSprawy.OwnerId, " &
                                    "tbSprawy.Status, " &
                                    "tbSprawy.DataReakcji, " &
                                    "tbSprawy.IdRejestruSpraw, " &
                                    "tbSprawy.Nr, " &
                                    "tbSprawy.Data, " &
                                    "tbSprawy.DataDokumentu, " &
                                    "tbSprawy.NrSprawy, " &
                                    "tbSprawy.Nazwa, " &
                                    "tbSprawy.Tresc, " &
                                    "tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, " &
                                    "tbPozycjeSlownikow.Id AS IdKontrahenta, " &
                                    "tbUsers.NazwiskoIImie AS NazwaZleceniobiorcy, " &
                                    "tbSprawy.IdZleceniobiorcy, " &
                                    "tbSprawy.IdZleceniodawcy",
                                    "FROM  tbSprawy INNER JOIN tbRejestrySpraw ON tbSprawy.IdRejestruSpraw = tbRejestrySpraw.Id " &
                                    "INNER JOIN tbPozycjeSlownikow ON tbSprawy.IdKontrahenta = tbPozycjeSlownikow.Id " &
                                    "LEFT OUTER JOIN tbUsers ON tbSprawy.IdZleceniobiorcy = tbUsers.Id",
                                    "")
                    ' AlterView replaces the view's definition with the SELECT built above, so
                    ' existing rows in tbSprawy are untouched.
                    lRet = lDbTools.AlterView(lTableName, lCom)
                End If
            End If
        End If

        If lRet.BResult = True Then
            lTableName = "V_UMOWY"
            ' tbUmowy has no Status column, so the view is rebuilt only when it lacks the
            ' IdKontrahenta column that the new SELECT adds. Its INNER JOINs drop contracts whose
            ' register or counterparty row is missing.
            If lDbTools.ExistColumn(lTableName, "IdKontrahenta") = False Then
                lCom = New CSqlCommand("SELECT tbUmowy.Id," &
                                       "tbUmowy.OwnerId, " &
                                       "tbUmowy.IdRejestruUmow, " &
                                       "tbUmowy.Nr, " &
                                       "tbUmowy.Data, " &
                                       "tbUmowy.DataUmowy, " &
                                       "tbUmowy.NrUmowy, " &
                                       "tbUmowy.Nazwa, " &
                                       "tbUmowy.Tresc, " &
                                       "tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, " &
                                       "tbPozycjeSlownikow.Id AS IdKontrahenta",
                                       "FROM  tbUmowy INNER JOIN tbRejestryUmow ON tbUmowy.IdRejestruUmow = tbRejestryUmow.Id " &
                                       "INNER JOIN tbPozycjeSlownikow ON tbUmowy.IdKontrahenta = tbPozycjeSlownikow.Id",
                                       "")
                ' This runs only when the V_SPRAWY block left BResult True, either because that
                ' view was already current or because its AlterView succeeded.
                lRet = lDbTools.AlterView(lTableName, lCom)
            End If
        End If

        ' The caller receives the result of the last AlterView run, or lRet unchanged when both
        ' views were already current.
        Return lRet
    End Function


End Class
