' Defines Crystal Reports report classes derived from CBaseReport, each describing its data as
' named CReportTable queries plus formula fields. PrepareReportTables builds a CSqlCommand per
' table, registers it in Tables, and adds formula fields, ending with the NaglowekStopka, Tytul
' and Kryteria groups. Tytul and Kryteria supply per-report title and criteria text, and every
' class answers True to IsDataSetReport. Several classes override GetDataSet to start from
' MyBase.GetDataSet and append a table built in code, either from a cost pattern object or from
' meter readings looked up per meter id. Constructor arguments are only stored in fields and read
' later, so they must still be valid when the report is prepared.
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Report over a CWzorzecKosztow whose rows come from the pattern's Pozycje in memory rather than
''' from SQL; the only query registered is a placeholder table.
''' </summary>
Public Class CReportWzorzecKosztow
  Inherits CBaseReport
  ''' <summary>
  ''' Set once by the constructor and read by Tytul and GetDataSet, which dereference it without a
  ''' check, so it must not be Nothing when the report is built.
  ''' </summary>
  Private mvarWzorzecKosztow As CWzorzecKosztow

  Friend Sub New(lObjWzorzecKosztow As CWzorzecKosztow)
    MyBase.New("WzorzecKosztow")
    mvarWzorzecKosztow = lObjWzorzecKosztow
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjSqlCommand As New CSqlCommand
    Dim lObjReportTable As CReportTable
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbAny")
    ' The tbAny query only returns tbJm ids and carries no pattern data; the pattern rows are
    ' added later by GetDataSet.
    lObjSqlCommand.Command = "SELECT tbJm.Id "
    lObjSqlCommand.From = "FROM tbJm "
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)
    '-----------------------------------------------------------------------------------------------
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      ' The loop returns on its first pass, so the title is the account Nazwa of the first
      ' position only; with positions for accounts A then B the title is A's Nazwa, and an empty
      ' Pozycje falls through to "".
      For Each lObjPozycja As CPozycjaWzorcaKosztow In mvarWzorzecKosztow.Pozycje
        Return lObjPozycja.Konto.Nazwa
      Next
      Return ""
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      ' Assigning to the property name sets its return value, so this report's criteria are
      ' Nothing.
      Kryteria = Nothing
    End Get
  End Property

  Public Overrides Function GetDataSet() As DataSet
    ' Takes the data set the base class builds and appends one table, tbWzorzecKosztow, with one
    ' row per position in the order Pozycje enumerates them.
    Dim lObjDataSet As DataSet = MyBase.GetDataSet
    Dim lObjTable As DataTable
    Dim lObjRow As DataRow
    '
    lObjTable = New DataTable("tbWzorzecKosztow")
    lObjTable.Columns.Add("Id", GetType(Int32))
    lObjTable.Columns.Add("NrKonta", GetType(String))
    lObjTable.Columns.Add("NazwaKonta", GetType(String))
    lObjTable.Columns.Add("Zasoby", GetType(String))
    lObjTable.Columns.Add("WrKlucza", GetType(Decimal))
    lObjTable.Columns.Add("UdzialKonta", GetType(Decimal))
    lObjTable.Columns.Add("Kwota", GetType(Decimal))
    '
    For Each lObjPozycjaWzorzeca As CPozycjaWzorcaKosztow In mvarWzorzecKosztow.Pozycje
      lObjRow = lObjTable.NewRow
      lObjRow("Id") = lObjPozycjaWzorzeca.Index
      lObjRow("NrKonta") = lObjPozycjaWzorzeca.Konto.NrKonta
      lObjRow("NazwaKonta") = lObjPozycjaWzorzeca.Konto.Nazwa
      ' Zasoby text comes from the parent account of the position's Konto. A Nothing parent makes
      ' the member access on the cast result throw, and a parent that is not a CKonto makes
      ' DirectCast throw; both land in the Catch and give "Brak powiązania", the same text as a
      ' parent with no RefObjectZasoby.
      Try
        If Not IsNothing(DirectCast(lObjPozycjaWzorzeca.Konto.Parent, CKonto).RefObjectZasoby) Then
          Dim lObjObject As CBaseDbObject = DirectCast(lObjPozycjaWzorzeca.Konto.Parent, CKonto).RefObjectZasoby
          ' Only four RefTypeZasoby values are handled; any other value leaves Zasoby unassigned,
          ' so the column stays DBNull for that row. Each label is followed by the linked object's
          ' ToText, e.g. a Budynek link gives "Budynek: " plus that text.
          Select Case DirectCast(lObjPozycjaWzorzeca.Konto.Parent, CKonto).RefTypeZasoby
            Case CKonto.eRefTypeZasoby.Osiedle
              lObjRow("Zasoby") = "Osiedle: " & lObjObject.ToText
            Case CKonto.eRefTypeZasoby.Budynek
              lObjRow("Zasoby") = "Budynek: " & lObjObject.ToText
            Case CKonto.eRefTypeZasoby.Nieruchomosc
              lObjRow("Zasoby") = "Nieruchomość: " & lObjObject.ToText
            Case CKonto.eRefTypeZasoby.TypLokalu
              lObjRow("Zasoby") = "Rodzaj lokalu: " & lObjObject.ToText
          End Select
        Else
          lObjRow("Zasoby") = "Brak powiązania"
        End If
      Catch ex As Exception
        lObjRow("Zasoby") = "Brak powiązania"
      End Try
      ' The three amounts are copied as stored on the position; nothing is recalculated or rounded
      ' here.
      lObjRow("WrKlucza") = lObjPozycjaWzorzeca.WrKlucza
      lObjRow("UdzialKonta") = lObjPozycjaWzorzeca.UdzialKonta
      lObjRow("Kwota") = lObjPozycjaWzorzeca.Kwota
      lObjTable.Rows.Add(lObjRow)
    Next
    ' The table is added even when Pozycje is empty, so the report then sees the columns with no
    ' rows.
    lObjDataSet.Tables.Add(lObjTable)
    Return lObjDataSet
  End Function
