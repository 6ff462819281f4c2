' Builds the import collections for one unit and one charge date from a directory of dBase tables.
' FillCollections first has ImportOrgDataToTempMdb copy the listed tables into a freshly created
' PBDos.mdb in that directory, then opens the copy and runs one query per collection. Each result
' table goes to FillColl, which turns the rows into items of the inherited collections and recodes
' text through ConvertPBDosToWin1250. The component name list must be filled before the components
' themselves, because each component looks up its name there by key.
Imports torlerel.CBaseImportData

Public Class CImportDataPBDos
    Inherits CBaseImportData

    ''' <summary>
    ''' Unit symbol used to filter LOKAL in the queries, with apostrophes doubled so a quote in it
    ''' cannot end the SQL literal; it is also the fallback SymbolEwidencji and the symbol given to
    ''' every account.
    ''' </summary>
    Private mvarJednostka As String = ""
    ''' <summary>
    ''' Only the day, month and year of this value are used, to match SKLCZY.DATA and sklfakt.DATA.
    ''' </summary>
    Private mvarDataNaliczenia As Date = CDate(Nothing)

    ''' <summary>
    ''' Each table is copied into the temporary MDB under its own name, in this order; copying stops
    ''' at the first failure.
    ''' </summary>
    Private tbDBaseTables As String() = Split("FIRMY;LOKAL;LOKALED;SKLCZY;SKLAD;SKLFAKT;KONTA", ";")
    ''' <summary>
    ''' Maps NrSkladnika concatenated with Rodzaj to the raw component name; filled by the
    ''' ListaSkladnikow step and read by the Skladniki step, and stays Nothing when that step does
    ''' not run.
    ''' </summary>
    Private CollListaSkladnikow As Collection

    ''' <summary>
    ''' Paired by index with tbCharsWin1250, so both lists must keep the same number of entries (13
    ''' each).
    ''' </summary>
    Private tbCharsDbf As String() = Split("ć;Ź;Ą;ś;Ž;ú;ť;ĺ;ž;í;Ĺ;×;É", ";")
    Private tbCharsWin1250 As String() = Split("ą;ć;ń;Ś;ź;Ó;Ł;ł;ż;Ż;ę;ś;Ą", ";")

    Public Sub New(ByVal lObjImportDataParams As CBaseImportData.CImportDataParams,
                   ByVal lStrJednostka As String, ByVal lDataNaliczenia As Date)
        MyBase.New(lObjImportDataParams)
        mvarJednostka = lStrJednostka
        mvarDataNaliczenia = lDataNaliczenia
    End Sub

    ''' <summary>
    ''' Each step runs only while lRet still reports success, so a failed copy, open or fill stops
    ''' the later steps; a result table with no columns skips its fill and leaves lRet as it was, so
    ''' later steps still run.
    ''' </summary>
    Protected Overrides Function FillCollections() As CRet
        Dim lRet As New CRet
        Dim lTb As DataTable = Nothing
        Dim lDaoDb As New CDaoDatabase

        ' The MDB is rebuilt from the dBase files on every call, so queries always see the current
        ' source data.
        lRet = ImportOrgDataToTempMdb(ImportDataParams.Path & "\PBDos.mdb")
        If lRet.BResult Then
            lRet = lDaoDb.OpenDaoDatabase(ImportDataParams.Path & "\PBDos.mdb", "", "")
        End If
        If lRet.BResult Then
            If lRet.BResult Then
                ' The left join keeps companies with no premises; these have NULL JEDNOSTKA and
                ' Slownik. AND binds tighter than OR, so a row passes when it has no unit and a
                ' non-null name, or when its unit equals mvarJednostka. GROUP BY folds several
                ' premises of one company that share a 6-character prefix into a single row.
                lTb = lDaoDb.GetDataTableBySql("SELECT LOKAL.JEDNOSTKA AS SymbolEwidencji, FIRMY.SFIRMY AS UniId, LEFT(LOKAL.NRMIESZK, 6) AS Slownik, 1 AS TypSlownika, " _
                                               & "FIRMY.NAZWASK AS Nazwa, FIRMY.ULICA AS Ulica, FIRMY.PKOD + ' ' + FIRMY.MIASTO AS Poczta, FIRMY.MIASTO AS Miejscowosc, " _
                                               & "'Polska' AS Kraj, FIRMY.NIP AS Nip, FIRMY.TELEFON AS Telefon, FIRMY.FAX AS Fax, FIRMY.EMAIL AS Email " _
                                               & "FROM  (FIRMY LEFT OUTER JOIN LOKAL ON FIRMY.SFIRMY = LOKAL.SFIRMY) " _
                                               & " WHERE (LOKAL.JEDNOSTKA IS NULL) AND (NOT (FIRMY.NAZWA IS NULL)) OR " _
                               & "(LOKAL.JEDNOSTKA = '" & Replace(mvarJednostka, "'", "''") & "') " _
                                               & " GROUP BY LOKAL.JEDNOSTKA, LEFT(LOKAL.NRMIESZK, 6), FIRMY.SFIRMY, FIRMY.NAZWASK, FIRMY.ULICA, FIRMY.PKOD + ' ' + FIRMY.MIASTO, FIRMY.MIASTO, " _
                                               & "FIRMY.NIP, FIRMY.TELEFON, FIRMY.FAX, FIRMY.EMAIL " _
                                               & " ORDER BY LOKAL.JEDNOSTKA, FIRMY.SFIRMY")
                ' A table with no columns skips this collection, leaving it unset.
                If lTb.Columns.Count > 0 Then
                    lRet = FillColl("PozycjeSlownikow", lTb)
                End If
            End If
            If lRet.BResult Then
                ' Premises with no LOKALED row also pass, because DO is NULL after the left join;
                ' their IloscOsob is NULL and becomes 0 later. For NRMIESZK "0102030405", Slownik
                ' is "010203" and Budynek "01020304".
                lTb = lDaoDb.GetDataTableBySql(" SELECT LOKAL.JEDNOSTKA AS SymbolEwidencji, LOKAL.NRMIESZK AS UniId, LOKAL.SFIRMY AS UniIdPlatnika, LEFT(LOKAL.NRMIESZK, 8) AS Budynek, " _
                                               & "LEFT(LOKAL.NRMIESZK, 6) AS Slownik, LOKAL.RODZAJ AS TypLokalu, LOKAL.NRADRESOWY AS NrLokalu, LOKAL.UDZIAL AS Udzial, " _
                                               & "LOKAL.POWUZYTKOW AS Powierzchnia, LOKAL.POWMIESZK AS PowierzchniaDod, LOKAL.POWOGRZEW AS PowierzchniaDod2, LOKALED.LOSOB AS IloscOsob, " _
                                               & "LOKAL.LIZB AS IloscIzb  " _
                                               & "FROM  (LOKAL LEFT OUTER JOIN LOKALED ON LOKAL.NRMIESZK = LOKALED.NRMIESZK) " _
                                               & " WHERE (LOKAL.JEDNOSTKA = '" & Replace(mvarJednostka, "'", "''") & "') AND (LOKALED.DO IS NULL) " _
                                               & " ORDER BY LOKAL.JEDNOSTKA, LOKAL.NRMIESZK  " _
                                               & " ")
                If lTb.Columns.Count > 0 Then
                    lRet = FillColl("Lokale", lTb)
                End If
            End If
            ' The component list and the components run only when ImportSkladniki is set, and in
            ' this order, because the Skladniki fill reads CollListaSkladnikow.
            If lRet.BResult And ImportDataParams.ImportSkladniki Then
                ' The date is written as #month/day/year#, the order a Jet date literal is read
                ' in, so the 5th day of month 3 becomes #3/5/year#.
                lTb = lDaoDb.GetDataTableBySql(" SELECT NRSKLAD AS NrSkladnika, RODZAJ AS Rodzaj, NAZWA AS Nazwa " _
                                               & "FROM  SKLCZY " _
                                               & " WHERE (DATA = #" & mvarDataNaliczenia.Month & "/" & mvarDataNaliczenia.Day & "/" & mvarDataNaliczenia.Year & "#) " _
                                               & " GROUP BY NRSKLAD, RODZAJ, NAZWA " _
                                               & " ORDER BY NRSKLAD, RODZAJ " _
                                               & "")
                If lTb.Columns.Count > 0 Then
                    lRet = FillColl("ListaSkladnikow", lTb)
                End If
            End If
            If lRet.BResult And ImportDataParams.ImportSkladniki Then
                ' Each row carries 20 numbered slots of quantity, price and unit for one premise.
                ' Although LOKAL is right-joined, the WHERE condition on sklfakt.DATA drops
                ' premises that have no billing row for the charge date.
                lTb = lDaoDb.GetDataTableBySql(" SELECT LOKAL.JEDNOSTKA AS SymbolEwidencji, sklfakt.NRMIESZK AS UniIdLokalu, sklad.SFIRMY, LOKAL.RODZAJ, sklfakt.ILOSC01, " _
                                               & "sklfakt.CENA01, sklfakt.JEDN01, sklfakt.ILOSC02,  " _
                                               & " sklfakt.CENA05, sklfakt.ILOSC05, sklfakt.JEDN04, sklfakt.CENA04, sklfakt.ILOSC04, sklfakt.JEDN03, sklfakt.CENA03, sklfakt.ILOSC03, " _
                                               & "sklfakt.JEDN02,   sklfakt.CENA02, sklfakt.JEDN05, sklfakt.JEDN20, sklfakt.CENA20, sklfakt.ILOSC20, sklfakt.JEDN19, sklfakt.CENA19, " _
                                               & "sklfakt.ILOSC19, sklfakt.JEDN18,   sklfakt.CENA18, sklfakt.ILOSC18, sklfakt.JEDN17, sklfakt.CENA17, sklfakt.ILOSC17, sklfakt.JEDN16, " _
                                               & "sklfakt.CENA16, sklfakt.ILOSC16, sklfakt.JEDN15,   sklfakt.CENA15, sklfakt.ILOSC15, sklfakt.JEDN14, sklfakt.CENA14, sklfakt.ILOSC14, " _
                                               & "sklfakt.JEDN13, sklfakt.CENA13, sklfakt.ILOSC13, sklfakt.JEDN12,  sklfakt.CENA12, sklfakt.ILOSC12, sklfakt.JEDN11, sklfakt.CENA11, " _
                                               & "sklfakt.ILOSC11, sklfakt.JEDN10, sklfakt.CENA10, sklfakt.ILOSC10, sklfakt.JEDN09,  sklfakt.CENA09, sklfakt.ILOSC09, sklfakt.JEDN08, " _
                                               & "sklfakt.CENA08, sklfakt.ILOSC08, sklfakt.JEDN07, sklfakt.CENA07, sklfakt.ILOSC07, sklfakt.JEDN06,  sklfakt.CENA06, sklfakt.ILOSC06, " _
                                               & "sklad.POD01, sklad.POD20, sklad.POD19, sklad.POD18, sklad.POD17, sklad.POD16, sklad.POD15, sklad.POD14,  sklad.POD13, sklad.POD12, " _
                                               & "sklad.POD11, sklad.POD10, sklad.POD09, sklad.POD08, sklad.POD07, sklad.POD06, sklad.POD05, sklad.POD04, sklad.POD03,  sklad.POD02  " _
                                               & "FROM  ((sklfakt LEFT OUTER JOIN sklad ON sklfakt.IDENT = sklad.IDENT) " _
                                               & "RIGHT OUTER JOIN LOKAL ON sklfakt.NRMIESZK = LOKAL.NRMIESZK) " _
                                               & " WHERE (LOKAL.JEDNOSTKA = '" & Replace(mvarJednostka, "'", "''") & "') " _
                                               & "AND (sklfakt.DATA = #" & mvarDataNaliczenia.Month & "/" & mvarDataNaliczenia.Day & "/" & mvarDataNaliczenia.Year & "#) " _
                                               & " ORDER BY sklfakt.NRMIESZK, sklad.SFIRMY   " _
                                               & "")
                If lTb.Columns.Count > 0 Then
                    lRet = FillColl("Skladniki", lTb)
                End If
            End If
            If lRet.BResult And ImportDataParams.ImportKonta Then
                ' KONTA is not filtered by unit; the unit symbol is only added as a constant
                ' column.
                lTb = lDaoDb.GetDataTableBySql(" SELECT '" & Replace(mvarJednostka, "'", "''") & "' AS SymbolEwidencji, KONTO AS UniId, KONTO As NrKonta, NAZWA AS Nazwa, RODZAJ AS Rodzaj " _
                                               & " FROM KONTA " _
                                               & " ORDER BY KONTO     " _
                                               & "")
                If lTb.Columns.Count > 0 Then
                    lRet = FillColl("Konta", lTb)
                End If
            End If
            ' Closed only on the path where the open succeeded.
            lDaoDb.Close()
        End If
        lDaoDb = Nothing

        Return lRet
    End Function
    ''' <summary>
    ''' Rebuilds the collection named by lStrCollName from scratch. Each row (for components, each
    ''' slot) has its own Try, so a bad row adds an error info item and is skipped while the rest
    ''' continue. An unknown name changes nothing and returns a new CRet.
    ''' </summary>
    Private Function FillColl(ByVal lStrCollName As String, ByVal lObjDataTable As DataTable) As CRet
        Dim lRet As New CRet
        Dim lPozycjaSlownika As CBaseImportData.CImportDataPozycjaSlownika = Nothing
        Dim lLokal As CBaseImportData.CImportDataLokal = Nothing
        Dim lSkladnik As CBaseImportData.CImportDataSkladnik = Nothing
        Dim lKonto As CBaseImportData.CImportDataKonto = Nothing
        Dim lRow As DataRow = Nothing
        Dim lNumerSkladnika As Integer = 0

        Select Case lStrCollName
            Case "PozycjeSlownikow"
                CollPozycjeSlownikow = New Collection
                For Each lRow In lObjDataTable.Rows
                    Try
                        lPozycjaSlownika = Nothing
                        lPozycjaSlownika = New CBaseImportData.CImportDataPozycjaSlownika
                        ' Companies without premises come back with NULL unit and get
                        ' mvarJednostka here.
                        lPozycjaSlownika.SymbolEwidencji = IIf(IsDBNull(lRow("SymbolEwidencji")), mvarJednostka, lRow("SymbolEwidencji"))
                        lPozycjaSlownika.UniId = lRow("UniId")
                        ' A NULL Slownik marks a company with no premise: it goes to "Kontrahenci"
                        ' with type "0". Otherwise the type is "1", and the query's TypSlownika
                        ' column is not read.
                        lPozycjaSlownika.Slownik = IIf(IsDBNull(lRow("Slownik")), "Kontrahenci", lRow("Slownik"))
                        lPozycjaSlownika.TypSlownika = IIf(IsDBNull(lRow("Slownik")), "0", "1")
                        ' Nazwa is not checked for NULL; a NULL name throws, and the row is logged
                        ' and skipped.
                        lPozycjaSlownika.Nazwa = ConvertPBDosToWin1250(lRow("Nazwa"))
                        lPozycjaSlownika.Ulica = ConvertPBDosToWin1250(IIf(IsDBNull(lRow("Ulica")), "", lRow("Ulica")))
                        lPozycjaSlownika.Poczta = ConvertPBDosToWin1250(IIf(IsDBNull(lRow("Poczta")), "", lRow("Poczta")))
                        lPozycjaSlownika.Miejscowosc = ConvertPBDosToWin1250(IIf(IsDBNull(lRow("Miejscowosc")), "", lRow("Miejscowosc")))
                        lPozycjaSlownika.Kraj = IIf(IsDBNull(lRow("Kraj")), "", lRow("Kraj"))
                        lPozycjaSlownika.Nip = IIf(IsDBNull(lRow("Nip")), "", lRow("Nip"))
                        lPozycjaSlownika.Telefon = IIf(IsDBNull(lRow("Telefon")), "", lRow("Telefon"))
                        lPozycjaSlownika.Fax = IIf(IsDBNull(lRow("Fax")), "", lRow("Fax"))
                        lPozycjaSlownika.Email = IIf(IsDBNull(lRow("Email")), "", lRow("Email"))
                        CollPozycjeSlownikow.Add(lPozycjaSlownika)
                    Catch ex As Exception
                        lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "PozycjeSlownikow: " & ex.Message))
                    End Try
                Next lRow

            Case "Lokale"
                CollLokale = New Collection
                For Each lRow In lObjDataTable.Rows
                    Try
                        lLokal = Nothing
                        lLokal = New CBaseImportData.CImportDataLokal
                        ' The unit, id and dictionary are read without NULL checks; the query's
                        ' unit filter makes the unit non-null.
                        lLokal.SymbolEwidencji = lRow("SymbolEwidencji")
                        lLokal.UniId = lRow("UniId")
                        lLokal.UniIdPlatnika = IIf(IsDBNull(lRow("UniIdPlatnika")), "", lRow("UniIdPlatnika"))
                        lLokal.Slownik = lRow("Slownik")
                        ' Joins the 8-character prefix and the premise type with a space, e.g.
                        ' "01020304" and "M" give "01020304 M", so premises of different types
                        ' under one prefix get separate buildings.
                        lLokal.Budynek = lRow("Budynek") & " " & lRow("TypLokalu")
                        lLokal.TypLokalu = IIf(IsDBNull(lRow("TypLokalu")), "Mieszkanie (import)", lRow("TypLokalu"))
                        lLokal.NrLokalu = IIf(IsDBNull(lRow("NrLokalu")), "", lRow("NrLokalu"))
                        lLokal.Udzial = IIf(IsDBNull(lRow("Udzial")), 0, lRow("Udzial"))
                        lLokal.Powierzchnia = IIf(IsDBNull(lRow("Powierzchnia")), 0, lRow("Powierzchnia"))
                        lLokal.PowierzchniaDod = IIf(IsDBNull(lRow("PowierzchniaDod")), 0, lRow("PowierzchniaDod"))
                        lLokal.PowierzchniaDod2 = IIf(IsDBNull(lRow("PowierzchniaDod2")), 0, lRow("PowierzchniaDod2"))
                        lLokal.IloscOsob = IIf(IsDBNull(lRow("IloscOsob")), 0, lRow("IloscOsob"))
                        lLokal.IloscIzb = IIf(IsDBNull(lRow("IloscIzb")), 0, lRow("IloscIzb"))
                        CollLokale.Add(lLokal)
                    Catch ex As Exception
                        lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Lokale: " & ex.Message))
                    End Try
                Next lRow

            Case "ListaSkladnikow"
                CollListaSkladnikow = New Collection
                For Each lRow In lObjDataTable.Rows
                    Try
                        ' The key must have the form built in the Skladniki step (two-digit slot
                        ' number plus type, e.g. "03M") for lookups to match. A duplicate key
                        ' makes Add throw; the first name is kept and the error logged.
                        CollListaSkladnikow.Add(lRow("Nazwa"), lRow("NrSkladnika") & lRow("Rodzaj"))
                    Catch ex As Exception
                        lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "ListaSkladnikow: " & ex.Message))
                    End Try
                Next lRow

            Case "Skladniki"
                CollSkladniki = New Collection
                For Each lRow In lObjDataTable.Rows
                    ' Slots 01 to 20 match the ILOSCnn, CENAnn and JEDNnn columns selected in
                    ' FillCollections.
                    For lNumerSkladnika = 1 To 20
                        Try
                            If Not IsDBNull(lRow("ILOSC" & Format(lNumerSkladnika, "00"))) And
                                Not IsDBNull(lRow("CENA" & Format(lNumerSkladnika, "00"))) And
                                Not IsDBNull(lRow("JEDN" & Format(lNumerSkladnika, "00"))) Then
                                ' A slot with zero quantity or zero price yields no component.
                                If lRow("ILOSC" & Format(lNumerSkladnika, "00")) <> 0 And lRow("CENA" & Format(lNumerSkladnika, "00")) <> 0 Then
                                    lSkladnik = Nothing
                                    lSkladnik = New CBaseImportData.CImportDataSkladnik
                                    lSkladnik.SymbolEwidencji = lRow("SymbolEwidencji")
                                    ' UniId is the premise id, so all components of one premise
                                    ' share it.
                                    lSkladnik.UniId = lRow("UniIdLokalu")
                                    lSkladnik.UniIdLokalu = lRow("UniIdLokalu")
                                    ' The key is the two-digit slot number plus the premise's
                                    ' RODZAJ. A missing key, or a list left Nothing, throws; only
                                    ' this slot is skipped and logged.
                                    lSkladnik.Nazwa = ConvertPBDosToWin1250(CollListaSkladnikow(Format(lNumerSkladnika, "00") & lRow("RODZAJ")))
                                    lSkladnik.Ilosc = lRow("ILOSC" & Format(lNumerSkladnika, "00"))
                                    lSkladnik.Jm = lRow("JEDN" & Format(lNumerSkladnika, "00"))
                                    lSkladnik.Cena = lRow("CENA" & Format(lNumerSkladnika, "00"))
                                    ' Every imported component gets the exempt rate "Zw" at 0
                                    ' percent.
                                    lSkladnik.StawkaVatNazwa = "Zw"
                                    lSkladnik.StawkaVatProcent = 0
                                    CollSkladniki.Add(lSkladnik)
                                End If
                            End If
                        Catch ex As Exception
                            lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Skladniki: " & ex.Message))
                        End Try
                    Next lNumerSkladnika
                Next lRow

            Case "Konta"
                CollKonta = New Collection
                Dim lNrKonta As String = ""
                For Each lRow In lObjDataTable.Rows
                    Try
                        ' The trailing hyphen is removed before anything else, so UniId and the
                        ' three derived values all come from the same stripped number.
                        lNrKonta = RemoveKoncowyMyslnik(lRow("NrKonta"))
                        lKonto = Nothing
                        lKonto = New CBaseImportData.CImportDataKonto
                        lKonto.SymbolEwidencji = mvarJednostka
                        lKonto.UniId = lNrKonta
                        lKonto.NrKonta = RemoveLeadingZeroFromNrKonta(lNrKonta)
                        lKonto.Nr = GetNrFromNrKonta(lNrKonta)
                        lKonto.NrKontaNad = GetNrKontaNadFromNrKonta(lNrKonta)
                        lKonto.Nazwa = ConvertPBDosToWin1250(lRow("Nazwa"))
                        ' Only Rodzaj "R" marks the account as a settlement account.
                        lKonto.Rozrachunkowe = IIf(lRow("Rodzaj") = "R", CApp.YesNo.Yes, CApp.YesNo.No)
                        lKonto.Slownik = ""
                        CollKonta.Add(lKonto)
                    Catch ex As Exception
                        lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Konta: " & ex.Message))
                    End Try
                Next lRow

        End Select

        Return lRet
    End Function
    ''' <summary>
    ''' Removes at most one trailing hyphen: "201-01-" becomes "201-01", "201--" becomes "201-"; an
    ''' empty string comes back unchanged.
    ''' </summary>
    Private Function RemoveKoncowyMyslnik(ByVal lStr As String) As String
        If Right(lStr, 1) = "-" Then
            Return Left(lStr, Len(lStr) - 1)
        Else
            Return lStr
        End If
    End Function
    ''' <summary>
    ''' Deletes any existing file first; if the delete fails, the error message is returned and no
    ''' database is created. Otherwise it creates the MDB and copies the tables, returning the first
    ''' failed copy's result or the last success.
    ''' </summary>
    Private Function ImportOrgDataToTempMdb(ByVal lStrMdbFileName As String) As CRet
        Dim lRet As New CRet
        Dim lDBaseDb As New CDBaseDatabase
        Dim lDaoDb As New CDaoDatabase
        Dim ii As Integer = 0

        If lRet.BResult Then
            If IO.File.Exists(lStrMdbFileName) Then
                Try
                    IO.File.Delete(lStrMdbFileName)
                    lRet = New CRet()
                Catch ex As Exception
                    lRet = New CRet(False, ex.Message)
                End Try
            End If
        End If

        If lRet.BResult Then
            lRet = lDaoDb.CreateMdbDatabase(lStrMdbFileName)
        End If
        If lRet.BResult Then
            lRet = lDBaseDb.Open(ImportDataParams.Path)
            If lRet.BResult Then
                For ii = tbDBaseTables.GetLowerBound(0) To tbDBaseTables.GetUpperBound(0)
                    lRet = lDBaseDb.CopyDbfTableToMdb(tbDBaseTables(ii), tbDBaseTables(ii), lStrMdbFileName)
                    If Not lRet.BResult Then
                        Exit For
                    End If
                Next ii
                ' The dBase connection is closed after the loop whether or not a copy failed.
                lDBaseDb.Close()
            End If
        End If
        lDaoDb = Nothing
        lDBaseDb = Nothing
        Return lRet
    End Function
    ''' <summary>
    ''' Applies the pairs one after another to the running result, in table order, so the order of
    ''' pairs decides the output when one pair's replacement text also appears among the source
    ''' characters.
    ''' </summary>
    Private Function ConvertPBDosToWin1250(ByVal lStr As String) As String
        Dim lRet As String = lStr
        Dim ii As Integer = 0
        For ii = tbCharsDbf.GetLowerBound(0) To tbCharsDbf.GetUpperBound(0)
            lRet = lRet.Replace(tbCharsDbf(ii), tbCharsWin1250(ii))
        Next ii
        Return lRet
    End Function

End Class
