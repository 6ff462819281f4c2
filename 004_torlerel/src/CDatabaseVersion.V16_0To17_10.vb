' Upgrades an existing SQL Server database schema with a set of Chk_ methods, each adding the
' tables and columns that the version in its name uses. Each method works through the shared
' lDbTools helper and carries one CRet through its steps. A block starts only while lRet.BResult
' is still true, and every call reassigns lRet, so the result of a block's last call decides
' whether the next block runs and what is returned. Steps first test whether the column or table
' exists, so a second run on an upgraded database adds nothing. Where a new column repeats data
' held in a parent row, the method fills it with a T-SQL UPDATE ... FROM join straight after
' creating it, and one method widens a column by rebuilding it through a temporary copy.
Partial Public Class CDatabaseVersion
    ''' <summary>
    ''' Adds NrKontaPrzychody to tbRachunkiBankowe and creates tbFormatyWbCsv. That table's columns
    ''' hold file settings (code page, line ending, date format, separators, header and footer rows)
    ''' beside many int and smallint settings and several 500-character code lists.
    ''' </summary>
    Friend Function Chk_v17_10_ImportWbCsv() As CRet
        Dim lRet As New CRet
        Dim lTableName As String

        ' The block is entered only if lRet.BResult is true; a failure here skips the table
        ' creation below and is returned to the caller as it stands.
        If lRet.BResult Then
            lTableName = "tbRachunkiBankowe"
            If Not lDbTools.ExistColumn(lTableName, "NrKontaPrzychody") Then
                ' The "''" argument is the SQL empty-string literal, given as the default so rows
                ' already in tbRachunkiBankowe get a value for the new column.
                lRet = lDbTools.CreateColumn(lTableName, "NrKontaPrzychody", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbFormatyWbCsv"
            ' The whole block depends on the table being absent. If tbFormatyWbCsv already exists,
            ' none of the columns below are checked or added, even ones it may lack.
            If Not lDbTools.ExistTable(lTableName) Then
                ' Every CreateColumn below reassigns lRet, so the method returns the result of the
                ' last one, PrzychodyKody; earlier results in this block are replaced.
                lRet = lDbTools.CreatePVTableDbItem(lTableName)
                ' The table was created a moment ago and holds no rows, so these columns are added
                ' with an empty default argument; no existing rows need a value.
                lRet = lDbTools.CreateColumn(lTableName, "CodePage", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "LineEndType", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "DateFormat", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                ' The three separator columns are varchar(1), so each separator is exactly one
                ' character; a two-character separator cannot be stored here.
                lRet = lDbTools.CreateColumn(lTableName, "SepField", CSqlDatabaseTools.eFieldType.varchar, 1, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "SepMultiTextField", CSqlDatabaseTools.eFieldType.varchar, 1, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "SepDec", CSqlDatabaseTools.eFieldType.varchar, 1, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "HeaderRow", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "FooterRow", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaDataOperacji", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKwotaOperacji", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "KwotaWGroszach", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "TypRodzajuOperacji", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKodRodzajuOperacji", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' The code-list columns are varchar(500) text, unlike the numeric settings around
                ' them, so each list must fit in 500 characters.
                lRet = lDbTools.CreateColumn(lTableName, "TypRodzajuOperacjiKodyWplat", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "TypRodzajuOperacjiKodyWyplat", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "RachunekGl", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaRachunekGlWplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaRachunekGlWyplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaRachunekGlNaglowek", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "RachunekKontrah", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaRachunekKontrahWplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaRachunekKontrahWyplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKontrahInfo01Wplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKontrahInfo02Wplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKontrahInfo03Wplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKontrahInfo04Wplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKontrahInfo01Wyplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKontrahInfo02Wyplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKontrahInfo03Wyplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKontrahInfo04Wyplata", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "KontrahInfo02", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "KontrahInfo03", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "KontrahInfo04", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaTresc01", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaTresc02", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaTresc03", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaTresc04", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Tresc02", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Tresc03", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Tresc04", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "RachunekWirt", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaRachunekWirt", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "RachunekWirtPoprzFraza", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "RachunekWirtFraza", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "RachunekWirtIloscZnakow", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "KosztyPrzychody", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "NrPolaKosztyPrzychody", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "KosztyKody", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "PrzychodyKody", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds a format column to tbRaportyKs, two text columns to tbUsterki and two sender columns to
    ''' tbPrzesylkiEmail. That last table is the one Chk_v16_5_PrzesylkiEmail creates, so it has to
    ''' exist before this block can add columns to it.
    ''' </summary>
    Friend Function Chk_v17_6() As CRet
        Dim lRet As New CRet
        Dim lTableName As String

        If lRet.BResult Then
            lTableName = "tbRaportyKs"
            If Not lDbTools.ExistColumn(lTableName, "FormatKwoty") Then
                ' A 12-character format string; existing report rows get the default 0.00.
                lRet = lDbTools.CreateColumn(lTableName, "FormatKwoty", CSqlDatabaseTools.eFieldType.varchar, 12, 0, False, "0.00")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbUsterki"
            If Not lDbTools.ExistColumn(lTableName, "OpisZglDod") Then
                ' Both column checks share one gate, and the second assignment replaces the first
                ' result, so only the OpisUsunDod step decides whether the tbPrzesylkiEmail block
                ' runs.
                lRet = lDbTools.CreateColumn(lTableName, "OpisZglDod", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "OpisUsunDod") Then
                lRet = lDbTools.CreateColumn(lTableName, "OpisUsunDod", CSqlDatabaseTools.eFieldType.text, 0, 0, False, "''")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbPrzesylkiEmail"
            If Not lDbTools.ExistColumn(lTableName, "NadawcaEmail") Then
                lRet = lDbTools.CreateColumn(lTableName, "NadawcaEmail", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "NadawcaNazwa") Then
                lRet = lDbTools.CreateColumn(lTableName, "NadawcaNazwa", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds the ObInfEnCieplna columns and related settings to seven tables: tbMiernikiLokali,
    ''' tbSkladniki, tbTypyRozliczen, tbWskazaniaMiernikow, tbSkladnikiRozliczen,
    ''' tbPozycjeDokumentowRozliczen and tbGlobalConfig. Numeric columns get a default, so rows
    ''' already present get a value for each new column.
    ''' </summary>
    Friend Function Chk_v17_0_ObowiazaekInfEnergiaCieplna() As CRet
        Dim lRet As New CRet
        Dim lTableName As String

        If lRet.BResult Then
            lTableName = "tbMiernikiLokali"
            If Not lDbTools.ExistColumn(lTableName, "WspWyrownawczy") Then
                ' The decimal with 14 and 4 allows 14 digits in all with 4 after the point, so the
                ' largest value is 9999999999.9999. The default 1 gives every existing row the
                ' value 1.
                lRet = lDbTools.CreateColumn(lTableName, "WspWyrownawczy", CSqlDatabaseTools.eFieldType.decimal, 14, 4, False, "1")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbSkladniki"
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplna") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplna", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbTypyRozliczen"
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplna") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplna", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaKontaktyDoOrg") Then
                ' Three free-text columns for this setting: ObInfEnCieplnaProcedury takes up to
                ' 2000 characters, the other two up to 500, each defaulting to an empty string.
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaKontaktyDoOrg", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaWww") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaWww", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaProcedury") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaProcedury", CSqlDatabaseTools.eFieldType.varchar, 2000, 0, False, "''")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbWskazaniaMiernikow"
            If Not lDbTools.ExistColumn(lTableName, "WspWyrownawczy") Then
                ' Same column, type and default as on tbMiernikiLokali, so existing readings also
                ' start at 1.
                lRet = lDbTools.CreateColumn(lTableName, "WspWyrownawczy", CSqlDatabaseTools.eFieldType.decimal, 14, 4, False, "1")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbSkladnikiRozliczen"
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplna") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplna", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaIloscDost") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaIloscDost", CSqlDatabaseTools.eFieldType.decimal, 14, 4, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaIloscDostIdJm") Then
                ' The one column in this block passed True with an empty default; every other
                ' numeric column here gets "0", so existing rows hold zero.
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaIloscDostIdJm", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaIloscOdczyt") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaIloscOdczyt", CSqlDatabaseTools.eFieldType.decimal, 14, 4, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaPowierzchnia") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaPowierzchnia", CSqlDatabaseTools.eFieldType.decimal, 14, 4, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaIloscNaM2") Then
                ' Scale 6 instead of 4: 14 and 6 leave 8 digits before the point, so
                ' 12345678.123456 has the widest shape this column accepts.
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaIloscNaM2", CSqlDatabaseTools.eFieldType.decimal, 14, 6, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaWrKoszt") Then
                ' The money columns get no length or scale, because the SQL Server money type has
                ' a fixed precision of its own.
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaWrKoszt", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaWrKosztM2") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaWrKosztM2", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaWrZakupSt") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaWrZakupSt", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaWrZakupZm") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaWrZakupZm", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaWspolczynniki") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaWspolczynniki", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "''")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaIloscObliczeniowa") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaIloscObliczeniowa", CSqlDatabaseTools.eFieldType.decimal, 14, 4, False, "0")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbPozycjeDokumentowRozliczen"
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaIlosc") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaIlosc", CSqlDatabaseTools.eFieldType.decimal, 14, 4, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaPopOkrDane") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaPopOkrDane", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaPopOkrIlosc") Then
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaPopOkrIlosc", CSqlDatabaseTools.eFieldType.decimal, 14, 4, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "ObInfEnCieplnaIloscObliczeniowa") Then
                ' Same name and type as the column added to tbSkladnikiRozliczen above.
                lRet = lDbTools.CreateColumn(lTableName, "ObInfEnCieplnaIloscObliczeniowa", CSqlDatabaseTools.eFieldType.decimal, 14, 4, False, "0")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbGlobalConfig"
            If Not lDbTools.ExistColumn(lTableName, "PowierzchniaLokalu") Then
                ' Unlike the flag columns above, which default to 0, this one defaults to 1, so
                ' existing config rows start with the value 1.
                lRet = lDbTools.CreateColumn(lTableName, "PowierzchniaLokalu", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds date range columns (InnaDataOdDo, DataOd, DataDo) to several settlement tables and
    ''' creates tbTypyMiernikowRozliczen with its child table tbSkladnikiTypowMiernikowRozliczen.
    ''' Each newly added date column is filled from its parent row in the same pass, so existing
    ''' rows start with the parent's range.
    ''' </summary>
    Friend Function Chk_v16_24_SkladnikRozliczeniaDataOdDo() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbWskazaniaMiernikow"
            If Not lDbTools.ExistColumn(lTableName, "DataDo") Then
                ' The UPDATE below must come after this CreateColumn. Both sit inside the same
                ' existence check, so the copy runs only in the pass that adds DataDo, and a later
                ' run leaves any dates changed since then untouched.
                lRet = lDbTools.CreateColumn(lTableName, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")

                ' T-SQL UPDATE ... FROM with an INNER JOIN: each reading takes DataDo from its
                ' tbDokumentyRozliczen row through IdDokumentuRozliczenia. Readings with no
                ' matching document are not updated.
                lRet = lDbTools.ExecuteSqlCommand("UPDATE WM SET WM.DataDo = DR.DataDo " &
                                                  "FROM tbWskazaniaMiernikow AS WM " &
                                                  "INNER JOIN tbDokumentyRozliczen AS DR ON WM.IdDokumentuRozliczenia = DR.Id")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbTypyMiernikowRozliczen"
            ' Created before tbSkladnikiTypowMiernikowRozliczen because that table's relation
            ' targets this table's Id column.
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTable(lTableName)
                lRet = lDbTools.CreateColumn(lTableName, "IdRozliczenia", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IdTypuMiernika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' InnaDataOdDo defaults to 0. DataOd and DataDo are passed True with no default,
                ' like the other date columns in this file.
                lRet = lDbTools.CreateColumn(lTableName, "InnaDataOdDo", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
                lRet = lDbTools.CreateColumn(lTableName, "DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
                ' The relations are made only after their columns exist; both targets,
                ' tbRozliczenia and tbTypyMiernikow, are tables this method does not create.
                lRet = lDbTools.CreateRelation(lTableName, "IdRozliczenia", "tbRozliczenia", "Id", "")
                lRet = lDbTools.CreateRelation(lTableName, "IdTypuMiernika", "tbTypyMiernikow", "Id", "")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbSkladnikiTypowMiernikowRozliczen"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTable(lTableName)
                lRet = lDbTools.CreateColumn(lTableName, "IdTypuMiernikaRozliczenia", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "IdSkladnika", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' This relation needs tbTypyMiernikowRozliczen, which the block above creates.
                lRet = lDbTools.CreateRelation(lTableName, "IdTypuMiernikaRozliczenia", "tbTypyMiernikowRozliczen", "Id", "")
                lRet = lDbTools.CreateRelation(lTableName, "IdSkladnika", "tbSkladniki", "Id", "")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbSkladnikiRozliczen"
            If Not lDbTools.ExistColumn(lTableName, "InnaDataOdDo") Then
                lRet = lDbTools.CreateColumn(lTableName, "InnaDataOdDo", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            ' Only DataOd is checked, but the block creates both DataOd and DataDo and then fills
            ' them. A table that already has DataOd is treated as having DataDo as well.
            If Not lDbTools.ExistColumn(lTableName, "DataOd") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")

                ' Each component copies the range of its tbRozliczenia row through IdRozliczenia.
                ' For example, a settlement covering range A to B gives each of its components
                ' DataOd A and DataDo B, the same range they used before the columns existed.
                lRet = lDbTools.ExecuteSqlCommand("UPDATE SR SET SR.DataOd = R.DataOd, SR.DataDo = R.DataDo " &
                                                  "FROM tbRozliczenia AS R INNER JOIN tbSkladnikiRozliczen AS SR ON R.Id = SR.IdRozliczenia")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbPozycjeDokumentowRozliczen"
            If Not lDbTools.ExistColumn(lTableName, "InnaDataOdDo") Then
                lRet = lDbTools.CreateColumn(lTableName, "InnaDataOdDo", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "DataOd") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataOd", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataDo", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")

                ' Same pattern for document items: each item takes DataOd and DataDo from its
                ' tbDokumentyRozliczen row through IdDokumentuRozliczenia.
                lRet = lDbTools.ExecuteSqlCommand("UPDATE PDR SET PDR.DataOd = DR.DataOd, PDR.DataDo = DR.DataDo " &
                                                  "FROM tbDokumentyRozliczen AS DR INNER JOIN tbPozycjeDokumentowRozliczen AS PDR ON DR.Id = PDR.IdDokumentuRozliczenia")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbDokumentyRozliczen"
            ' Only the flag is added here. This table's own DataOd and DataDo are the source of
            ' the copies above.
            If Not lDbTools.ExistColumn(lTableName, "InnaDataOdDo") Then
                lRet = lDbTools.CreateColumn(lTableName, "InnaDataOdDo", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds TypWartosc to tbPozycjeDokumentowMagazynowych and widens
    ''' tbTypyDokumentowCzynszowych.Dopisek to 1000 characters. It does this by copying the column
    ''' to a temporary one, dropping and recreating Dopisek at the new length, and copying the data
    ''' back.
    ''' </summary>
    Friend Function Chk_v16_23_Magazyn() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbPozycjeDokumentowMagazynowych"
            If Not lDbTools.ExistColumn(lTableName, "TypWartosc") Then
                lRet = lDbTools.CreateColumn(lTableName, "TypWartosc", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbTypyDokumentowCzynszowych"
            ' ColumnProperty is asked for the column's LENGTH. When it returns Nothing, the whole
            ' rebuild is skipped.
            Dim lLen As Object = lDbTools.ColumnProperty(lTableName, "Dopisek", "LENGTH")
            If Not IsNothing(lLen) Then
                ' Only a column shorter than 1000 is rebuilt. Once Dopisek is 1000 this test
                ' fails, so later runs leave it alone. For example, length 255 passes the test,
                ' goes through the steps below and ends as varchar(1000).
                If CInt(lLen) < 1000 Then
                    ' A DopisekTmp left from an earlier pass is removed first, so the CreateColumn
                    ' below does not clash with it. Its default constraint is dropped before the
                    ' column because SQL Server will not drop a column that a default constraint
                    ' still references.
                    If lDbTools.ExistColumn(lTableName, "DopisekTmp") Then
                        lRet = lDbTools.DropConstraint(lTableName, "DF_tbTypyDokumentowCzynszowych_DopisekTmp")
                        lRet = lDbTools.DropColumn(lTableName, "DopisekTmp")
                    End If
                    If lRet.BResult Then
                        ' The temporary copy uses the current length, so it holds every existing
                        ' value in full.
                        lRet = lDbTools.CreateColumn(lTableName, "DopisekTmp", CSqlDatabaseTools.eFieldType.varchar, CInt(lLen), 0, False, "''")
                        lRet = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET DopisekTmp = Dopisek")
                        ' Dopisek is dropped only if the copy UPDATE reported success; otherwise
                        ' the original column and its text stay in place.
                        If lRet.BResult Then
                            ' The constraint names follow the DF_<table>_<column> form, and each
                            ' one is dropped before its column.
                            lRet = lDbTools.DropConstraint(lTableName, "DF_tbTypyDokumentowCzynszowych_Dopisek")
                            lRet = lDbTools.DropColumn(lTableName, "Dopisek")
                            ' Recreated at 1000 with an empty-string default, then refilled from
                            ' DopisekTmp, whose values all fit the wider column.
                            lRet = lDbTools.CreateColumn(lTableName, "Dopisek", CSqlDatabaseTools.eFieldType.varchar, 1000, 0, False, "''")
                            lRet = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET Dopisek = DopisekTmp")
                            ' The temporary column and its default constraint are removed last,
                            ' leaving the data only in Dopisek.
                            lRet = lDbTools.DropConstraint(lTableName, "DF_tbTypyDokumentowCzynszowych_DopisekTmp")
                            lRet = lDbTools.DropColumn(lTableName, "DopisekTmp")
                        End If
                    End If
                End If
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds the DataTpDz date column to tbPozycjeDokumentowVat and two smallint columns with
    ''' default 0 to tbDokumentyVat. The 0 default gives existing documents a value.
    ''' </summary>
    Friend Function Chk_v16_21_JpkVat7_2() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbPozycjeDokumentowVat"
            If Not lDbTools.ExistColumn(lTableName, "DataTpDz") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataTpDz", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbDokumentyVat"
            If Not lDbTools.ExistColumn(lTableName, "JPK_WSTO_EE") Then
                lRet = lDbTools.CreateColumn(lTableName, "JPK_WSTO_EE", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
            If Not lDbTools.ExistColumn(lTableName, "JPK_IED") Then
                lRet = lDbTools.CreateColumn(lTableName, "JPK_IED", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds PozycjaSlownikaNrKonta to tbDokumentyVat and creates tbOpisyPozycjiDokumentow with only
    ''' what CreatePVTableDbItemSort builds and no extra columns.
    ''' </summary>
    Friend Function Chk_v16_20_DokKsiegowyVat() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbDokumentyVat"
            If Not lDbTools.ExistColumn(lTableName, "PozycjaSlownikaNrKonta") Then
                lRet = lDbTools.CreateColumn(lTableName, "PozycjaSlownikaNrKonta", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbOpisyPozycjiDokumentow"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds SmtpStopka to tbUsers as a 1000-character column, passed True and given the
    ''' empty-string default.
    ''' </summary>
    Friend Function Chk_v16_15_UserStopka() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbUsers"
            If Not lDbTools.ExistColumn(lTableName, "SmtpStopka") Then
                lRet = lDbTools.CreateColumn(lTableName, "SmtpStopka", CSqlDatabaseTools.eFieldType.varchar, 1000, 0, True, "''")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds the DataKw date column to tbLokale. No fill step follows, so existing rows keep
    ''' whatever the new column starts with.
    ''' </summary>
    Friend Function Chk_v16_9_LokaleDataKw() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbLokale"
            If Not lDbTools.ExistColumn(lTableName, "DataKw") Then
                lRet = lDbTools.CreateColumn(lTableName, "DataKw", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds the NiedoboryBezMiernikow flag to tbSkladnikiRozliczen with default 0, so existing rows
    ''' start at 0.
    ''' </summary>
    Friend Function Chk_v16_8_SkladnikRozliczeniaWgMier() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbSkladnikiRozliczen"
            If Not lDbTools.ExistColumn(lTableName, "NiedoboryBezMiernikow") Then
                lRet = lDbTools.CreateColumn(lTableName, "NiedoboryBezMiernikow", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Creates five tables around tbPrzesylkiEmail and links them with relations. Blocks run
    ''' parents first because each relation needs its target table: tbFolderyPrzesylekEmail before
    ''' tbPrzesylkiEmail, and that before tbAdresaciPrzesylekEmail and tbZalacznikiPrzesylekEmail.
    ''' </summary>
    Friend Function Chk_v16_5_PrzesylkiEmail() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbFolderyPrzesylekEmail"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
                ' Kontekst is added with no default, since the new table has no rows yet.
                lRet = lDbTools.CreateColumn(lTableName, "Kontekst", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbPrzesylkiEmail"
            If Not lDbTools.ExistTable(lTableName) Then
                ' Built with CreatePVTableDbObject, as is tbZalacznikiPrzesylekEmail, while the
                ' other three tables use the DbItem variants; lDbTools decides which base columns
                ' each variant adds.
                lRet = lDbTools.CreatePVTableDbObject(lTableName)
                lRet = lDbTools.CreateColumn(lTableName, "IdFolderu", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Adresaci", CSqlDatabaseTools.eFieldType.varchar, 500, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Temat", CSqlDatabaseTools.eFieldType.varchar, 300, 0, False, "")
                ' Tresc is varchar(5000) and Adresaci varchar(500), so a longer body or recipient
                ' text does not fit in these columns.
                lRet = lDbTools.CreateColumn(lTableName, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 5000, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataUtworzenia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Wyslano", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "DataWyslania", CSqlDatabaseTools.eFieldType.datetime, 0, 0, True, "")
                lRet = lDbTools.CreateColumn(lTableName, "Zalacznik", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateRelation(lTableName, "IdFolderu", "tbFolderyPrzesylekEmail", "Id", "")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbAdresaciPrzesylekEmail"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)
                lRet = lDbTools.CreateColumn(lTableName, "IdPrzesylki", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' IdPozycjiSlownika is passed True while IdPrzesylki is passed False; each of
                ' these two columns gets a relation below.
                lRet = lDbTools.CreateColumn(lTableName, "IdPozycjiSlownika", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                lRet = lDbTools.CreateColumn(lTableName, "Email", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateRelation(lTableName, "IdPrzesylki", "tbPrzesylkiEmail", "Id", "")
                lRet = lDbTools.CreateRelation(lTableName, "IdPozycjiSlownika", "tbPozycjeSlownikow", "Id", "")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbZalacznikiPrzesylekEmail"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbObject(lTableName)
                lRet = lDbTools.CreateColumn(lTableName, "IdPrzesylki", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "FileName", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "FileSize", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                ' Attachment content goes in a binarymax column, with FileName and FileSize stored
                ' beside it.
                lRet = lDbTools.CreateColumn(lTableName, "BinaryData", CSqlDatabaseTools.eFieldType.binarymax, 0, 0, True, "")
                lRet = lDbTools.CreateRelation(lTableName, "IdPrzesylki", "tbPrzesylkiEmail", "Id", "")
            End If
        End If

        If lRet.BResult Then
            lTableName = "tbAdresyEmailPozycjiSlownika"
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)
                ' Same True setting and tbPozycjeSlownikow relation as the IdPozycjiSlownika
                ' column in tbAdresaciPrzesylekEmail.
                lRet = lDbTools.CreateColumn(lTableName, "IdPozycjiSlownika", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                lRet = lDbTools.CreateColumn(lTableName, "Email", CSqlDatabaseTools.eFieldType.varchar, 200, 0, False, "")
                lRet = lDbTools.CreateColumn(lTableName, "Zgoda", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                lRet = lDbTools.CreateRelation(lTableName, "IdPozycjiSlownika", "tbPozycjeSlownikow", "Id", "")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds the PodmiotPowiazany flag to tbPozycjeSlownikow with default 0, so existing rows start
    ''' at 0.
    ''' </summary>
    Friend Function Chk_v16_0_JPK_V7_PodmiotPowiazany() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        If lRet.BResult Then
            lTableName = "tbPozycjeSlownikow"
            If Not lDbTools.ExistColumn(lTableName, "PodmiotPowiazany") Then
                lRet = lDbTools.CreateColumn(lTableName, "PodmiotPowiazany", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
            End If
        End If

        Return lRet
    End Function
End Class