End Class

''' <summary>
''' Report over rows of tbLokale narrowed by a CFiltrZasoby and titled "Lista do głosowania"; all
''' data comes from one SQL query.
''' </summary>
Public Class CReportZasobyGlosy
  Inherits CBaseReport
  ''' <summary>
  ''' The filter narrows the SQL through UpdateSqlCommand, supplies the criteria text through ToText
  ''' and optionally the Tekst formula content.
  ''' </summary>
  Private mvarFiltr As CFiltrZasoby
  Private mvarTekst As String = ""

  Friend Sub New(lObjFiltr As CFiltrZasoby)
    MyBase.New("ZasobyGlosy")
    mvarFiltr = lObjFiltr
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjSqlCommand As New CSqlCommand
    Dim lObjReportTable As CReportTable
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbZasoby")
    ' tbBudynki, tbNieruchomosci, tbOsiedla and tbTypyLokali are INNER JOINs, so a lokal missing
    ' any of them is not listed; the rent document type and payer links are LEFT JOINs and may be
    ' NULL. A lokal with several tbPlatnicyLokali rows appears once per row unless the filter adds
    ' a condition on PL.
    lObjSqlCommand.Command = "SELECT B.IdOsiedla, O.Sort AS SortOsiedla, O.Nazwa AS NazwaOsiedla, L.IdBudynku, B.Sort AS SortBudynku, B.Nazwa AS NazwaBudynku, B.IdNieruchomosci, N.Sort AS SortNieruchomosci, N.Nazwa AS NazwaNieruchomosci, L.Id AS IdLokalu, L.Sort AS SortLokalu, L.IdTypuLokalu, TL.Nazwa AS NazwaTypuLokalu, L.NrLokalu, L.Powierzchnia, L.PowierzchniaDod, L.IloscOsob, L.IloscIzb, L.Udzial, L.IdTypuDokumentuCzynszowego, TDC.Nazwa AS NazwaTypuDokumentuCzynszowego, L.Cecha, L.PowierzchniaDod2, PL.DataOd, PSWL.Nazwa AS NazwaWlasciciela, PSWL.Ulica AS UlicaWlasciciela"
    ' Owner name and street come from PSWL, the tbPozycjeSlownikow alias joined on
    ' PL.IdWlasciciela.
    lObjSqlCommand.From = "FROM  tbLokale L INNER JOIN  tbBudynki B ON L.IdBudynku = B.Id INNER JOIN  tbNieruchomosci N ON B.IdNieruchomosci = N.Id INNER JOIN  tbOsiedla O ON B.IdOsiedla = O.Id INNER JOIN  tbTypyLokali TL ON L.IdTypuLokalu = TL.Id LEFT JOIN  tbTypyDokumentowCzynszowych TDC ON L.IdTypuDokumentuCzynszowego = TDC.Id LEFT JOIN  tbPlatnicyLokali PL ON L.Id = PL.IdLokalu LEFT JOIN  tbPozycjeSlownikow PSPL ON PL.IdPlatnika = PSPL.Id LEFT JOIN  tbPozycjeSlownikow PSWL ON PL.IdWlasciciela = PSWL.Id"
    ' Rows group by estate Sort, then building Sort, then lokal Sort, with NrLokalu deciding ties.
    lObjSqlCommand.OrderBy = "ORDER BY O.Sort, B.Sort, L.Sort, L.NrLokalu"
    ' Called after Command, From and OrderBy are set, so the filter edits the complete command
    ' before it is attached to the report table.
    mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    If mvarFiltr.Tekst.Is Then
      FormulaFields.Add(New CReportFormulaField("Tekst", mvarFiltr.Tekst.Tekst.Tresc))
    Else
      FormulaFields.Add(New CReportFormulaField("Tekst", ""))
    End If
    '-----------------------------------------------------------------------------------------------
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)
    '-----------------------------------------------------------------------------------------------
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return "Lista do głosowania"
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      ' Criteria line is whatever the filter renders for its current settings.
      Return mvarFiltr.ToText
    End Get
  End Property


