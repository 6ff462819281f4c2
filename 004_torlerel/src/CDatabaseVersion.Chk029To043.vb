' Upgrades the SQL Server schema in numbered steps, 029 to 043, by adding columns, tables,
' indexes, relations and redefined views through the lDbTools helper. Each step checks with
' ExistTable or ExistColumn before changing anything, so running it against a database that
' already has the change does nothing. Each step reports its outcome in a CRet, and that CRet's
' BResult gates the sub-steps that follow. The steps depend on one another. Views rebuilt in 037,
' 041 and 042 select columns that an earlier step or the same step adds. Step 042 replaces the
' V_DOKUMENTY_CZYNSZOWE definition from 037, so the later definition stands only when the steps
' run in ascending order.
Imports System.Data.SqlClient
Imports PvXsdTools

Partial Public Class CDatabaseVersion

#Region "DbVersion"
  ''' <summary>
  ''' Adds NrKonta4 to tbKonta as a 50-character text column when it is missing. The default
  ''' argument is SQL text, so "''" is an empty string literal. When the column already exists
  ''' nothing runs and lR is returned as created.
  ''' </summary>
  Friend Function Chk043DbVersionPlanKontNrKontaKosztow4() As CRet
    Const cnFunName = "Chk043DbVersionPlanKontNrKontaKosztow4"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbKonta"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "NrKonta4") Then
        lR = lDbTools.CreateColumn(lTableName, "NrKonta4", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If
    End If
    '------

    Return lR
  End Function

  ''' <summary>
  ''' Redefines V_DOKUMENTY_CZYNSZOWE so it also exposes tbDokumentyCzynszowe.DataZdarzenia. The
  ''' presence of that column in the view acts as the marker: once AlterView has added it, later
  ''' runs skip the whole rebuild. The select list repeats every column of the step 037 definition,
  ''' so this rebuild drops nothing that step added.
  ''' </summary>
  Friend Function Chk042DbVersionDokumentyCzynszowe_VIEW() As CRet
    Const cnFunName = "Chk042DbVersionDokumentyCzynszowe_VIEW"
    Dim lR As New CRet
    Dim lViewName As String = ""
    Dim lSqlSelect As String = ""
    Dim lSqlFrom As String = ""
    Dim lSqlCommand As CSqlCommand = Nothing


    '-----
    lViewName = "V_DOKUMENTY_CZYNSZOWE"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lViewName, "DataZdarzenia") Then
        lSqlSelect = " SELECT tbDokumentyCzynszowe.Id, tbDokumentyCzynszowe.OwnerId, tbDokumentyCzynszowe.IdOkresu, tbOkresy.RokMiesiac, "
        lSqlSelect &= " tbDokumentyCzynszowe.IdTypuDokumentu, tbTypyDokumentowCzynszowych.Symbol AS SymbolTypuDokumentu, "
        lSqlSelect &= " tbTypyDokumentowCzynszowych.Nazwa AS NazwaTypuDokumentu, tbDokumentyCzynszowe.NrKolejny, "
        lSqlSelect &= " tbDokumentyCzynszowe.DataDokumentu, tbDokumentyCzynszowe.DataZdarzenia, tbDokumentyCzynszowe.NrDokumentu,  "
        lSqlSelect &= " tbDokumentyCzynszowe.Tresc, tbDokumentyCzynszowe.TerminPlatnosci, tbDokumentyCzynszowe.IdSposobuZaplaty,  "
        lSqlSelect &= " tbSposobyZaplaty.Nazwa AS NazwaSposobuZaplaty, tbDokumentyCzynszowe.DataOd, tbDokumentyCzynszowe.DataDo,  "
        lSqlSelect &= " tbDokumentyCzynszowe.IdTekstu, tbDokumentyCzynszowe.Ksiegi, "
        ' Status turns the Ksiegi flag into a letter. Ksiegi = 1 gives 'K'. Zero, any other value,
        ' or NULL falls to ELSE and gives 'B', because a simple CASE never matches NULL.
        lSqlSelect &= " CASE tbDokumentyCzynszowe.Ksiegi"
        lSqlSelect &= " WHEN 1 THEN 'K' ELSE 'B' END AS Status, tbDokumentyCzynszowe.IdLokalu, tbLokale.NrLokalu, "
        lSqlSelect &= " tbLokale.IdTypuLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbLokale.IdBudynku, tbBudynki.Nazwa AS NazwaBudynku, "
        lSqlSelect &= " tbBudynki.Ulica AS UlicaBudynku, tbBudynki.Poczta AS PocztaBudynku, tbBudynki.IdOsiedla, tbOsiedla.Nazwa AS NazwaOsiedla, "
        lSqlSelect &= " tbBudynki.IdNieruchomosci, tbNieruchomosci.Nazwa AS NazwaNieruchomosci, tbDokumentyCzynszowe.IdPlatnika, "
        lSqlSelect &= " tbPlatnicy.Nazwa AS NazwaPlatnika, tbPlatnicy.Miejscowosc AS MiejscowoscPlatnika, tbPlatnicy.Ulica AS UlicaPlatnika, "
        lSqlSelect &= " tbPlatnicy.Poczta AS PocztaPlatnika, tbPlatnicy.Nip AS NipPlatnika, tbPlatnicy.EmailSendOplaty AS EmailSendOplatyPlatnik, "
        lSqlSelect &= " tbDokumentyCzynszowe.IdWlasciciela, tbWlasciciele.Nazwa AS NazwaWlasciciela, tbWlasciciele.Miejscowosc AS MiejscowoscWlasciciela, "
        lSqlSelect &= " tbWlasciciele.Ulica AS UlicaWlasciciela, tbWlasciciele.Poczta AS PocztaWlasciciela, tbWlasciciele.Nip AS NipWlasciciela, "
        lSqlSelect &= " tbWlasciciele.EmailSendOplaty AS EmailSendOplatyWlasciciel, tbDokumentyCzynszowe.WrNetto, tbDokumentyCzynszowe.WrVat, "
        lSqlSelect &= " tbDokumentyCzynszowe.WrBrutto, tbDokumentyCzynszowe.VatOd, tbLokale.Powierzchnia, tbLokale.PowierzchniaDod,  tbLokale.PowierzchniaDod2"
        ' Every join except the payment-method one is INNER. A document appears only when its
        ' type, unit, unit type, building, estate, property, payer, owner and period rows all
        ' match. A document with no IdSposobuZaplaty still appears, with NazwaSposobuZaplaty NULL.
        lSqlFrom = " FROM  tbDokumentyCzynszowe INNER JOIN "
        lSqlFrom &= " tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id INNER JOIN "
        lSqlFrom &= " tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id INNER JOIN "
        lSqlFrom &= " tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id INNER JOIN "
        lSqlFrom &= " tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN "
        lSqlFrom &= " tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN "
        lSqlFrom &= " tbNieruchomosci ON tbBudynki.IdNieruchomosci = tbNieruchomosci.Id INNER JOIN "
        ' tbPozycjeSlownikow is joined twice, under the aliases tbPlatnicy and tbWlasciciele. One
        ' join goes through IdPlatnika and the other through IdWlasciciela, so payer and owner
        ' fields can come from different rows of the same table.
        lSqlFrom &= " tbPozycjeSlownikow AS tbPlatnicy ON tbDokumentyCzynszowe.IdPlatnika = tbPlatnicy.Id INNER JOIN "
        lSqlFrom &= " tbPozycjeSlownikow AS tbWlasciciele ON tbDokumentyCzynszowe.IdWlasciciela = tbWlasciciele.Id INNER JOIN "
        lSqlFrom &= " tbOkresy ON tbDokumentyCzynszowe.IdOkresu = tbOkresy.Id LEFT OUTER JOIN "
        lSqlFrom &= " tbSposobyZaplaty ON tbDokumentyCzynszowe.IdSposobuZaplaty = tbSposobyZaplaty.Id "
        ' The empty third argument leaves nothing after the FROM clause. The V_ZASOBY rebuild in
        ' step 037 passes its ORDER BY in that slot.
        lSqlCommand = New CSqlCommand(lSqlSelect, lSqlFrom, "")
        lR = lDbTools.AlterView(lViewName, lSqlCommand)
      End If
    End If
    '-----

    Return lR
  End Function

  ''' <summary>
  ''' Adds the OpisDod text column to tbSkladniki, then rebuilds V_DOKUMENTY_CZYNSZOWE_POZYCJE to
  ''' expose it. The column must come first because the view selects tbSkladniki.OpisDod, and SQL
  ''' Server rejects a view that names a column the table lacks. The BResult check before the view
  ''' stops a failed column step from reaching AlterView.
  ''' </summary>
  Friend Function Chk041DbVersionSkladnikOpisDod() As CRet
    Const cnFunName = "Chk041DbVersionSkladnikOpisDod"
    Dim lR As New CRet
    Dim lTableName As String = ""
    Dim lViewName As String = ""
    Dim lSqlSelect As String = ""
    Dim lSqlFrom As String = ""
    Dim lSqlCommand As CSqlCommand = Nothing

    '------
    lTableName = "tbSkladniki"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "OpisDod") Then
        lR = lDbTools.CreateColumn(lTableName, "OpisDod", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
      End If
    End If
    '------
    lViewName = "V_DOKUMENTY_CZYNSZOWE_POZYCJE"
    If lR.BResult Then
      ' The view check is separate from the table check. A database where the table column already
      ' exists but the view predates it still gets the new definition.
      If Not lDbTools.ExistColumn(lViewName, "OpisDod") Then
        lSqlSelect = "SELECT tbPozycjeDokumentowCzynszowych.Id, tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego, "
        lSqlSelect &= " tbPozycjeDokumentowCzynszowych.IdSkladnika, tbSkladniki.Sort AS SortSkladnika, tbSkladniki.Nazwa AS NazwaSkladnika, "
        lSqlSelect &= " tbSkladniki.Pkwiu, tbSkladniki.IdZestawuSkladnikow, tbZestawySkladnikow.Nazwa AS NazwaZestawuSkladnikow, "
        lSqlSelect &= " tbZestawySkladnikow.Sort AS SortZestawuSkladnikow, tbPozycjeDokumentowCzynszowych.Ilosc, "
        lSqlSelect &= " tbPozycjeDokumentowCzynszowych.IdJm, tbJm.Nazwa AS NazwaJm, tbPozycjeDokumentowCzynszowych.CenaNetto, "
        lSqlSelect &= " tbPozycjeDokumentowCzynszowych.CenaBrutto, tbPozycjeDokumentowCzynszowych.IdStawkiVat, "
        lSqlSelect &= " tbStawkiVat.Nazwa AS NazwaStawkiVat, tbStawkiVat.Stawka, tbPozycjeDokumentowCzynszowych.WrNetto, "
        lSqlSelect &= " tbPozycjeDokumentowCzynszowych.WrVat, tbPozycjeDokumentowCzynszowych.WrBrutto, tbSkladniki.OpisDod, tbDokumentyCzynszowe.OwnerId, "
        lSqlSelect &= " tbDokumentyCzynszowe.IdOkresu, tbOkresy.RokMiesiac, tbDokumentyCzynszowe.IdTypuDokumentu, "
        lSqlSelect &= " tbDokumentyCzynszowe.IdLokalu, tbDokumentyCzynszowe.IdPlatnika, tbDokumentyCzynszowe.IdWlasciciela, "
        lSqlSelect &= " tbDokumentyCzynszowe.DataDokumentu, tbDokumentyCzynszowe.Ksiegi, tbLokale.IdBudynku, tbLokale.IdTypuLokalu, "
        lSqlSelect &= " tbBudynki.IdOsiedla, tbBudynki.IdNieruchomosci "
        ' The position tables form a nested join: positions with their component, component set,
        ' unit of measure and VAT rate are joined first. That whole group is then LEFT OUTER
        ' JOINed to the document by the ON clause at the end. A document with no positions still
        ' yields one row, with the position columns such as Id, Ilosc and WrNetto NULL. A position
        ' whose component or VAT rate has no match drops out of the group.
        lSqlFrom = "FROM  tbOkresy INNER JOIN tbDokumentyCzynszowe ON tbOkresy.Id = tbDokumentyCzynszowe.IdOkresu INNER JOIN "
        lSqlFrom &= " tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id INNER JOIN "
        lSqlFrom &= " tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id LEFT OUTER JOIN "
        lSqlFrom &= " tbPozycjeDokumentowCzynszowych INNER JOIN "
        lSqlFrom &= " tbSkladniki ON tbPozycjeDokumentowCzynszowych.IdSkladnika = tbSkladniki.Id INNER JOIN "
        lSqlFrom &= " tbZestawySkladnikow ON tbSkladniki.IdZestawuSkladnikow = tbZestawySkladnikow.Id INNER JOIN "
        lSqlFrom &= " tbJm ON tbPozycjeDokumentowCzynszowych.IdJm = tbJm.Id INNER JOIN "
        lSqlFrom &= " tbStawkiVat ON tbPozycjeDokumentowCzynszowych.IdStawkiVat = tbStawkiVat.Id ON "
        lSqlFrom &= "  tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego   "
        lSqlCommand = New CSqlCommand(lSqlSelect, lSqlFrom, "")
        lR = lDbTools.AlterView(lViewName, lSqlCommand)
      End If
    End If
    '------
    Return lR
  End Function

  ''' <summary>
  ''' Adds WrPlan to tbRemontyBudynkow as a money column with default 0. The two size arguments are
  ''' 0 because money has a fixed size.
  ''' </summary>
  Friend Function Chk040DbVersionRemonty() As CRet
    Const cnFunName = "Chk040DbVersionRemonty"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbRemontyBudynkow"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "WrPlan") Then
        lR = lDbTools.CreateColumn(lTableName, "WrPlan", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
      End If
    End If
    '------

    Return lR
  End Function

  ''' <summary>
  ''' Adds the per-user SMTP settings to tbUsers, each behind its own existence check, so a partly
  ''' upgraded table gets only the columns it lacks. These creations are not gated on lR.BResult one
  ''' by one. Each assignment overwrites lR, so the returned value comes from the last CreateColumn
  ''' that ran, or is the initial CRet when none ran.
  ''' </summary>
  Friend Function Chk039UserSmtpConfig() As CRet
    Const cnFunName = "Chk039UserSmtpConfig"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbUsers"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "SmtpUserEmail") Then
        lR = lDbTools.CreateColumn(lTableName, "SmtpUserEmail", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If
      If Not lDbTools.ExistColumn(lTableName, "SmtpUserName") Then
        lR = lDbTools.CreateColumn(lTableName, "SmtpUserName", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If
      If Not lDbTools.ExistColumn(lTableName, "SmtpPassword") Then
        lR = lDbTools.CreateColumn(lTableName, "SmtpPassword", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If
      If Not lDbTools.ExistColumn(lTableName, "SmtpHost") Then
        lR = lDbTools.CreateColumn(lTableName, "SmtpHost", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If
      If Not lDbTools.ExistColumn(lTableName, "SmtpBCCEmail") Then
        lR = lDbTools.CreateColumn(lTableName, "SmtpBCCEmail", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If

      ' Numeric defaults are passed unquoted. SmtpPort starts at 25, the standard SMTP port.
      ' SmtpAuthentication and SmtpAutoStopka start at 1.
      If Not lDbTools.ExistColumn(lTableName, "SmtpPort") Then
        lR = lDbTools.CreateColumn(lTableName, "SmtpPort", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "25")
      End If
      If Not lDbTools.ExistColumn(lTableName, "SmtpAuthentication") Then
        lR = lDbTools.CreateColumn(lTableName, "SmtpAuthentication", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "1")
      End If
      If Not lDbTools.ExistColumn(lTableName, "SmtpAutoStopka") Then
        lR = lDbTools.CreateColumn(lTableName, "SmtpAutoStopka", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "1")
      End If
    End If
    '------

    Return lR
  End Function

  ''' <summary>
  ''' Adds three 20-character label columns to tbGlobalConfig, each with a quoted text default. The
  ''' longest default, 'Pow. dod. 2', is 11 characters and fits. As in step 039, each creation
  ''' overwrites lR with no BResult check between them.
  ''' </summary>
  Friend Function Chk038DbVersionNazwyPowierzchni() As CRet
    Const cnFunName = "Chk038DbVersionNazwyPowierzchni"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbGlobalConfig"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "NazwaPowierzchni") Then
        lR = lDbTools.CreateColumn(lTableName, "NazwaPowierzchni", CSqlDatabaseTools.eFieldType.varchar, 20, 0, False, "'Pow. lok.'")
      End If
      If Not lDbTools.ExistColumn(lTableName, "NazwaPowierzchniDod") Then
        lR = lDbTools.CreateColumn(lTableName, "NazwaPowierzchniDod", CSqlDatabaseTools.eFieldType.varchar, 20, 0, False, "'Pow. dod.'")
      End If
      If Not lDbTools.ExistColumn(lTableName, "NazwaPowierzchniDod2") Then
        lR = lDbTools.CreateColumn(lTableName, "NazwaPowierzchniDod2", CSqlDatabaseTools.eFieldType.varchar, 20, 0, False, "'Pow. dod. 2'")
      End If
    End If
    '------

    Return lR
  End Function

  ''' <summary>
  ''' Runs four changes in order: a payment title column on tbRachunkiBankowe, bank and e-mail
  ''' columns on tbPozycjeSlownikow, then rebuilds of V_ZASOBY and V_DOKUMENTY_CZYNSZOWE. The
  ''' rebuilds come last because V_DOKUMENTY_CZYNSZOWE selects EmailSendOplaty from
  ''' tbPozycjeSlownikow. V_ZASOBY selects tbLokale.PowierzchniaDod2, which step 036 creates.
  ''' </summary>
  Friend Function Chk037PowierzchniaDod2_PozycjeSlownikow_Bank_Email() As CRet
    Const cnFunName = "Chk037PowierzchniaDod2_PozycjeSlownikow_Bank_Email"
    Dim lR As New CRet
    Dim lTableName As String = ""
    Dim lViewName As String = ""
    Dim lSqlSelect As String = ""
    Dim lSqlFrom As String = ""
    Dim lSqlWhere As String = ""
    Dim lSqlCommand As CSqlCommand = Nothing

    '-----

    lTableName = "tbRachunkiBankowe"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "TytulWplaty") Then
        lR = lDbTools.CreateColumn(lTableName, "TytulWplaty", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
      End If
    End If

    '------
    lTableName = "tbPozycjeSlownikow"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "BankNazwa") Then
        lR = lDbTools.CreateColumn(lTableName, "BankNazwa", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
      End If
      If Not lDbTools.ExistColumn(lTableName, "BankUlica") Then
        lR = lDbTools.CreateColumn(lTableName, "BankUlica", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
      End If
      If Not lDbTools.ExistColumn(lTableName, "BankPoczta") Then
        lR = lDbTools.CreateColumn(lTableName, "BankPoczta", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")
      End If
      If Not lDbTools.ExistColumn(lTableName, "BankSendInfo") Then
        ' BankSendInfo and EmailSendOplaty are smallint columns with default 0, so every
        ' dictionary row that exists before this step starts at 0 in both.
        lR = lDbTools.CreateColumn(lTableName, "BankSendInfo", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If
      If Not lDbTools.ExistColumn(lTableName, "EmailSendOplaty") Then
        lR = lDbTools.CreateColumn(lTableName, "EmailSendOplaty", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If
    End If
    '------
    lViewName = "V_ZASOBY"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lViewName, "PowierzchniaDod2") Then
        ' TOP (100) PERCENT is needed because SQL Server accepts ORDER BY inside a view definition
        ' only together with TOP. It does not guarantee that queries on the view return rows in
        ' that order.
        lSqlSelect = "SELECT TOP (100) PERCENT tbBudynki.IdOsiedla, tbOsiedla.Sort AS SortOsiedla, tbOsiedla.Nazwa AS NazwaOsiedla, "
        lSqlSelect &= "tbLokale.IdBudynku, tbBudynki.Sort AS SortBudynku, tbBudynki.Nazwa AS NazwaBudynku, tbBudynki.IdNieruchomosci, "
        lSqlSelect &= "tbNieruchomosci.Sort AS SortNieruchomosci, tbNieruchomosci.Nazwa AS NazwaNieruchomosci, tbLokale.Id AS IdLokalu,"
        lSqlSelect &= "tbLokale.Sort AS SortLokalu, tbLokale.IdTypuLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbLokale.NrLokalu,"
        lSqlSelect &= "tbLokale.Powierzchnia, tbLokale.PowierzchniaDod, tbLokale.IloscOsob, tbLokale.IloscIzb, tbLokale.Udzial,"
        lSqlSelect &= "tbLokale.IdTypuDokumentuCzynszowego, tbTypyDokumentowCzynszowych.Nazwa AS NazwaTypuDokumentuCzynszowego, tbLokale.Cecha, tbLokale.PowierzchniaDod2"
        lSqlFrom = "FROM  tbLokale INNER JOIN  tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN  tbNieruchomosci ON "
        lSqlFrom &= "tbBudynki.IdNieruchomosci = tbNieruchomosci.Id INNER JOIN  tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN  "
        ' The LEFT OUTER JOIN keeps units whose IdTypuDokumentuCzynszowego is NULL and gives them
        ' a NULL NazwaTypuDokumentuCzynszowego. The other joins are INNER, so a unit missing its
        ' building, property, estate or unit type is left out.
        lSqlFrom &= "tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id LEFT OUTER JOIN  tbTypyDokumentowCzynszowych ON "
        lSqlFrom &= "tbLokale.IdTypuDokumentuCzynszowego = tbTypyDokumentowCzynszowych.Id   "
        ' The ORDER BY clause travels in the third CSqlCommand argument, the slot the other
        ' rebuilds in this region leave empty.
        lSqlWhere = " ORDER BY SortOsiedla, SortBudynku, SortLokalu, tbLokale.NrLokalu "
        lSqlCommand = New CSqlCommand(lSqlSelect, lSqlFrom, lSqlWhere)
        lR = lDbTools.AlterView(lViewName, lSqlCommand)
      End If
    End If

    lViewName = "V_DOKUMENTY_CZYNSZOWE"
    If lR.BResult Then
      ' Or, unlike OrElse, evaluates both ExistColumn calls, and the view is rebuilt when either
      ' column is missing. After step 042 has run, both columns are present, so rerunning this
      ' step does not replace the later definition that adds DataZdarzenia.
      If Not lDbTools.ExistColumn(lViewName, "PowierzchniaDod2") Or Not lDbTools.ExistColumn(lViewName, "EmailSendOplatyPlatnik") Then
        lSqlSelect = "SELECT tbDokumentyCzynszowe.Id, tbDokumentyCzynszowe.OwnerId, tbDokumentyCzynszowe.IdOkresu, tbOkresy.RokMiesiac, "
        lSqlSelect &= "tbDokumentyCzynszowe.IdTypuDokumentu, tbTypyDokumentowCzynszowych.Symbol AS SymbolTypuDokumentu, "
        lSqlSelect &= "tbTypyDokumentowCzynszowych.Nazwa AS NazwaTypuDokumentu, tbDokumentyCzynszowe.NrKolejny, "
        lSqlSelect &= "tbDokumentyCzynszowe.DataDokumentu, tbDokumentyCzynszowe.NrDokumentu, tbDokumentyCzynszowe.Tresc, "
        lSqlSelect &= "tbDokumentyCzynszowe.TerminPlatnosci, tbDokumentyCzynszowe.IdSposobuZaplaty, "
        lSqlSelect &= "tbSposobyZaplaty.Nazwa AS NazwaSposobuZaplaty, tbDokumentyCzynszowe.DataOd, tbDokumentyCzynszowe.DataDo, "
        lSqlSelect &= "tbDokumentyCzynszowe.IdTekstu, tbDokumentyCzynszowe.Ksiegi, "
        lSqlSelect &= "CASE tbDokumentyCzynszowe.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, tbDokumentyCzynszowe.IdLokalu, "
        lSqlSelect &= "tbLokale.NrLokalu, tbLokale.IdTypuLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbLokale.IdBudynku, "
        lSqlSelect &= "tbBudynki.Nazwa AS NazwaBudynku, tbBudynki.Ulica AS UlicaBudynku, tbBudynki.Poczta AS PocztaBudynku, "
        lSqlSelect &= "tbBudynki.IdOsiedla, tbOsiedla.Nazwa AS NazwaOsiedla, tbBudynki.IdNieruchomosci, "
        lSqlSelect &= "tbNieruchomosci.Nazwa AS NazwaNieruchomosci, tbDokumentyCzynszowe.IdPlatnika, "
        lSqlSelect &= "tbPlatnicy.Nazwa AS NazwaPlatnika, tbPlatnicy.Miejscowosc AS MiejscowoscPlatnika, tbPlatnicy.Ulica AS UlicaPlatnika, "
        lSqlSelect &= "tbPlatnicy.Poczta AS PocztaPlatnika, tbPlatnicy.Nip AS NipPlatnika, tbPlatnicy.EmailSendOplaty AS EmailSendOplatyPlatnik, "
        lSqlSelect &= "tbDokumentyCzynszowe.IdWlasciciela, "
        lSqlSelect &= "tbWlasciciele.Nazwa AS NazwaWlasciciela, tbWlasciciele.Miejscowosc AS MiejscowoscWlasciciela, "
        lSqlSelect &= "tbWlasciciele.Ulica AS UlicaWlasciciela, tbWlasciciele.Poczta AS PocztaWlasciciela, "
        lSqlSelect &= "tbWlasciciele.Nip AS NipWlasciciela, tbWlasciciele.EmailSendOplaty AS EmailSendOplatyWlasciciel, "
        lSqlSelect &= "tbDokumentyCzynszowe.WrNetto, tbDokumentyCzynszowe.WrVat, tbDokumentyCzynszowe.WrBrutto, "
        lSqlSelect &= "tbDokumentyCzynszowe.VatOd, tbLokale.Powierzchnia, tbLokale.PowierzchniaDod, tbLokale.PowierzchniaDod2"
        lSqlFrom = " FROM  tbDokumentyCzynszowe INNER JOIN "
        lSqlFrom &= " tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id INNER JOIN "
        lSqlFrom &= " tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id INNER JOIN "
        lSqlFrom &= " tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id INNER JOIN "
        lSqlFrom &= " tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN "
        lSqlFrom &= " tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN "
        lSqlFrom &= " tbNieruchomosci ON tbBudynki.IdNieruchomosci = tbNieruchomosci.Id INNER JOIN "
        lSqlFrom &= " tbPozycjeSlownikow AS tbPlatnicy ON tbDokumentyCzynszowe.IdPlatnika = tbPlatnicy.Id INNER JOIN "
        lSqlFrom &= " tbPozycjeSlownikow AS tbWlasciciele ON tbDokumentyCzynszowe.IdWlasciciela = tbWlasciciele.Id INNER JOIN "
        lSqlFrom &= " tbOkresy ON tbDokumentyCzynszowe.IdOkresu = tbOkresy.Id LEFT OUTER JOIN "
        lSqlFrom &= " tbSposobyZaplaty ON tbDokumentyCzynszowe.IdSposobuZaplaty = tbSposobyZaplaty.Id   "
        lSqlCommand = New CSqlCommand(lSqlSelect, lSqlFrom, "")
        lR = lDbTools.AlterView(lViewName, lSqlCommand)
      End If
    End If
    '-----

    Return lR
  End Function

  ''' <summary>
  ''' Adds PowierzchniaDod2 to tbLokale as a decimal with precision 19 and scale 4. Existing units
  ''' start at 0. V_ZASOBY and V_DOKUMENTY_CZYNSZOWE in step 037 select this column, so those
  ''' rebuilds need it in place first.
  ''' </summary>
  Friend Function Chk036LokalPowierzchniaDod2() As CRet
    Const cnFunName = "Chk036LokalPowierzchniaDod2"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbLokale"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "PowierzchniaDod2") Then
        lR = lDbTools.CreateColumn(lTableName, "PowierzchniaDod2", CSqlDatabaseTools.eFieldType.decimal, 19, 4, False, "0")
      End If
    End If

    '------

    Return lR
  End Function

  ''' <summary>
  ''' Adds Typ (smallint, default 1) to tbWzorceKs and Kwota (money, default 0) to
  ''' tbZapisyWzorcowKs. The second table is reached only when the first step left lR.BResult true.
  ''' </summary>
  Friend Function Chk035WzorceKsKwota() As CRet
    Const cnFunName = "Chk035WzorceKsKwota"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbWzorceKs"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "Typ") Then
        lR = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
      End If
    End If
    If lR.BResult Then
      lTableName = "tbZapisyWzorcowKs"
      If Not lDbTools.ExistColumn(lTableName, "Kwota") Then
        lR = lDbTools.CreateColumn(lTableName, "Kwota", CSqlDatabaseTools.eFieldType.money, 0, 0, False, "0")
      End If
    End If

    '------

    Return lR
  End Function

  ''' <summary>
  ''' Adds NaliczajOplaty to tbLokale and fills in missing unit document types where it can. It then
  ''' adds a per-component document type to tbSkladnikiDlaLokalu, copies it from the owning unit,
  ''' links it to tbTypyDokumentowCzynszowych and makes it mandatory.
  ''' </summary>
  Friend Function Chk034SkladnikiDlaLokaliTypDokumentuNaliczenia() As CRet
    Const cnFunName = "Chk034SkladnikiDlaLokaliTypDokumentuNaliczenia"
    Dim lR As New CRet
    Dim lTableName As String = ""
    Dim lIdTypu As Object = Nothing

    '------
    If lR.BResult Then
      lTableName = "tbLokale"
      If Not lDbTools.ExistColumn(lTableName, "NaliczajOplaty") Then
        lR = lDbTools.CreateColumn(lTableName, "NaliczajOplaty", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "1")
        ' The flag is derived before any type is filled in, so it records which units had no
        ' document type. For units with types 3, NULL and 3 the flags become 1, 0 and 1. This
        ' UPDATE's result replaces the CreateColumn result in lR.
        lR = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET NaliczajOplaty = CASE WHEN IdTypuDokumentuCzynszowego IS NULL THEN 0 ELSE 1 END")
        ' Takes the type id of some unit that has one. The query has no ORDER BY, so when units
        ' carry different types, which id is used is not fixed.
        lIdTypu = lDbTools.ExecuteScalar("SELECT IdTypuDokumentuCzynszowego FROM tbLokale WHERE (NOT (IdTypuDokumentuCzynszowego IS NULL))")
        ' When the query gives Nothing or an id of 0 or less, the NULL types stay as they are.
        ' Otherwise, in the example above, the middle unit gets type 3 while keeping
        ' NaliczajOplaty = 0.
        If Not IsNothing(lIdTypu) Then
          If CInt(lIdTypu) > 0 Then
            lR = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET IdTypuDokumentuCzynszowego = " & CInt(lIdTypu) & " WHERE (IdTypuDokumentuCzynszowego IS NULL)")
          End If
        End If
      End If
    End If
    '------
    lTableName = "tbSkladnikiDlaLokalu"
    If lR.BResult Then
      ' InnyTypDokumentuCzynszowego starts at 0 for every existing component row.
      If Not lDbTools.ExistColumn(lTableName, "InnyTypDokumentuCzynszowego") Then
        lR = lDbTools.CreateColumn(lTableName, "InnyTypDokumentuCzynszowego", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If
      If Not lDbTools.ExistColumn(lTableName, "IdTypuDokumentuCzynszowego") Then
        ' The column starts nullable and without a default because existing rows have no value
        ' yet. The UPDATE then copies each row's type from its unit through IdLokalu.
        lR = lDbTools.CreateColumn(lTableName, "IdTypuDokumentuCzynszowego", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
        If lR.BResult Then
          lR = lDbTools.ExecuteSqlCommand("UPDATE tbSkladnikiDlaLokalu SET IdTypuDokumentuCzynszowego = tbLokale.IdTypuDokumentuCzynszowego " & _
                                          "FROM tbSkladnikiDlaLokalu INNER JOIN tbLokale ON tbSkladnikiDlaLokalu.IdLokalu = tbLokale.Id")
          lR = lDbTools.CreateRelation(lTableName, "IdTypuDokumentuCzynszowego", "tbTypyDokumentowCzynszowych", "Id", "")
          ' SQL Server refuses to make a column NOT NULL while any row still holds NULL. That can
          ' happen when a component's unit had no type and the earlier fill found none. This call
          ' overwrites the CreateRelation result in lR.
          lR = lDbTools.ExecuteSqlCommand("ALTER TABLE tbSkladnikiDlaLokalu ALTER COLUMN IdTypuDokumentuCzynszowego [int] NOT NULL")
        End If
      End If
    End If
    '------


    Return lR
  End Function

  ''' <summary>
  ''' Adds TypPozycji to tbPozycjeDokumentowCzynszowych with default 0, so every position that
  ''' exists before this step gets the value 0.
  ''' </summary>
  Friend Function Chk033KorektyVatDokumentowCzynszowych() As CRet
    Const cnFunName = "Chk033KorektyVatDokumentowCzynszowych"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbPozycjeDokumentowCzynszowych"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "TypPozycji") Then
        lR = lDbTools.CreateColumn(lTableName, "TypPozycji", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
      End If
    End If
    '------

    Return lR
  End Function

  ''' <summary>
  ''' Creates tbAppEvents through CreatePVTable when it is missing, then adds each event column
  ''' separately behind its own lR.BResult check. A failure stops the remaining columns, and a rerun
  ''' on a partly built table adds only what is absent.
  ''' </summary>
  Friend Function Chk032AppEvents() As CRet
    Const cnFunName = "Chk032AppEvents"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbAppEvents"
    If lR.BResult Then
      If Not lDbTools.ExistTable(lTableName) Then
        lR = lDbTools.CreatePVTable(lTableName)
      End If
      If lR.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "UserDate") Then
          lR = lDbTools.CreateColumn(lTableName, "UserDate", CSqlDatabaseTools.eFieldType.varchar, 8, 0, False, "''")
          ' The index is built in the same branch as UserDate, so only the run that adds the
          ' column creates it. Its result replaces the CreateColumn result in lR.
          lR = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UserDate", "UserDate", False)
        End If
      End If
      If lR.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "UserName") Then
          lR = lDbTools.CreateColumn(lTableName, "UserName", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
        End If
      End If
      If lR.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "UserType") Then
          lR = lDbTools.CreateColumn(lTableName, "UserType", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "0")
        End If
      End If
      If lR.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "ComputerName") Then
          lR = lDbTools.CreateColumn(lTableName, "ComputerName", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
        End If
      End If
      If lR.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "Type") Then
          lR = lDbTools.CreateColumn(lTableName, "Type", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        End If
      End If
      If lR.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "Priority") Then
          lR = lDbTools.CreateColumn(lTableName, "Priority", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        End If
      End If
      If lR.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "Description") Then
          lR = lDbTools.CreateColumn(lTableName, "Description", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
        End If
      End If
    End If

    '------
    Return lR
  End Function

  ''' <summary>
  ''' Adds the DbVersion text column (50 characters, empty default) to tbGlobalConfig. This step
  ''' only creates the column and writes no value into it.
  ''' </summary>
  Friend Function Chk031DbVersion() As CRet
    Const cnFunName = "Chk031DbVersion"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbGlobalConfig"
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "DbVersion") Then
        lR = lDbTools.CreateColumn(lTableName, "DbVersion", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      End If
    End If
    '------

    Return lR
  End Function

  ''' <summary>
  ''' Creates tbDokumentyZewnetrzne with its UniId and parent columns. It then gives tbOsiedla,
  ''' tbNieruchomosci, tbBudynki, tbLokale and tbPozycjeSlownikow a UniId column seeded from Id. The
  ''' table creation at the start is not gated on lR.BResult, but every later block is.
  ''' </summary>
  Friend Function Chk030DokumentyZewnetrzne() As CRet
    Const cnFunName = "Chk030DokumentyZewnetrzne"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbDokumentyZewnetrzne"
    If Not lDbTools.ExistTable(lTableName) Then
      lR = lDbTools.CreatePVTableDbItemSort(lTableName)
    End If
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "UniId") Then
        lR = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        ' The index follows the column in the same branch, so it exists only if this run added
        ' UniId. Its result overwrites the CreateColumn result in lR.
        lR = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
      End If
    End If
    If lR.BResult Then
      ' ParentUniId, ParentType and Kontekst each start at 0 for rows that already exist.
      If Not lDbTools.ExistColumn(lTableName, "ParentUniId") Then
        lR = lDbTools.CreateColumn(lTableName, "ParentUniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      End If
    End If
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "ParentType") Then
        lR = lDbTools.CreateColumn(lTableName, "ParentType", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      End If
    End If
    If lR.BResult Then
      If Not lDbTools.ExistColumn(lTableName, "Kontekst") Then
        lR = lDbTools.CreateColumn(lTableName, "Kontekst", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
      End If
    End If
    If lR.BResult Then
      lTableName = "tbOsiedla"
      If Not lDbTools.ExistColumn(lTableName, "UniId") Then
        lR = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        ' UniId is added with default 0 and set to each row's Id before the index is built. The
        ' index therefore covers the copied values rather than a column of zeros: rows with Id 1,
        ' 2 and 7 get UniId 1, 2 and 7. The same three calls repeat for the next four tables.
        lR = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET UniId = Id")
        lR = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
      End If
    End If
    If lR.BResult Then
      lTableName = "tbNieruchomosci"
      If Not lDbTools.ExistColumn(lTableName, "UniId") Then
        lR = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        lR = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET UniId = Id")
        lR = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
      End If
    End If
    If lR.BResult Then
      lTableName = "tbBudynki"
      If Not lDbTools.ExistColumn(lTableName, "UniId") Then
        lR = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        lR = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET UniId = Id")
        lR = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
      End If
    End If
    If lR.BResult Then
      lTableName = "tbLokale"
      If Not lDbTools.ExistColumn(lTableName, "UniId") Then
        lR = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        lR = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET UniId = Id")
        lR = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
      End If
    End If
    If lR.BResult Then
      lTableName = "tbPozycjeSlownikow"
      If Not lDbTools.ExistColumn(lTableName, "UniId") Then
        lR = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")
        lR = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET UniId = Id")
        lR = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
      End If
    End If

    '------

    Return lR
  End Function

  ''' <summary>
  ''' Adds to tbRachunkiBankowe a nullable IdRejestruDokumentow linked to tbRejestryDokumentow.Id,
  ''' and an NrKontaKoszty text column with an empty default. The outer and first inner lR.BResult
  ''' checks test the same value.
  ''' </summary>
  Friend Function Chk029RachunkiBankoweRejestrDokumentowNrKontaKoszty() As CRet
    Const cnFunName = "Chk029RachunkiBankoweRejestrDokumentowNrKontaKoszty"
    Dim lR As New CRet
    Dim lTableName As String = ""

    '------
    lTableName = "tbRachunkiBankowe"
    If lR.BResult Then
      If lR.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "IdRejestruDokumentow") Then
          ' The column is created nullable and without a default, so existing accounts stay
          ' without a register. The relation is added only on the run that creates the column, and
          ' its result replaces the CreateColumn result in lR.
          lR = lDbTools.CreateColumn(lTableName, "IdRejestruDokumentow", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
          lR = lDbTools.CreateRelation(lTableName, "IdRejestruDokumentow", "tbRejestryDokumentow", "Id", "")
        End If
      End If
      If lR.BResult Then
        If Not lDbTools.ExistColumn(lTableName, "NrKontaKoszty") Then
          lR = lDbTools.CreateColumn(lTableName, "NrKontaKoszty", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
        End If
      End If
    End If

    '------

    Return lR
  End Function

#End Region

End Class
