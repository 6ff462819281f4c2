' Brings an existing SQL Server schema forward one change at a time, through steps numbered 010 to
' 028 that are kept in this part of CDatabaseVersion. Each step asks the shared lDbTools helper
' whether a table, column or database object already exists and creates or redefines it only when
' it is missing, so running a step twice leaves the schema unchanged. Each tool call returns a
' CRet, which becomes the step's result, and later actions in most steps run only while its
' BResult stays set. Views are rebuilt from CSqlCommand objects assembled from SELECT, FROM, ORDER
' BY and GROUP BY pieces.
Imports System.Data.SqlClient
Imports torlerel.CSqlDatabaseTools
Imports KDBaseResources.CResource

Partial Public Class CDatabaseVersion

    ''' <summary>
    ''' Adds the NrKontaNieIdent text column to tbRachunkiBankowe. The step starts from a new CRet,
    ''' and the column is created only when BResult is set and the column is absent.
    ''' </summary>
    Friend Function Chk028RachunkiBankoweNrKontaNieIdentyfikowane() As CRet
        Chk028RachunkiBankoweNrKontaNieIdentyfikowane = New CRet
        Dim sTable As String = "", sColumn As String = ""
        sTable = "tbRachunkiBankowe"
        If Chk028RachunkiBankoweNrKontaNieIdentyfikowane.BResult Then
            If Chk028RachunkiBankoweNrKontaNieIdentyfikowane.BResult Then
                ' The default is passed as SQL literal text, so "''" gives existing and new rows
                ' an empty string instead of NULL.
                If Not lDbTools.ExistColumn(sTable, "NrKontaNieIdent") Then Chk028RachunkiBankoweNrKontaNieIdentyfikowane = lDbTools.CreateColumn(sTable, "NrKontaNieIdent", eFieldType.varchar, 50, 0, False, "''")
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds a Sort column to tbSlowniki and Cecha and Opis columns to tbLokale, then redefines
    ''' V_ZASOBY so that it exposes tbLokale.Cecha. The columns must exist before the view is
    ''' altered, because the new view definition selects tbLokale.Cecha.
    ''' </summary>
    Friend Function Chk027ZasobyLokaleCechaOpis() As CRet
        Chk027ZasobyLokaleCechaOpis = New CRet
        Dim sTable As String = ""
        Dim sViewDef As String = "", sViewFrom As String = ""
        sTable = "tbSlowniki"
        If Chk027ZasobyLokaleCechaOpis.BResult Then
            If Chk027ZasobyLokaleCechaOpis.BResult Then
                ' The index on Sort is created only in the same run that adds the column, so a
                ' database that already has Sort gets no index from this step.
                If Not lDbTools.ExistColumn(sTable, "Sort") Then
                    Chk027ZasobyLokaleCechaOpis = lDbTools.CreateColumn(sTable, "Sort", eFieldType.int, 0, 0, False, "0")
                    ' The CreateIndex result replaces the CreateColumn result, so the gate on the
                    ' next block sees only the outcome of the index call.
                    Chk027ZasobyLokaleCechaOpis = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_Sort", "Sort", False)
                End If
            End If
        End If
        ' sTable is reused and now names tbLokale, which is the table that both the Cecha block
        ' and the Opis block below work on.
        sTable = "tbLokale"
        If Chk027ZasobyLokaleCechaOpis.BResult Then
            If Chk027ZasobyLokaleCechaOpis.BResult Then
                If Not lDbTools.ExistColumn(sTable, "Cecha") Then
                    Chk027ZasobyLokaleCechaOpis = lDbTools.CreateColumn(sTable, "Cecha", eFieldType.varchar, 50, 0, False, "''")
                    Chk027ZasobyLokaleCechaOpis = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_Cecha", "Cecha", False)
                End If
            End If
            ' Opis is checked separately from Cecha, so a database that already has Cecha but
            ' lacks Opis still gets the column.
            If Chk027ZasobyLokaleCechaOpis.BResult Then If Not lDbTools.ExistColumn(sTable, "Opis") Then Chk027ZasobyLokaleCechaOpis = lDbTools.CreateColumn(sTable, "Opis", eFieldType.varchar, 250, 0, False, "''")
        End If
        ' The presence of the Cecha column in the view is the marker for whether V_ZASOBY has
        ' already been redefined; once it is there, the AlterView below is skipped.
        sTable = "V_ZASOBY"
        If Chk027ZasobyLokaleCechaOpis.BResult Then
            If Not lDbTools.ExistColumn(sTable, "Cecha") Then
                ' The SELECT list repeats every column of the view and adds tbLokale.Cecha at the
                ' end, because AlterView receives the whole definition and not just the new
                ' column.
                sViewDef = "SELECT TOP (100) PERCENT tbBudynki.IdOsiedla, tbOsiedla.Sort AS SortOsiedla, tbOsiedla.Nazwa AS NazwaOsiedla, tbLokale.IdBudynku, tbBudynki.Sort AS SortBudynku, tbBudynki.Nazwa AS NazwaBudynku," _
                           & " tbBudynki.IdNieruchomosci, tbNieruchomosci.Sort AS SortNieruchomosci, tbNieruchomosci.Nazwa AS NazwaNieruchomosci, tbLokale.Id AS IdLokalu,tbLokale.Sort AS SortLokalu, tbLokale.IdTypuLokalu," _
                           & " tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbLokale.NrLokalu,tbLokale.Powierzchnia, tbLokale.PowierzchniaDod, tbLokale.IloscOsob, tbLokale.IloscIzb, tbLokale.Udzial," _
                           & "tbLokale.IdTypuDokumentuCzynszowego, tbTypyDokumentowCzynszowych.Nazwa AS NazwaTypuDokumentuCzynszowego, tbLokale.Cecha"
                ' The INNER JOINs keep only units whose building, property, estate and unit type
                ' all have matching rows. The LEFT OUTER JOIN keeps units with no rent document
                ' type, and those units show NULL in NazwaTypuDokumentuCzynszowego.
                sViewFrom = "FROM  tbLokale INNER JOIN  tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN" _
                & "  tbNieruchomosci ON tbBudynki.IdNieruchomosci = tbNieruchomosci.Id INNER JOIN" _
                & "  tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN" _
                & "  tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id LEFT OUTER JOIN" _
                & "  tbTypyDokumentowCzynszowych ON tbLokale.IdTypuDokumentuCzynszowego = tbTypyDokumentowCzynszowych.Id  " _
                & " "
                ' SQL Server accepts ORDER BY in a view only together with TOP, which is why the
                ' SELECT begins with TOP (100) PERCENT.
                Dim lSqlCommand = New CSqlCommand(sViewDef, sViewFrom, " ORDER BY SortOsiedla, SortBudynku, SortLokalu, tbLokale.NrLokalu ")
                Chk027ZasobyLokaleCechaOpis = lDbTools.AlterView(sTable, lSqlCommand)
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds the smallint column OkresZaliczki, with default 0, to tbSkladnikiRozliczen. The view
    ''' string variables are declared but are not used in this step.
    ''' </summary>
    Friend Function Chk026RozliczeniaOkresZaliczki() As CRet
        Chk026RozliczeniaOkresZaliczki = New CRet
        Dim sTable As String = ""
        Dim sViewDef As String = "", sViewFrom As String = ""
        sTable = "tbSkladnikiRozliczen"
        If Chk026RozliczeniaOkresZaliczki.BResult Then
            If Chk026RozliczeniaOkresZaliczki.BResult Then
                If Not lDbTools.ExistColumn(sTable, "OkresZaliczki") Then Chk026RozliczeniaOkresZaliczki = lDbTools.CreateColumn(sTable, "OkresZaliczki", eFieldType.smallint, 0, 0, False, "0")
            End If
        End If
    End Function

    ''' <summary>
    ''' Creates the tbSekcjeSprFinPoza table and its text and sum columns, then links
    ''' tbKontaPozaksiegowe to it. The table has to exist first, because the relation created at the
    ''' end points to its Id column.
    ''' </summary>
    Friend Function Chk025SekcjeSprFinPoza() As CRet
        Chk025SekcjeSprFinPoza = New CRet
        Dim sTable As String = ""
        Dim sViewDef As String = "", sViewFrom As String = ""
        sTable = "tbSekcjeSprFinPoza"
        ' The create-table call is not gated on BResult; its CRet then decides whether the column
        ' additions run.
        If Not lDbTools.ExistTable(sTable) Then
            Chk025SekcjeSprFinPoza = lDbTools.CreatePVTableDbItemSort(sTable)
        End If
        ' Each of the three columns is checked on its own, so a table that is only partly upgraded
        ' gets just the columns it is missing.
        If Chk025SekcjeSprFinPoza.BResult Then
            If Chk025SekcjeSprFinPoza.BResult Then If Not lDbTools.ExistColumn(sTable, "TekstWynikDod") Then Chk025SekcjeSprFinPoza = lDbTools.CreateColumn(sTable, "TekstWynikDod", eFieldType.varchar, 100, 0, False, "''")
            If Chk025SekcjeSprFinPoza.BResult Then If Not lDbTools.ExistColumn(sTable, "TekstWynikUj") Then Chk025SekcjeSprFinPoza = lDbTools.CreateColumn(sTable, "TekstWynikUj", eFieldType.varchar, 100, 0, False, "''")
            If Chk025SekcjeSprFinPoza.BResult Then If Not lDbTools.ExistColumn(sTable, "Suma") Then Chk025SekcjeSprFinPoza = lDbTools.CreateColumn(sTable, "Suma", eFieldType.smallint, 0, 0, False, "0")
        End If
        sTable = "tbKontaPozaksiegowe"
        If Chk025SekcjeSprFinPoza.BResult Then
            ' The foreign key column, its index and its relation are created together, and only
            ' when the column is missing, so a rerun does not try to add a duplicate index or
            ' relation.
            If Not lDbTools.ExistColumn(sTable, "IdSekcjiSprFinPoza") Then
                ' This column is nullable with no default, so existing non-ledger accounts start
                ' with no section assigned.
                Chk025SekcjeSprFinPoza = lDbTools.CreateColumn(sTable, "IdSekcjiSprFinPoza", eFieldType.int, 0, 0, True, "")
                Chk025SekcjeSprFinPoza = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdSekcjiSprFinPoza", "IdSekcjiSprFinPoza", False)
                Chk025SekcjeSprFinPoza = lDbTools.CreateRelation(sTable, "IdSekcjiSprFinPoza", "tbSekcjeSprFinPoza", "Id", "")
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds phone, fax, email and the INet-related columns to tbPozycjeSlownikow. Each addition is
    ''' gated on the previous result, so the first failure stops all later additions in this step.
    ''' </summary>
    Friend Function Chk024PozycjeSlownikow() As CRet
        Chk024PozycjeSlownikow = New CRet
        Dim sTable As String = "", sColumn As String = ""
        sTable = "tbPozycjeSlownikow"
        If Chk024PozycjeSlownikow.BResult Then If Not lDbTools.ExistColumn(sTable, "Telefon") Then Chk024PozycjeSlownikow = lDbTools.CreateColumn(sTable, "Telefon", eFieldType.varchar, 50, 0, False, "''")
        If Chk024PozycjeSlownikow.BResult Then If Not lDbTools.ExistColumn(sTable, "Fax") Then Chk024PozycjeSlownikow = lDbTools.CreateColumn(sTable, "Fax", eFieldType.varchar, 50, 0, False, "''")
        If Chk024PozycjeSlownikow.BResult Then If Not lDbTools.ExistColumn(sTable, "Email") Then Chk024PozycjeSlownikow = lDbTools.CreateColumn(sTable, "Email", eFieldType.varchar, 50, 0, False, "''")
        ' INet is a smallint flag with default 0, while the other columns in this group are
        ' 50-character text columns that default to an empty string.
        If Chk024PozycjeSlownikow.BResult Then If Not lDbTools.ExistColumn(sTable, "INet") Then Chk024PozycjeSlownikow = lDbTools.CreateColumn(sTable, "INet", eFieldType.smallint, 0, 0, False, "0")
        If Chk024PozycjeSlownikow.BResult Then If Not lDbTools.ExistColumn(sTable, "INetUserName") Then Chk024PozycjeSlownikow = lDbTools.CreateColumn(sTable, "INetUserName", eFieldType.varchar, 50, 0, False, "''")
        If Chk024PozycjeSlownikow.BResult Then If Not lDbTools.ExistColumn(sTable, "INetPwd") Then Chk024PozycjeSlownikow = lDbTools.CreateColumn(sTable, "INetPwd", eFieldType.varchar, 50, 0, False, "''")
    End Function

    ''' <summary>
    ''' Creates the report header table tbRaportyRozliczen and the item table
    ''' tbPozycjeRaportowRozliczen, then links each item to its header through IdRaportuRozliczenia.
    ''' </summary>
    Friend Function Chk023RaportyRozliczen() As CRet
        Chk023RaportyRozliczen = New CRet
        Dim sTable As String = ""
        sTable = "tbRaportyRozliczen"
        ' Creating the header table before the item table makes sure the relation target exists
        ' when CreateRelation runs further down.
        If Not lDbTools.ExistTable(sTable) Then Chk023RaportyRozliczen = lDbTools.CreatePVTableDbItemSort(sTable)
        If Chk023RaportyRozliczen.BResult Then If Not lDbTools.ExistColumn(sTable, "Suma") Then Chk023RaportyRozliczen = lDbTools.CreateColumn(sTable, "Suma", eFieldType.smallint, 0, 0, False, "0")
        sTable = "tbPozycjeRaportowRozliczen"
        ' The table creation for the items is not gated on BResult; it runs even after an earlier
        ' failure and then overwrites that failed result.
        If Not lDbTools.ExistTable(sTable) Then Chk023RaportyRozliczen = lDbTools.CreatePVTableDbItemSort(sTable)
        If Chk023RaportyRozliczen.BResult Then
            ' The link column defaults to 0 instead of NULL, so item rows that already exist when
            ' the relation is added would have to match a header whose Id is 0.
            If Not lDbTools.ExistColumn(sTable, "IdRaportuRozliczenia") Then
                Chk023RaportyRozliczen = lDbTools.CreateColumn(sTable, "IdRaportuRozliczenia", eFieldType.int, 0, 0, False, "0")
                Chk023RaportyRozliczen = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdRaportuRozliczenia", "IdRaportuRozliczenia", False)
                Chk023RaportyRozliczen = lDbTools.CreateRelation(sTable, "IdRaportuRozliczenia", "tbRaportyRozliczen", "Id", "")
            End If
        End If
        If Chk023RaportyRozliczen.BResult Then If Not lDbTools.ExistColumn(sTable, "NrKontaValue") Then Chk023RaportyRozliczen = lDbTools.CreateColumn(sTable, "NrKontaValue", eFieldType.varchar, 50, 0, False, "''")
        If Chk023RaportyRozliczen.BResult Then If Not lDbTools.ExistColumn(sTable, "TypKwoty") Then Chk023RaportyRozliczen = lDbTools.CreateColumn(sTable, "TypKwoty", eFieldType.smallint, 0, 0, False, "0")
        If Chk023RaportyRozliczen.BResult Then If Not lDbTools.ExistColumn(sTable, "TypOkresu") Then Chk023RaportyRozliczen = lDbTools.CreateColumn(sTable, "TypOkresu", eFieldType.smallint, 0, 0, False, "0")
        If Chk023RaportyRozliczen.BResult Then If Not lDbTools.ExistColumn(sTable, "OpisKwotyUjemnej") Then Chk023RaportyRozliczen = lDbTools.CreateColumn(sTable, "OpisKwotyUjemnej", eFieldType.varchar, 50, 0, False, "''")
        If Chk023RaportyRozliczen.BResult Then If Not lDbTools.ExistColumn(sTable, "OpisKwotyDodatniej") Then Chk023RaportyRozliczen = lDbTools.CreateColumn(sTable, "OpisKwotyDodatniej", eFieldType.varchar, 50, 0, False, "''")
        ' WrBezwzgledna defaults to 1, unlike the other smallint columns in this step, which
        ' default to 0.
        If Chk023RaportyRozliczen.BResult Then If Not lDbTools.ExistColumn(sTable, "WrBezwzgledna") Then Chk023RaportyRozliczen = lDbTools.CreateColumn(sTable, "WrBezwzgledna", eFieldType.smallint, 0, 0, False, "1")
    End Function

    ''' <summary>
    ''' Adds LiczCene and NazwaPozycji to tbSkladnikiRozliczen. The default values are SQL literals,
    ''' with the text default wrapped in single quotes.
    ''' </summary>
    Friend Function Chk022RozliczeniaLiczCeneNazwaPozycji() As CRet
        Chk022RozliczeniaLiczCeneNazwaPozycji = New CRet
        Dim sTable As String = ""
        sTable = "tbSkladnikiRozliczen"
        If Chk022RozliczeniaLiczCeneNazwaPozycji.BResult Then If Not lDbTools.ExistColumn(sTable, "LiczCene") Then Chk022RozliczeniaLiczCeneNazwaPozycji = lDbTools.CreateColumn(sTable, "LiczCene", 1, 0, 0, False, "1")
        ' The quoted default is stored as text in a varchar(20) column. Existing rows receive this
        ' text when the column is created.
        If Chk022RozliczeniaLiczCeneNazwaPozycji.BResult Then If Not lDbTools.ExistColumn(sTable, "NazwaPozycji") Then Chk022RozliczeniaLiczCeneNazwaPozycji = lDbTools.CreateColumn(sTable, "NazwaPozycji", eFieldType.varchar, 20, 0, False, "'Koszt / zużycie'")
    End Function

    ''' <summary>
    ''' Adds two descriptive text columns to tbSkladnikiRozliczen, each with its own quoted text
    ''' default, so existing components get a label without a separate update.
    ''' </summary>
    Friend Function Chk021RozliczeniaOpisRoznicDodKlucz() As CRet
        Chk021RozliczeniaOpisRoznicDodKlucz = New CRet
        Dim sTable As String = ""
        sTable = "tbSkladnikiRozliczen"
        If Chk021RozliczeniaOpisRoznicDodKlucz.BResult Then If Not lDbTools.ExistColumn(sTable, "NazwaRoznicUjemnych") Then Chk021RozliczeniaOpisRoznicDodKlucz = lDbTools.CreateColumn(sTable, "NazwaRoznicUjemnych", eFieldType.varchar, 100, 0, False, "'Nadwyżki'")
        If Chk021RozliczeniaOpisRoznicDodKlucz.BResult Then If Not lDbTools.ExistColumn(sTable, "NazwaRoznicDodatnich") Then Chk021RozliczeniaOpisRoznicDodKlucz = lDbTools.CreateColumn(sTable, "NazwaRoznicDodatnich", eFieldType.varchar, 100, 0, False, "'Niedobory'")
    End Function

    ''' <summary>
    ''' Creates the V_OBROTY_ALL_ANAL view, which totals debit and credit postings per account, per
    ''' account-number value, per month and per dictionary item.
    ''' </summary>
    Friend Function Chk020ObrotySaldaAllAnal() As CRet
        Chk020ObrotySaldaAllAnal = New CRet
        Dim sTable As String = ""
        sTable = "V_OBROTY_ALL_ANAL"
        If Chk020ObrotySaldaAllAnal.BResult Then
            ' Existence is tested with ExistTable using the view name, and CreateViewIfNotExist
            ' checks again before creating the view.
            If Not lDbTools.ExistTable(sTable) Then
                ' ISNULL inside SUM turns empty amounts into 0 before they are added. For example,
                ' postings of 100 and NULL on the debit side sum to 100.
                Dim lSqlCommand = New CSqlCommand("SELECT TOP (100) PERCENT tbKonta.Id, tbZapisy.IdPozycjiSlownika, tbZapisy.NrKontaValue, tbZapisy.RokMiesiac, SUM(ISNULL(tbZapisy.KwotaWn, 0)) AS KwotaWn, SUM(ISNULL(tbZapisy.KwotaMa, 0)) AS KwotaMa", "FROM  tbKonta INNER JOIN tbZapisy ON tbKonta.Id = tbZapisy.IdKonta", "ORDER BY tbZapisy.NrKontaValue, tbZapisy.RokMiesiac")
                ' IdPozycjiSlownika is in the GROUP BY, so one account in one month yields a
                ' separate row for each dictionary item posted to it.
                lSqlCommand.GroupBy = "GROUP BY tbKonta.Id, tbZapisy.NrKontaValue, tbZapisy.RokMiesiac, tbZapisy.IdPozycjiSlownika"
                Chk020ObrotySaldaAllAnal = lDbTools.CreateViewIfNotExist(sTable, lSqlCommand)
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds the KontaP column to tbZapisy and then brings the V_ZAPISY_KONT view up to date in two
    ''' stages: first so that it exposes KontaP, then so that it also exposes IdPozycjiDokumentu.
    ''' </summary>
    Friend Function Chk019KontaPrzeciwstawne() As CRet
        Chk019KontaPrzeciwstawne = New CRet
        Dim sTable As String = ""
        Dim lSqlCommand As CSqlCommand
        Dim sViewDef As String = "", sViewFrom As String = ""
        sTable = "tbZapisy"
        ' The base column has to be added before either view definition below, because both
        ' definitions select tbZapisy.KontaP.
        If Chk019KontaPrzeciwstawne.BResult Then If Not lDbTools.ExistColumn(sTable, "KontaP") Then Chk019KontaPrzeciwstawne = lDbTools.CreateColumn(sTable, "KontaP", eFieldType.varchar, 200, 0, False, "''")
        sTable = "V_ZAPISY_KONT"
        If Chk019KontaPrzeciwstawne.BResult Then
            ' When a database lacks both view columns, this first alter adds KontaP, and the
            ' second check then still finds IdPozycjiDokumentu missing and alters the view again.
            ' The result is the fuller definition whatever the starting state was.
            If Not lDbTools.ExistColumn(sTable, "KontaP") Then
                ' NrKsiegowy joins the register symbol, the period name and the sequence number.
                ' For example, symbol WB, period M3 and number 15 give "WB M3/15". Under SQL
                ' Server's default settings, a NULL in any part makes the whole value NULL. Status
                ' is K when Ksiegi is 1 and B for any other value.
                sViewDef = "SELECT tbDokumenty.Id AS IdDokumentu, tbZapisy.IdOkresu, tbZapisy.RokMiesiac, tbOkresy.Nazwa AS NazwaOkresu, tbDokumenty.IdRejestru, tbRejestryDokumentow.Nazwa AS NazwaRejestru, tbDokumenty.NrKolejny, tbDokumenty.DataWprowadzenia, tbDokumenty.DataDokumentu, tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar) AS NrKsiegowy, tbDokumenty.NrDokumentu, tbDokumenty.Tresc, tbDokumenty.Ksiegi, CASE tbDokumenty.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, tbPozycjeDokumentow.Opis, tbZapisy.Id AS IdZapisu, tbZapisy.IdZapisuP, tbZapisy.NrKontaValue, tbZapisy.IdKonta, tbZapisy.IdPozycjiSlownika, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, tbZapisy.KwotaWn, tbZapisy.KwotaMa, tbZapisy.KontaP "
                sViewFrom = "FROM  tbZapisy INNER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id INNER JOIN tbDokumenty ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id INNER JOIN V_KONTA_ALL ON tbZapisy.NrKontaValue = V_KONTA_ALL.NrKontaValue INNER JOIN tbOkresy ON tbZapisy.IdOkresu = tbOkresy.Id"
                lSqlCommand = New CSqlCommand(sViewDef, sViewFrom, "")
                Chk019KontaPrzeciwstawne = lDbTools.AlterView(sTable, lSqlCommand)
            End If
        End If
        sTable = "V_ZAPISY_KONT"
        If Chk019KontaPrzeciwstawne.BResult Then
            ' This definition matches the one above except for the trailing
            ' tbZapisy.IdPozycjiDokumentu column. That column is the marker tested here.
            If Not lDbTools.ExistColumn(sTable, "IdPozycjiDokumentu") Then
                sViewDef = "SELECT tbDokumenty.Id AS IdDokumentu, tbZapisy.IdOkresu, tbZapisy.RokMiesiac, tbOkresy.Nazwa AS NazwaOkresu, tbDokumenty.IdRejestru, tbRejestryDokumentow.Nazwa AS NazwaRejestru, tbDokumenty.NrKolejny, tbDokumenty.DataWprowadzenia, tbDokumenty.DataDokumentu, tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar) AS NrKsiegowy, tbDokumenty.NrDokumentu, tbDokumenty.Tresc, tbDokumenty.Ksiegi, CASE tbDokumenty.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, tbPozycjeDokumentow.Opis, tbZapisy.Id AS IdZapisu, tbZapisy.IdZapisuP, tbZapisy.NrKontaValue, tbZapisy.IdKonta, tbZapisy.IdPozycjiSlownika, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, tbZapisy.KwotaWn, tbZapisy.KwotaMa, tbZapisy.KontaP , tbZapisy.IdPozycjiDokumentu"
                sViewFrom = "FROM  tbZapisy INNER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id INNER JOIN tbDokumenty ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id INNER JOIN V_KONTA_ALL ON tbZapisy.NrKontaValue = V_KONTA_ALL.NrKontaValue INNER JOIN tbOkresy ON tbZapisy.IdOkresu = tbOkresy.Id"
                lSqlCommand = New CSqlCommand(sViewDef, sViewFrom, "")
                Chk019KontaPrzeciwstawne = lDbTools.AlterView(sTable, lSqlCommand)
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds a nullable VAT account reference to tbStawkiVat and a smallint flag, with default 0, to
    ''' tbTypyDokumentowCzynszowych.
    ''' </summary>
    Friend Function Chk018VatWTerminiePlatnosci() As CRet
        Chk018VatWTerminiePlatnosci = New CRet
        Dim sTable As String = ""
        sTable = "tbStawkiVat"
        ' The column accepts NULL but is given a default of 0, so rows that exist when it is added
        ' read 0 rather than NULL.
        If Chk018VatWTerminiePlatnosci.BResult Then If Not lDbTools.ExistColumn(sTable, "IdKontaVatNaleznyTerPlat") Then Chk018VatWTerminiePlatnosci = lDbTools.CreateColumn(sTable, "IdKontaVatNaleznyTerPlat", eFieldType.int, 0, 0, True, "0")
        sTable = "tbTypyDokumentowCzynszowych"
        If Chk018VatWTerminiePlatnosci.BResult Then If Not lDbTools.ExistColumn(sTable, "VatTerminPlatnosci") Then Chk018VatWTerminiePlatnosci = lDbTools.CreateColumn(sTable, "VatTerminPlatnosci", eFieldType.smallint, 0, 0, False, "0")
    End Function

    ''' <summary>
    ''' Adds the SumRejestry flag to tbRaportyKs and creates tbRejestryPozycjiRaportowKs, which
    ''' links entries of tbRaportyKs to tbRejestryDokumentow through two indexed foreign key
    ''' columns.
    ''' </summary>
    Friend Function Chk017RejestryPozycjiRaportuKs() As CRet
        Chk017RejestryPozycjiRaportuKs = New CRet
        Dim sTable As String = ""
        sTable = "tbRaportyKs"
        If Chk017RejestryPozycjiRaportuKs.BResult Then If Not lDbTools.ExistColumn(sTable, "SumRejestry") Then Chk017RejestryPozycjiRaportuKs = lDbTools.CreateColumn(sTable, "SumRejestry", eFieldType.smallint, 0, 0, False, "0")
        sTable = "tbRejestryPozycjiRaportowKs"
        ' The link table is created only after the column on tbRaportyKs succeeds, because this
        ' call is gated on the earlier result.
        If Chk017RejestryPozycjiRaportuKs.BResult Then If Not lDbTools.ExistTable(sTable) Then Chk017RejestryPozycjiRaportuKs = lDbTools.CreatePVTableDbObject(sTable)
        If Chk017RejestryPozycjiRaportuKs.BResult Then
            If Not lDbTools.ExistColumn(sTable, "IdPozycji") Then
                Chk017RejestryPozycjiRaportuKs = lDbTools.CreateColumn(sTable, "IdPozycji", eFieldType.int, 0, 0, False, "0")
                Chk017RejestryPozycjiRaportuKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdPozycji", "IdPozycji", False)
                ' IdPozycji takes its relation to tbRaportyKs here.
                Chk017RejestryPozycjiRaportuKs = lDbTools.CreateRelation(sTable, "IdPozycji", "tbRaportyKs", "Id", "")
            End If
            ' The second foreign key block is not gated on the result of the first, so it runs
            ' even when the IdPozycji relation fails.
            If Not lDbTools.ExistColumn(sTable, "IdRejestruDokumentow") Then
                Chk017RejestryPozycjiRaportuKs = lDbTools.CreateColumn(sTable, "IdRejestruDokumentow", eFieldType.int, 0, 0, False, "0")
                Chk017RejestryPozycjiRaportuKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdRejestruDokumentow", "IdRejestruDokumentow", False)
                Chk017RejestryPozycjiRaportuKs = lDbTools.CreateRelation(sTable, "IdRejestruDokumentow", "tbRejestryDokumentow", "Id", "")
            End If
        End If
    End Function

    ''' <summary>
    ''' Replaces the obroty trigger on tbZapisy: the older named trigger is dropped if present, and
    ''' the newer definition is loaded from the application's Sql resources and installed for
    ''' INSERT, UPDATE and DELETE.
    ''' </summary>
    Friend Function Chk016ObrotyKontKsTrigger() As CRet
        Chk016ObrotyKontKsTrigger = New CRet
        Dim sTriggerDef As String = ""
        ' Dropping comes first, and the new trigger is created only when the drop did not report a
        ' failure. This keeps the two definitions from being installed side by side by this step.
        If lDbTools.ExistObject("TriggerUpdateObroty12_0_11") Then Chk016ObrotyKontKsTrigger = lDbTools.DropTrigger("TriggerUpdateObroty12_0_11")
        If Chk016ObrotyKontKsTrigger.BResult Then
            ' The trigger body comes from the resource named TriggerUpdateObroty12_0_12, not from
            ' this code. Editing the trigger therefore means changing that resource.
            sTriggerDef = CStr(MdlMain.ObjApp.LoadResource("Sql", "TriggerUpdateObroty12_0_12"))
            ' CreateTriggerIfNotExist leaves an already installed trigger of this name unchanged,
            ' so changes to the resource do not reach databases that already have it.
            Chk016ObrotyKontKsTrigger = lDbTools.CreateTriggerIfNotExist("TriggerUpdateObroty12_0_12", "tbZapisy", " INSERT, UPDATE, DELETE ", sTriggerDef)
        End If
    End Function

    ''' <summary>
    ''' Adds bank account references to accounts and creates tbRachunkiBankowePozycjiSlownika, which
    ''' ties a dictionary item and an account to a bank account.
    ''' </summary>
    Friend Function Chk015RachunkiBankoweKontKs() As CRet
        Chk015RachunkiBankoweKontKs = New CRet
        Dim sTable As String = ""
        sTable = "tbRachunkiBankowe"
        ' The first three blocks are not gated on BResult, so each one runs even after an earlier
        ' failure, and each overwrites the step result with its own last call.
        If Not lDbTools.ExistColumn(sTable, "NrRachunkuGl") Then Chk015RachunkiBankoweKontKs = lDbTools.CreateColumn(sTable, "NrRachunkuGl", eFieldType.varchar, 26, 0, False, "''")
        sTable = "tbKonta"
        If Not lDbTools.ExistColumn(sTable, "IdRachunkuBankowego") Then
            ' The default is given as the SQL keyword null, so existing accounts start with no
            ' bank account linked.
            Chk015RachunkiBankoweKontKs = lDbTools.CreateColumn(sTable, "IdRachunkuBankowego", eFieldType.int, 0, 0, True, "null")
            Chk015RachunkiBankoweKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdRachunkuBankowego", "IdRachunkuBankowego", False)
            Chk015RachunkiBankoweKontKs = lDbTools.CreateRelation(sTable, "IdRachunkuBankowego", "tbRachunkiBankowe", "Id", "")
        End If
        sTable = "tbKontaPozaksiegowe"
        If Not lDbTools.ExistColumn(sTable, "IdRachunkuBankowego") Then
            Chk015RachunkiBankoweKontKs = lDbTools.CreateColumn(sTable, "IdRachunkuBankowego", eFieldType.int, 0, 0, True, "null")
            Chk015RachunkiBankoweKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdRachunkuBankowego", "IdRachunkuBankowego", False)
            Chk015RachunkiBankoweKontKs = lDbTools.CreateRelation(sTable, "IdRachunkuBankowego", "tbRachunkiBankowe", "Id", "")
        End If
        sTable = "tbRachunkiBankowePozycjiSlownika"
        ' Only the creation of this link table decides, through BResult, whether its columns are
        ' added. The outcome of the earlier blocks affects this only when the table already
        ' existed.
        If Not lDbTools.ExistTable(sTable) Then Chk015RachunkiBankoweKontKs = lDbTools.CreatePVTableDbObject(sTable)
        If Chk015RachunkiBankoweKontKs.BResult Then
            If Not lDbTools.ExistColumn(sTable, "IdPozycjiSlownika") Then
                Chk015RachunkiBankoweKontKs = lDbTools.CreateColumn(sTable, "IdPozycjiSlownika", eFieldType.int, 0, 0, False, "0")
                Chk015RachunkiBankoweKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdPozycjiSlownika", "IdPozycjiSlownika", False)
                Chk015RachunkiBankoweKontKs = lDbTools.CreateRelation(sTable, "IdPozycjiSlownika", "tbPozycjeSlownikow", "Id", "")
            End If
            If Not lDbTools.ExistColumn(sTable, "IdKonta") Then
                Chk015RachunkiBankoweKontKs = lDbTools.CreateColumn(sTable, "IdKonta", eFieldType.int, 0, 0, False, "0")
                Chk015RachunkiBankoweKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdKonta", "IdKonta", False)
                ' The composite index on IdPozycjiSlownika and IdKonta is non-unique, so the same
                ' pair can appear on more than one row. It is created only in the run that adds
                ' IdKonta.
                Chk015RachunkiBankoweKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdPozycjiSlownika_IdKonta", "IdPozycjiSlownika, IdKonta", False)
            End If
            If Not lDbTools.ExistColumn(sTable, "IdRachunkuBankowego") Then
                Chk015RachunkiBankoweKontKs = lDbTools.CreateColumn(sTable, "IdRachunkuBankowego", eFieldType.int, 0, 0, False, "0")
                Chk015RachunkiBankoweKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdRachunkuBankowego", "IdRachunkuBankowego", False)
                Chk015RachunkiBankoweKontKs = lDbTools.CreateRelation(sTable, "IdRachunkuBankowego", "tbRachunkiBankowe", "Id", "")
            End If
            ' NrRachunku is varchar(26), the same width as NrRachunkuGl on tbRachunkiBankowe
            ' above.
            If Not lDbTools.ExistColumn(sTable, "NrRachunku") Then
                Chk015RachunkiBankoweKontKs = lDbTools.CreateColumn(sTable, "NrRachunku", eFieldType.varchar, 26, 0, False, "''")
                Chk015RachunkiBankoweKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_NrRachunku", "NrRachunku", False)
            End If
            If Not lDbTools.ExistColumn(sTable, "TypEwidencji") Then
                Chk015RachunkiBankoweKontKs = lDbTools.CreateColumn(sTable, "TypEwidencji", eFieldType.smallint, 0, 0, False, "0")
                Chk015RachunkiBankoweKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_TypEwidencji", "TypEwidencji", False)
            End If
            ' Auto defaults to 0 and has no index, unlike TypEwidencji.
            If Not lDbTools.ExistColumn(sTable, "Auto") Then Chk015RachunkiBankoweKontKs = lDbTools.CreateColumn(sTable, "Auto", eFieldType.smallint, 0, 0, False, "0")
        End If
    End Function

    ''' <summary>
    ''' Redefines V_PLATNICY_LOKALI when it lacks the PocztaPlatnika column, so that the view
    ''' exposes street and post office details for both the payer and the owner of each unit.
    ''' </summary>
    Friend Function Chk014KorSer() As CRet
        Chk014KorSer = New CRet
        Dim sTable As String = ""
        sTable = "V_PLATNICY_LOKALI"
        If Chk014KorSer.BResult Then
            If Not lDbTools.ExistColumn(sTable, "PocztaPlatnika") Then
                ' tbPozycjeSlownikow is joined twice under two aliases, once for the payer and
                ' once for the owner. The LEFT OUTER JOINs keep assignments where either one is
                ' missing, and the INNER JOIN to V_ZASOBY keeps only units that the V_ZASOBY view
                ' returns.
                Dim lSqlCommand = New CSqlCommand("SELECT tbPlatnicyLokali.Id AS IdPlatnikLokalu, tbPlatnicyLokali.IdLokalu, tbPlatnicyLokali.IdPlatnika, tbPlatnicyLokali.IdWlasciciela, tbPlatnicyLokali.DataOd, tbPlatnicyLokali.DataDo, V_ZASOBY.IdOsiedla, V_ZASOBY.IdBudynku, V_ZASOBY.IdNieruchomosci, V_ZASOBY.IdTypuLokalu, V_ZASOBY.IdTypuDokumentuCzynszowego, tbPlatnicy.Nazwa AS NazwaPlatnika, tbPlatnicy.Ulica AS UlicaPlatnika, tbPlatnicy.Poczta AS PocztaPlatnika, tbWlasciciele.Nazwa AS NazwaWlasciciela, tbWlasciciele.Ulica AS UlicaWlasciciela, tbWlasciciele.Poczta AS PocztaWlasciciela", "tbPlatnicyLokali INNER JOIN V_ZASOBY ON tbPlatnicyLokali.IdLokalu = V_ZASOBY.IdLokalu LEFT OUTER JOIN tbPozycjeSlownikow AS tbWlasciciele ON tbPlatnicyLokali.IdWlasciciela = tbWlasciciele.Id LEFT OUTER JOIN tbPozycjeSlownikow AS tbPlatnicy ON tbPlatnicyLokali.IdPlatnika = tbPlatnicy.Id", "")
                Chk014KorSer = lDbTools.AlterView(sTable, lSqlCommand)
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds the Auto45 smallint setting, with default 0, to tbGlobalConfig.
    ''' </summary>
    Friend Function Chk013Auto45() As CRet
        Chk013Auto45 = New CRet
        Dim sTable As String = ""
        sTable = "tbGlobalConfig"
        If Chk013Auto45.BResult Then If Not lDbTools.ExistColumn(sTable, "Auto45") Then Chk013Auto45 = lDbTools.CreateColumn(sTable, "Auto45", eFieldType.smallint, 0, 0, False, "0")
    End Function

    ''' <summary>
    ''' Builds tbObrotyKontKs, a table of debit and credit turnover per account and period, and then
    ''' creates the V_OBROTY_KONT_KS view, which rolls that turnover up along account-number
    ''' prefixes.
    ''' </summary>
    Friend Function Chk012ObrotyKontKs() As CRet
        Chk012ObrotyKontKs = New CRet
        Dim sTable As String = ""
        sTable = "tbObrotyKontKs"
        ' The table creation is not gated, and its CRet decides whether the columns are added. The
        ' column blocks inside the gated section are not gated on each other.
        If Not lDbTools.ExistTable(sTable) Then Chk012ObrotyKontKs = lDbTools.CreatePVTableDbObject(sTable)
        If Chk012ObrotyKontKs.BResult Then
            If Not lDbTools.ExistColumn(sTable, "IdOkresu") Then
                Chk012ObrotyKontKs = lDbTools.CreateColumn(sTable, "IdOkresu", eFieldType.int, 0, 0, False, "0")
                Chk012ObrotyKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdOkresu", "IdOkresu", False)
                Chk012ObrotyKontKs = lDbTools.CreateRelation(sTable, "IdOkresu", "tbOkresy", "Id", "")
            End If
            If Not lDbTools.ExistColumn(sTable, "RokMiesiac") Then
                Chk012ObrotyKontKs = lDbTools.CreateColumn(sTable, "RokMiesiac", eFieldType.int, 0, 0, False, "0")
                Chk012ObrotyKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_RokMiesiac", "RokMiesiac", False)
            End If
            If Not lDbTools.ExistColumn(sTable, "IdKonta") Then
                Chk012ObrotyKontKs = lDbTools.CreateColumn(sTable, "IdKonta", eFieldType.int, 0, 0, False, "0")
                Chk012ObrotyKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdKonta", "IdKonta", False)
                Chk012ObrotyKontKs = lDbTools.CreateRelation(sTable, "IdKonta", "tbKonta", "Id", "")
                ' The unique index on IdOkresu and IdKonta allows only one turnover row per
                ' account per period. It is created after both columns exist, which is why it sits
                ' in the IdKonta block.
                Chk012ObrotyKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_IdOkresu_IdKonta", "IdOkresu, IdKonta", True)
            End If
            If Not lDbTools.ExistColumn(sTable, "NrKontaValue") Then
                Chk012ObrotyKontKs = lDbTools.CreateColumn(sTable, "NrKontaValue", eFieldType.varchar, 50, 0, False, "''")
                Chk012ObrotyKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_NrKontaValue", "NrKontaValue", False)
                ' The unique index on NrKontaValue and RokMiesiac allows one row per account
                ' number per month. It relies on RokMiesiac having been added in the block above.
                Chk012ObrotyKontKs = lDbTools.CreateIndex(sTable, "IX_" & sTable & "_NrKontaValue_RokMiesiac", "NrKontaValue, RokMiesiac", True)
            End If
            If Not lDbTools.ExistColumn(sTable, "KwotaWn") Then Chk012ObrotyKontKs = lDbTools.CreateColumn(sTable, "KwotaWn", eFieldType.money, 0, 0, False, "0")
            If Not lDbTools.ExistColumn(sTable, "KwotaMa") Then Chk012ObrotyKontKs = lDbTools.CreateColumn(sTable, "KwotaMa", eFieldType.money, 0, 0, False, "0")
        End If
        ' The view is created only if every schema call above left BResult set, because it reads
        ' columns added by those calls.
        If Chk012ObrotyKontKs.BResult Then
            Dim lSqlCommand = New CSqlCommand()
            lSqlCommand.Command = "SELECT TOP (100) PERCENT tbKonta.Id, NULL AS IdPozycjiSlownika, tbKonta.NrKontaValue, tbObrotyKontKs.RokMiesiac, SUM(ISNULL(tbObrotyKontKs.KwotaWn, 0)) AS KwotaWn, SUM(ISNULL(tbObrotyKontKs.KwotaMa, 0)) AS KwotaMa"
            ' The join matches an account to every turnover row whose account number starts with
            ' that account's number. For example, account 201 picks up the rows for 201-01 and
            ' 201-02, so its totals include all of its sub-accounts.
            lSqlCommand.From = "FROM tbKonta INNER JOIN tbObrotyKontKs ON tbKonta.NrKontaValue = LEFT(tbObrotyKontKs.NrKontaValue, LEN(tbKonta.NrKontaValue))"
            ' Grouping by the account and the month gives one summed row per account and month.
            ' IdPozycjiSlownika is a constant NULL here, which gives the view the same column
            ' layout as V_OBROTY_ALL_ANAL.
            lSqlCommand.GroupBy = "GROUP BY tbKonta.Id, tbKonta.NrKontaValue, tbObrotyKontKs.RokMiesiac"
            Chk012ObrotyKontKs = lDbTools.CreateViewIfNotExist("V_OBROTY_KONT_KS", lSqlCommand)
        End If
    End Function

    ''' <summary>
    ''' Adds the Rola smallint column, with default 0, to tbDokumentyPozaksiegowe.
    ''' </summary>
    Friend Function Chk011EwPozaDokNew() As CRet
        Chk011EwPozaDokNew = New CRet
        Dim sTable As String = ""
        sTable = "tbDokumentyPozaksiegowe"
        If Chk011EwPozaDokNew.BResult Then If Not lDbTools.ExistColumn(sTable, "Rola") Then Chk011EwPozaDokNew = lDbTools.CreateColumn(sTable, "Rola", eFieldType.smallint, 0, 0, False, "0")
    End Function

    ''' <summary>
    ''' Adds two reference columns to tbKonta. Both default to 0, so existing accounts start out
    ''' pointing to no resource object.
    ''' </summary>
    Friend Function Chk010RozksKosztow() As CRet
        Chk010RozksKosztow = New CRet
        Dim sTable As String = ""
        sTable = "tbKonta"
        ' Inside the gate, the second column is not checked against the first column's result, so
        ' it is attempted even when the first addition fails.
        If Chk010RozksKosztow.BResult Then
            If Not lDbTools.ExistColumn(sTable, "IdRefTypeZasoby") Then Chk010RozksKosztow = lDbTools.CreateColumn(sTable, "IdRefTypeZasoby", eFieldType.smallint, 0, 0, False, "0")
            If Not lDbTools.ExistColumn(sTable, "IdRefObjectZasoby") Then Chk010RozksKosztow = lDbTools.CreateColumn(sTable, "IdRefObjectZasoby", eFieldType.int, 0, 0, False, "0")
        End If
    End Function

End Class