End Class


''' <summary>
''' Same lokal query and filter handling as the voting list, titled "Korespondencja seryjna", with a
''' Miejscowosc formula field added.
''' </summary>
Public Class CReportzasobyKorSer
  Inherits CBaseReport
  Private mvarFiltr As CFiltrZasoby

  Friend Sub New(lObjFiltr As CFiltrZasoby)
    MyBase.New("ZasobyKorSer")
    mvarFiltr = lObjFiltr
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjSqlCommand As New CSqlCommand
    Dim lObjReportTable As CReportTable
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbZasoby")
    ' Compared with the voting list this also selects the building Ulica, the payer and owner ids,
    ' the owner's Poczta and InfoLokal.
    lObjSqlCommand.Command = "SELECT B.IdOsiedla, O.Sort AS SortOsiedla, O.Nazwa AS NazwaOsiedla, L.IdBudynku, B.Sort AS SortBudynku, B.Nazwa AS NazwaBudynku, B.Ulica AS UlicaBudynku, B.IdNieruchomosci, N.Sort AS SortNieruchomosci, N.Nazwa AS NazwaNieruchomosci, L.Id AS IdLokalu, L.Sort AS SortLokalu, L.IdTypuLokalu, TL.Nazwa AS NazwaTypuLokalu, L.NrLokalu, L.Powierzchnia, L.PowierzchniaDod, L.IloscOsob, L.IloscIzb, L.Udzial, L.IdTypuDokumentuCzynszowego, TDC.Nazwa AS NazwaTypuDokumentuCzynszowego, L.Cecha, L.PowierzchniaDod2, PL.IdPlatnika, PL.IdWlasciciela, PL.DataOd, PSWL.Nazwa AS NazwaWlasciciela, PSWL.Ulica AS UlicaWlasciciela, PSWL.Poczta AS PocztaWlasciciela, PSWL.InfoLokal"
    lObjSqlCommand.From = "FROM  tbLokale L INNER JOIN  tbBudynki B ON L.IdBudynku = B.Id INNER JOIN  tbNieruchomosci N ON B.IdNieruchomosci = N.Id INNER JOIN  tbOsiedla O ON B.IdOsiedla = O.Id INNER JOIN  tbTypyLokali TL ON L.IdTypuLokalu = TL.Id LEFT JOIN  tbTypyDokumentowCzynszowych TDC ON L.IdTypuDokumentuCzynszowego = TDC.Id LEFT JOIN  tbPlatnicyLokali PL ON L.Id = PL.IdLokalu LEFT JOIN  tbPozycjeSlownikow PSPL ON PL.IdPlatnika = PSPL.Id LEFT JOIN  tbPozycjeSlownikow PSWL ON PL.IdWlasciciela = PSWL.Id"
    lObjSqlCommand.OrderBy = "ORDER BY O.Sort, B.Sort, L.Sort, L.NrLokalu"
    mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    SelectionFormula = ""
    '-----------------------------------------------------------------------------------------------
    If mvarFiltr.Tekst.Is Then
      FormulaFields.Add(New CReportFormulaField("Tekst", mvarFiltr.Tekst.Tekst.Tresc))
    Else
      FormulaFields.Add(New CReportFormulaField("Tekst", ""))
    End If
    '-----------------------------------------------------------------------------------------------
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)
    ' Miejscowosc is read from ObjApp.Ewidencja when the report is prepared, so every record shows
    ' the same value regardless of its building.
    FormulaFields.Add(New CReportFormulaField("Miejscowosc", ObjApp.Ewidencja.Miejscowosc))
    '-----------------------------------------------------------------------------------------------
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return "Korespondencja seryjna"
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      Return mvarFiltr.ToText
    End Get
  End Property


End Class


''' <summary>
''' Meter report for one building: lokale, active meter links and payer/owner links come from SQL,
''' and each meter's reading on the user's system date is added in GetDataSet.
''' </summary>
Public Class CReportZasobyLiczniki
  Inherits CBaseReport
  ''' <summary>
  ''' Budynek selects the building, TypyMiernikow optionally limits meter types, and
  ''' DrukujPlatnikWlasciciel with Platnik decide the PlatnikWlasciciel flag.
  ''' </summary>
  Private mvarPrintParams As CPrintZasobyLiczniki


  Friend Sub New(lObjPrintParams As CPrintZasobyLiczniki)
    MyBase.New("ZasobyLiczniki")
    mvarPrintParams = lObjPrintParams
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjSqlCommand As New CSqlCommand
    Dim lObjReportTable As CReportTable
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbZasoby")
    lObjSqlCommand.Command = "SELECT tbOsiedla.Id AS IdOsiedla, tbOsiedla.Sort AS SortOsiedla, tbBudynki.Id AS IdBudynku, tbBudynki.Sort AS SortBudynku, tbBudynki.Poczta, tbBudynki.Ulica, tbLokale.Id AS IdLokalu, tbLokale.Sort AS SortLokalu, tbLokale.NrLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu"
    lObjSqlCommand.From = "FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id"
    lObjSqlCommand.OrderBy = "ORDER BY tbOsiedla.Sort, tbBudynki.Sort, tbLokale.Sort, tbOsiedla.Id, tbBudynki.Id, tbLokale.Id, tbLokale.NrLokalu"
    ' The same building id is appended to all three queries, so lokale, meters and payer links all
    ' belong to one building.
    lObjSqlCommand.WhereItems.Add("tbBudynki.Id = " & mvarPrintParams.Budynek.Id)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbMierniki")
    ' Each table gets a fresh CSqlCommand; reusing the first object would carry its WhereItems and
    ' OrderBy into this query and alter the table already registered with it.
    lObjSqlCommand = New CSqlCommand
    lObjSqlCommand.Command = "SELECT tbMiernikiLokali.IdLokalu, tbMiernikiLokali.IdMiernika, tbTypyMiernikow.Nazwa, tbTypyMiernikow.Symbol, tbMierniki.NrMiernika, tbMierniki.IdTypuMiernika, tbMiernikiLokali.Aktywny"
    lObjSqlCommand.From = "FROM tbMiernikiLokali INNER JOIN tbMierniki ON tbMiernikiLokali.IdMiernika = tbMierniki.Id INNER JOIN tbTypyMiernikow ON tbMierniki.IdTypuMiernika = tbTypyMiernikow.Id INNER JOIN tbLokale ON tbMiernikiLokali.IdLokalu = tbLokale.Id"
    lObjSqlCommand.WhereItems.Add("tbLokale.IdBudynku = " & mvarPrintParams.Budynek.Id)
    ' CInt(1) concatenates as "1", giving the condition tbMiernikiLokali.Aktywny = 1.
    lObjSqlCommand.WhereItems.Add("tbMiernikiLokali.Aktywny = " & CInt(1))
    ' An empty TypyMiernikow adds no type condition. Otherwise the ids are joined with commas,
    ' e.g. types with Id 3 and 7 give "tbTypyMiernikow.Id IN (3,7)".
    If mvarPrintParams.TypyMiernikow.Count > 0 Then
      Dim lsTypyMiernikow As String = ""
      For Each lObjTypMiernika As CTypMiernika In mvarPrintParams.TypyMiernikow
        If lsTypyMiernikow = "" Then
          lsTypyMiernikow = lObjTypMiernika.Id
        Else
          lsTypyMiernikow = lsTypyMiernikow & "," & lObjTypMiernika.Id
        End If
      Next
      lObjSqlCommand.WhereItems.Add("tbTypyMiernikow.Id IN (" & lsTypyMiernikow & ")")
    End If
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbPlatnicyLokali")
    lObjSqlCommand = New CSqlCommand
    lObjSqlCommand.Command = "SELECT tbLokale.Id AS IdLokalu, tbPlatnicyLokali.IdPlatnika, tbPlatnicyLokali.IdWlasciciela, tbPlatnicy.Nazwa AS NazwaPlatnika, tbWlasciciele.Nazwa AS NazwaWlasciciela"
    ' Payer and owner names come from two aliases of tbPozycjeSlownikow, joined on IdPlatnika and
    ' IdWlasciciela.
    lObjSqlCommand.From = "FROM  tbPozycjeSlownikow AS tbPlatnicy INNER JOIN tbPlatnicyLokali ON tbPlatnicy.Id = tbPlatnicyLokali.IdPlatnika INNER JOIN tbPozycjeSlownikow AS tbWlasciciele ON tbPlatnicyLokali.IdWlasciciela = tbWlasciciele.Id RIGHT OUTER JOIN tbLokale ON tbPlatnicyLokali.IdLokalu = tbLokale.Id"
    lObjSqlCommand.WhereItems.Add("tbLokale.IdBudynku = " & mvarPrintParams.Budynek.Id)
    ' Both bounds use the date part of the user's system date, so a link is taken when DataOd <=
    ' that day <= DataDo; the two parameters carry the same value.
    lObjSqlCommand.WhereItems.Add("tbPlatnicyLokali.DataOd <= @DataOd")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", ObjApp.CurrentUser.Config.DataSystemowa.Date))
    lObjSqlCommand.WhereItems.Add("tbPlatnicyLokali.DataDo >= @DataDo")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", ObjApp.CurrentUser.Config.DataSystemowa.Date))
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    If mvarPrintParams.DrukujPlatnikWlasciciel = CApp.YesNo.Yes Then
      ' The flag is 0 when payer/owner printing is off, 1 when it is on and Platnik is Yes, and 2
      ' when it is on and Platnik is anything else.
      If mvarPrintParams.Platnik = CApp.YesNo.Yes Then
        FormulaFields.Add(New CReportFormulaField("PlatnikWlasciciel", 1, CReportFormulaField.FieldType.Decimal))
      Else
        FormulaFields.Add(New CReportFormulaField("PlatnikWlasciciel", 2, CReportFormulaField.FieldType.Decimal))
      End If
    Else
      FormulaFields.Add(New CReportFormulaField("PlatnikWlasciciel", 0, CReportFormulaField.FieldType.Decimal))
    End If
    '-----------------------------------------------------------------------------------------------
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)
    '-----------------------------------------------------------------------------------------------
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      ' Title shows the system date as yyyy-MM-dd, the same date GetDataSet uses for readings.
      Return "Odczyty mierników na dzień " & Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      ' Criteria line is the selected building's Nazwa.
      Return mvarPrintParams.Budynek.Nazwa
    End Get
  End Property

  Public Overrides Function GetDataSet() As DataSet
    ' Reads the table named tbMierniki from the base data set, so that name must match the
    ' CReportTable registered in PrepareReportTables; if absent, Tables returns Nothing and the
    ' loop fails.
    Dim lObjDataSet As DataSet = MyBase.GetDataSet()
    Dim lObjTable As DataTable
    Dim lObjRowMiernik As DataRow
    Dim lObjRowWskazanie As DataRow
    Dim lObjTableMierniki As DataTable
    Dim lObjMiernik As CMiernik
    Dim lStan As Decimal
    '-----------------------------------------------------------------------------------------------
    'wskazania mierników
    lObjTable = New DataTable("tbWskazania")
    lObjTable.Columns.Add("IdMiernika", GetType(Int32))
    lObjTable.Columns.Add("Stan", GetType(Decimal))
    lObjTableMierniki = lObjDataSet.Tables("tbMierniki")
    ' One tbWskazania row per tbMierniki row: each IdMiernika builds a CMiernik and calls
    ' GetStanNaDzien for the system date, so cost grows with the meter count and a meter linked to
    ' two lokale yields two identical rows.
    For Each lObjRowMiernik In lObjTableMierniki.Rows
      lObjMiernik = New CMiernik(CInt(lObjRowMiernik("IdMiernika")))
      lStan = lObjMiernik.GetStanNaDzien(ObjApp.CurrentUser.Config.DataSystemowa)
      lObjRowWskazanie = lObjTable.NewRow
      ' IdMiernika is copied from the source row so each reading can be matched to its meter row
      ' in the report.
      lObjRowWskazanie("IdMiernika") = lObjRowMiernik("IdMiernika")
      lObjRowWskazanie("Stan") = lStan
      lObjTable.Rows.Add(lObjRowWskazanie)
    Next
    lObjDataSet.Tables.Add(lObjTable)
    '-----------------------------------------------------------------------------------------------
    Return lObjDataSet
  End Function

End Class

''' <summary>
''' Lists active meters whose tbMierniki.DataDo falls on or before a chosen date, together with all
''' lokale, titled "Liczniki do legalizacji".
''' </summary>
Public Class CReportZasobyLicznikiDo
  Inherits CBaseReport
  ''' <summary>
  ''' Initialised to Now, but the only constructor always overwrites it with lData.
  ''' </summary>
  Private mvarData As Date = Now

  Friend Sub New(lData As Date)
    MyBase.New("ZasobyLicznikiDo")
    mvarData = lData
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjSqlCommand As New CSqlCommand
    Dim lObjReportTable As CReportTable
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbZasoby")
    ' This query has no WHERE items, so lokale of every building are loaded, and the meter query
    ' below is not limited to a building either.
    lObjSqlCommand.Command = "SELECT tbOsiedla.Id AS IdOsiedla, tbOsiedla.Sort AS SortOsiedla, tbOsiedla.Nazwa AS NazwaOsiedla, tbBudynki.Id AS IdBudynku, tbBudynki.Sort AS SortBudynku, tbBudynki.Nazwa AS NazwaBudynku, tbBudynki.Poczta, tbBudynki.Ulica, tbLokale.Id AS IdLokalu, tbLokale.Sort AS SortLokalu, tbLokale.NrLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu"
    lObjSqlCommand.From = "FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id"
    lObjSqlCommand.OrderBy = "ORDER BY tbOsiedla.Sort, tbBudynki.Sort, tbLokale.Sort, tbOsiedla.Id, tbBudynki.Id, tbLokale.Id, tbLokale.NrLokalu"
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbMierniki")
    lObjSqlCommand = New CSqlCommand
    lObjSqlCommand.Command = "SELECT tbMiernikiLokali.IdLokalu, tbMiernikiLokali.IdMiernika, tbTypyMiernikow.Nazwa, tbTypyMiernikow.Symbol, tbMierniki.NrMiernika, tbMierniki.IdTypuMiernika, tbMiernikiLokali.Aktywny, tbMierniki.DataDo"
    lObjSqlCommand.From = "FROM tbMiernikiLokali INNER JOIN tbMierniki ON tbMiernikiLokali.IdMiernika = tbMierniki.Id INNER JOIN tbTypyMiernikow ON tbMierniki.IdTypuMiernika = tbTypyMiernikow.Id INNER JOIN tbLokale ON tbMiernikiLokali.IdLokalu = tbLokale.Id"
    lObjSqlCommand.WhereItems.Add("tbMiernikiLokali.Aktywny = " & CInt(1))
    ' The meter's own DataDo, not a link date, is compared with the value PVMaxDate derives from
    ' mvarData.
    lObjSqlCommand.WhereItems.Add("tbMierniki.DataDo <= @DataDo")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("DataDo", PVMaxDate(mvarData)))
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)
    '-----------------------------------------------------------------------------------------------
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return "Liczniki do legalizacji"
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      ' Criteria show the constructor date as yyyy-MM-dd.
      Return "Na dzień: " & Format(mvarData, "yyyy-MM-dd")
    End Get
  End Property

End Class

''' <summary>
''' Export variant of the building meter report: adds the Ewidencja Symbol to every lokal row,
''' payers valid on the system date, and per-meter readings computed in GetDataSet.
''' </summary>
Public Class CReportZasobyLicznikiExport
  Inherits CBaseReport
  Private mvarBudynek As CBudynek

  Friend Sub New(lObjBudynek As CBudynek)
    MyBase.New("ZasobyLicznikiExport")
    mvarBudynek = lObjBudynek
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjSqlCommand As New CSqlCommand
    Dim lObjReportTable As CReportTable
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbZasoby")
    lObjSqlCommand = New CSqlCommand
    ' @SymbolEw is selected as a constant, so each tbZasoby row carries the same Ewidencja Symbol.
    lObjSqlCommand.Command = "SELECT @SymbolEw AS SymbolEw , tbOsiedla.Id AS IdOsiedla, tbOsiedla.Sort AS SortOsiedla, tbBudynki.Id AS IdBudynku, tbBudynki.Sort AS SortBudynku, tbBudynki.Poczta, tbBudynki.Ulica, tbLokale.Id AS IdLokalu, tbLokale.Sort AS SortLokalu, tbLokale.NrLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu"
    ' Concatenating with "" yields a String even when Symbol is Nothing.
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@SymbolEw", ObjApp.Db.Ewidencja.Symbol & ""))
    lObjSqlCommand.From = "FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id"
    lObjSqlCommand.OrderBy = "ORDER BY tbOsiedla.Sort, tbBudynki.Sort, tbLokale.Sort, tbOsiedla.Id, tbBudynki.Id, tbLokale.Id, tbLokale.NrLokalu"
    lObjSqlCommand.WhereItems.Add("tbBudynki.Id = " & mvarBudynek.Id)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbMierniki")
    lObjSqlCommand = New CSqlCommand
    lObjSqlCommand.Command = "SELECT tbMiernikiLokali.IdLokalu, tbMiernikiLokali.IdMiernika, tbTypyMiernikow.Nazwa, tbTypyMiernikow.Symbol, tbMierniki.NrMiernika, tbMierniki.IdTypuMiernika, tbMiernikiLokali.Aktywny"
    lObjSqlCommand.From = "FROM tbMiernikiLokali INNER JOIN tbMierniki ON tbMiernikiLokali.IdMiernika = tbMierniki.Id INNER JOIN tbTypyMiernikow ON tbMierniki.IdTypuMiernika = tbTypyMiernikow.Id INNER JOIN tbLokale ON tbMiernikiLokali.IdLokalu = tbLokale.Id"
    lObjSqlCommand.WhereItems.Add("tbLokale.IdBudynku = " & mvarBudynek.Id)
    ' Unlike the print variant there is no meter type filter: every active link in the building is
    ' loaded.
    lObjSqlCommand.WhereItems.Add("tbMiernikiLokali.Aktywny = " & CInt(1))
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbPlatnicy")
    lObjSqlCommand = New CSqlCommand
    lObjSqlCommand.Command = "SELECT tbLokale.Id, tbPlatnicyLokali.IdPlatnika, tbPozycjeSlownikow.Nazwa"
    lObjSqlCommand.From = "FROM  tbPlatnicyLokali INNER JOIN tbPozycjeSlownikow ON tbPlatnicyLokali.IdPlatnika = tbPozycjeSlownikow.Id INNER JOIN tbLokale ON tbPlatnicyLokali.IdLokalu = tbLokale.Id"
    lObjSqlCommand.WhereItems.Add("tbLokale.IdBudynku = " & mvarBudynek.Id)
    ' One parameter @Data serves both bounds, selecting payer links that cover the system date;
    ' only the payer name is returned, with no owner columns.
    lObjSqlCommand.WhereItems.Add("tbPlatnicyLokali.DataOd <= @Data AND tbPlatnicyLokali.DataDo >= @Data ")
    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Data", ObjApp.CurrentUser.Config.DataSystemowa.Date))
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)
    '-----------------------------------------------------------------------------------------------
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return "Odczyty mierników na dzień " & Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      ' Criteria line is the building's Nazwa.
      Return mvarBudynek.Nazwa
    End Get
  End Property

  Public Overrides Function GetDataSet() As DataSet
    ' Same reading step as the print variant: one tbWskazania row per tbMierniki row, holding
    ' GetStanNaDzien for the user's system date.
    Dim lObjDataSet As DataSet = MyBase.GetDataSet()
    Dim lObjTable As DataTable
    Dim lObjRowMiernik As DataRow
    Dim lObjRowWskazanie As DataRow
    Dim lObjTableMierniki As DataTable
    Dim lObjMiernik As CMiernik
    Dim lStan As Decimal
    '-----------------------------------------------------------------------------------------------
    'wskazania mierników
    lObjTable = New DataTable("tbWskazania")
    lObjTable.Columns.Add("IdMiernika", GetType(Int32))
    lObjTable.Columns.Add("Stan", GetType(Decimal))
    lObjTableMierniki = lObjDataSet.Tables("tbMierniki")
    For Each lObjRowMiernik In lObjTableMierniki.Rows
      lObjMiernik = New CMiernik(CInt(lObjRowMiernik("IdMiernika")))
      lStan = lObjMiernik.GetStanNaDzien(ObjApp.CurrentUser.Config.DataSystemowa)
      lObjRowWskazanie = lObjTable.NewRow
      lObjRowWskazanie("IdMiernika") = lObjRowMiernik("IdMiernika")
      lObjRowWskazanie("Stan") = lStan
      lObjTable.Rows.Add(lObjRowWskazanie)
    Next
    lObjDataSet.Tables.Add(lObjTable)
    '-----------------------------------------------------------------------------------------------
    Return lObjDataSet
  End Function
End Class


''' <summary>
''' Lokal list using the voting list's query and filter, titled "Lista lokali", with a
''' ShowWlasciciel formula field for the layout.
''' </summary>
Public Class CReportZasobyLista
  Inherits CBaseReport
  Private mvarFiltr As CFiltrZasoby
  Private mvarTekst As String = ""
  ''' <summary>
  ''' Chooses the value of the ShowWlasciciel formula field.
  ''' </summary>
  Private mvarShowWlasciciel As CApp.YesNo

  Friend Sub New(lObjFiltr As CFiltrZasoby, lShowWlasciciel As CApp.YesNo)
    MyBase.New("ZasobyLista")
    mvarFiltr = lObjFiltr
    mvarShowWlasciciel = lShowWlasciciel
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjSqlCommand As New CSqlCommand
    Dim lObjReportTable As CReportTable
    '-----------------------------------------------------------------------------------------------
    lObjReportTable = New CReportTable("tbZasoby")
    lObjSqlCommand.Command = "SELECT B.IdOsiedla, O.Sort AS SortOsiedla, O.Nazwa AS NazwaOsiedla, L.IdBudynku, B.Sort AS SortBudynku, B.Nazwa AS NazwaBudynku, B.IdNieruchomosci, N.Sort AS SortNieruchomosci, N.Nazwa AS NazwaNieruchomosci, L.Id AS IdLokalu, L.Sort AS SortLokalu, L.IdTypuLokalu, TL.Nazwa AS NazwaTypuLokalu, L.NrLokalu, L.Powierzchnia, L.PowierzchniaDod, L.IloscOsob, L.IloscIzb, L.Udzial, L.IdTypuDokumentuCzynszowego, TDC.Nazwa AS NazwaTypuDokumentuCzynszowego, L.Cecha, L.PowierzchniaDod2, PL.DataOd, PSWL.Nazwa AS NazwaWlasciciela, PSWL.Ulica AS UlicaWlasciciela"
    lObjSqlCommand.From = "FROM  tbLokale L INNER JOIN  tbBudynki B ON L.IdBudynku = B.Id INNER JOIN  tbNieruchomosci N ON B.IdNieruchomosci = N.Id INNER JOIN  tbOsiedla O ON B.IdOsiedla = O.Id INNER JOIN  tbTypyLokali TL ON L.IdTypuLokalu = TL.Id LEFT JOIN  tbTypyDokumentowCzynszowych TDC ON L.IdTypuDokumentuCzynszowego = TDC.Id LEFT JOIN  tbPlatnicyLokali PL ON L.Id = PL.IdLokalu LEFT JOIN  tbPozycjeSlownikow PSPL ON PL.IdPlatnika = PSPL.Id LEFT JOIN  tbPozycjeSlownikow PSWL ON PL.IdWlasciciela = PSWL.Id"
    lObjSqlCommand.OrderBy = "ORDER BY O.Sort, B.Sort, L.Sort, L.NrLokalu"
    mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)
    '-----------------------------------------------------------------------------------------------
    SelectionFormula = ""
    '-----------------------------------------------------------------------------------------------
    If mvarFiltr.Tekst.Is Then
      FormulaFields.Add(New CReportFormulaField("Tekst", mvarFiltr.Tekst.Tekst.Tresc))
    Else
      FormulaFields.Add(New CReportFormulaField("Tekst", ""))
    End If
    ' Yes maps to 1 and No to 0; a value that is neither adds no ShowWlasciciel field at all.
    Select Case mvarShowWlasciciel
      Case CApp.YesNo.Yes
        FormulaFields.Add(New CReportFormulaField("ShowWlasciciel", 1, CReportFormulaField.FieldType.Decimal))
      Case CApp.YesNo.No
        FormulaFields.Add(New CReportFormulaField("ShowWlasciciel", 0, CReportFormulaField.FieldType.Decimal))
    End Select
    '-----------------------------------------------------------------------------------------------
    AddFormulaFields(eFieldsType.NaglowekStopka)
    AddFormulaFields(eFieldsType.Tytul)
    AddFormulaFields(eFieldsType.Kryteria)
    '-----------------------------------------------------------------------------------------------
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return "Lista lokali"
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      ' Criteria line comes from the filter's ToText, as in the other filtered lists.
      Return mvarFiltr.ToText
    End Get
  End Property

End Class
