' Base for reports: a subclass supplies its name, title, criteria text and tables, and this class
' turns them into formula fields, text fields, an export file name and the DataSet the report
' consumes. GetDataSet runs in a fixed order. First PrepareReportTables resets and refills Tables.
' Then either the subclass's ReportDataSet or a DataSet built by ObjApp.Db from Tables is named
' after the report and passed to AddOtherDataToDataSet. GetDefaultReportTable supplies ready
' SELECT and FROM commands for a fixed set of SQL tables, and SaveXsdReportFile writes the
' resulting DataSet's schema to disk.
Imports System.Data.SqlClient
Imports System.IO

Public MustInherit Class CBaseReport

#Region " Constructors "
	Friend Sub New(ByVal lStrReportName As String)
		mvarReportName = lStrReportName
    End Sub

    ''' <summary>
    ''' Keeps the report name from the one-argument constructor and adds a selection formula; with
    ''' the other constructors the formula stays an empty string.
    ''' </summary>
    Friend Sub New(ByVal lStrReportName As String, ByVal lStrSelectionFormula As String)
        Me.New(lStrReportName)
        mvarSelectionFormula = lStrSelectionFormula

    End Sub

	''' <summary>
	''' Swaps the default empty formula-field collection for the caller's, so fields added later
	''' through AddFormulaFields go into the collection passed here.
	''' </summary>
	Friend Sub New(ByVal lStrReportName As String, ByVal lObjFormulaFields As CReportFormulaFields)
		Me.New(lStrReportName)
		mvarReportName = lStrReportName
		mvarFormulaFields = lObjFormulaFields
    End Sub

    ''' <summary>
    ''' Chooses which group of formula fields AddFormulaFields appends. NaglowekStopka and Stopka
    ''' add several fields at once, and each of the others adds one.
    ''' </summary>
    Public Enum eFieldsType
        NaglowekStopka
        Tytul
        Kryteria
        Nip
        Miejscowosc
        UserName
        Stopka
    End Enum

    Public Enum eTextFieldsType
        Licencja
        Wersja
    End Enum

#End Region

#Region " Members "

	Private mvarReportName As String = ""
	''' <summary>
	''' Created per instance, so each report starts with an empty collection unless the third
	''' constructor supplies one.
	''' </summary>
	Private mvarFormulaFields As New CReportFormulaFields
	Public ReadOnly Property FormulaFields() As CReportFormulaFields
		Get
			Return mvarFormulaFields
		End Get
    End Property

    Private mvarTextFields As New CReportTextFields
    Public ReadOnly Property TextFields() As CReportTextFields
        Get
            Return mvarTextFields
        End Get
    End Property


	Private mvarSelectionFormula As String = ""
	Public Property SelectionFormula() As String
		Get
			Return mvarSelectionFormula
		End Get
		Set(ByVal Value As String)
			mvarSelectionFormula = Value
            End Set
    End Property
#End Region

#Region " Report properites "

    ''' <summary>
    ''' Returns no addressee by default; subclasses override it when the report is addressed to a
    ''' dictionary entry.
    ''' </summary>
    Public Overridable Function Adresat() As CPozycjaSlownika
        Return Nothing
    End Function

    ''' <summary>
    ''' The default title is a fixed placeholder that is not blank, so GetExportFileName uses it
    ''' unless a subclass overrides Tytul.
    ''' </summary>
    Protected Overridable ReadOnly Property Tytul() As String
        Get
            Return "Tytuł raportu"
        End Get
    End Property

    ''' <summary>
    ''' Empty by default, which means the report shows no criteria text.
    ''' </summary>
    Protected Overridable ReadOnly Property Kryteria() As String
        Get
            Return ""
        End Get
    End Property

    Friend Function GetTytul() As String
        Return Me.Tytul
    End Function

    Friend Function GetKryteria() As String
        ' Turns reversed line breaks (LF followed by CR) into the standard CR LF pair, so
        ' multi-line criteria render as separate lines.
        Return Me.Kryteria.Replace(Chr(10) & Chr(13), Chr(13) & Chr(10))
    End Function

    ''' <summary>
    ''' Builds a file name from the title, turning path-hostile and punctuation characters into
    ''' underscores and then appending the report name; a blank title yields just ReportName.
    ''' Example: title "Raport A/B" with ReportName "Rpt" becomes "Raport_A_B" and then
    ''' "Raport_A_B_Rpt".
    ''' </summary>
    Friend Function GetExportFileName() As String
        Dim LStrRet As String = ""
        Dim LStrNazwa As String = ""

        LStrNazwa = Tytul
        If Trim(LStrNazwa) = "" Then
            LStrRet = Me.ReportName
        Else
            LStrRet = LStrNazwa
            LStrRet = LStrRet.Replace(" ", "_")
            LStrRet = LStrRet.Replace("\", "_")
            LStrRet = LStrRet.Replace("/", "_")
            LStrRet = LStrRet.Replace(":", "_")
            LStrRet = LStrRet.Replace(";", "_")
            LStrRet = LStrRet.Replace("?", "_")
            LStrRet = LStrRet.Replace("*", "_")
            LStrRet = LStrRet.Replace("%", "_")
            LStrRet = LStrRet.Replace("|", "_")
            ' The remaining single characters are given by character code and are likewise mapped
            ' to underscores.
            LStrRet = LStrRet.Replace(Chr(34).ToString, "_")
            LStrRet = LStrRet.Replace(Chr(39).ToString, "_")
            LStrRet = LStrRet.Replace(Chr(60).ToString, "_")
            LStrRet = LStrRet.Replace(Chr(62).ToString, "_")
            LStrRet = LStrRet.Replace(Chr(46).ToString, "_")
            LStrRet = LStrRet.Replace(Chr(45).ToString, "_")
            ' Runs after the single-character replacements, so a CR LF pair in the title becomes
            ' one underscore.
            LStrRet = LStrRet.Replace(Chr(13) & Chr(10), "_")
            LStrRet = LStrRet & "_" & Me.ReportName
            ' This is a single left-to-right pass: "a__b" becomes "a_b", but three underscores in
            ' a row still leave two.
            LStrRet = LStrRet.Replace("__", "_")
        End If

        Return LStrRet
    End Function

    ''' <summary>
    ''' Each call appends to FormulaFields. Values are read from ObjApp at call time, so company
    ''' data, user and version reflect the state when the report is prepared. Calling with both
    ''' NaglowekStopka and Stopka adds Wersja and Licencja twice, with different prefixes.
    ''' </summary>
    Public Sub AddFormulaFields(ByVal lType As eFieldsType)
        Select Case lType
            Case eFieldsType.NaglowekStopka
                FormulaFields.Add(New CReportFormulaField("FirmaNazwa", ObjApp.Ewidencja.Nazwa))
                FormulaFields.Add(New CReportFormulaField("FirmaUlica", ObjApp.Ewidencja.Ulica))
                FormulaFields.Add(New CReportFormulaField("FirmaPoczta", ObjApp.Ewidencja.Poczta))
                FormulaFields.Add(New CReportFormulaField("FirmaTelefon", ObjApp.Ewidencja.Telefon))
                FormulaFields.Add(New CReportFormulaField("Wersja", "Druk z programu: " & ObjApp.AppInfo()))
                FormulaFields.Add(New CReportFormulaField("Licencja", ObjApp.LicenseOwner.OwnerInfo()))
            Case eFieldsType.Stopka
                FormulaFields.Add(New CReportFormulaField("Wersja", "Druk: " & ObjApp.AppInfo()))
                FormulaFields.Add(New CReportFormulaField("Licencja", ObjApp.LicenseOwner.OwnerInfo()))
            Case eFieldsType.Nip
                FormulaFields.Add(New CReportFormulaField("FirmaNip", ObjApp.Ewidencja.Nip))
            Case eFieldsType.Miejscowosc
                FormulaFields.Add(New CReportFormulaField("FirmaMiejscowosc", ObjApp.Ewidencja.Miejscowosc))
            Case eFieldsType.UserName
                ' Uses the full name of the database's current user.
                FormulaFields.Add(New CReportFormulaField("UserName", ObjApp.Db.CurrentUser.NazwiskoIImie))
            Case eFieldsType.Tytul
                FormulaFields.Add(New CReportFormulaField("Tytul", Me.Tytul))
            Case eFieldsType.Kryteria
                FormulaFields.Add(New CReportFormulaField("Kryteria", Me.Kryteria))
        End Select
    End Sub

    ''' <summary>
    ''' Gives the same values as the Stopka formula fields, but adds them to TextFields for reports
    ''' that take them as text objects.
    ''' </summary>
    Public Sub AddTextField(ByVal lType As eTextFieldsType)
        Select Case lType
            Case eTextFieldsType.Licencja
                TextFields.Add(New CReportTextField("Licencja", ObjApp.LicenseOwner.OwnerInfo()))
            Case eTextFieldsType.Wersja
                TextFields.Add(New CReportTextField("Wersja", "Druk: " & ObjApp.AppInfo()))
        End Select
    End Sub

#End Region

#Region " Report Data "

    Private mvarTableName As String = ""
    Private mvarTables As New CReportTables
    ''' <summary>
    ''' Returns a table named lStrReportTableName when given, otherwise named after the SQL table.
    ''' It carries a FROM clause for that SQL table and a fixed column list; only From and Command
    ''' are set, so any filter or ordering is left to the caller. Example: ("tbKraje") yields table
    ''' "tbKraje" selecting Id, OwnerId, Nazwa, Opis FROM tbKraje.
    ''' </summary>
    Friend Function GetDefaultReportTable(ByVal lStrSqlTableName As String, Optional ByVal lStrReportTableName As String = "") As CReportTable
        '	Tworzy zdefiniowana standardowo tabelę raportu
        Dim LStrTableName As String = ""

        Dim LObjReportTable As CReportTable
        Dim LObjCmd As CSqlCommand

        'Utworzenie instancji tabeli raportu o zadanej nazwie
        If lStrReportTableName <> "" Then
            LStrTableName = lStrReportTableName
        Else
            LStrTableName = lStrSqlTableName
        End If
        LObjReportTable = New CReportTable(LStrTableName)

        LObjCmd = New CSqlCommand()
        LObjCmd.From = "FROM " & lStrSqlTableName
        Select Case lStrSqlTableName
            Case "tbOkresy"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Rok, Miesiac, RokMiesiac, Status"
            Case "tbUsers"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, NazwiskoIImie, Stanowisko"
            Case "tbTypyDokumentowCzynszowych"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort, Symbol, IdRejestruDokumentow, IdRejestruVat, VatOd, DniTerminuPlatnosci, Zaliczka, IdTypu, AutoNumer, IdSposobuZaplaty"
            Case "tbSposobyZaplaty"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort"
            Case "tbLokale"
                LObjCmd.Command = "SELECT Id, OwnerId, Sort, IdBudynku, IdTypuLokalu, NrLokalu, Powierzchnia, PowierzchniaDod, IloscOsob, IloscIzb, Udzial, IdTypuDokumentuCzynszowego"
            Case "tbTypyLokali"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort"
            Case "tbBudynki"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort, IdOsiedla, IdNieruchomosci, Ulica, Poczta"
            Case "tbOsiedla"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort"
            Case "tbNieruchomosci"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort"
            Case "tbPozycjeSlownikow"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, IdSlownika, NrWSlowniku, NrKontaValue, NrKonta, IdKraju, Miejscowosc, Ulica, Poczta, Vat, NrKontaBankowego, NazwaBanku, Nip, Akt, IdRachunkuBankowegoZ"
            Case "tbSlowniki"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Typ"
            Case "tbRachunkiBankowe"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort, NazwaBanku, NrRachunku"
            Case "tbKraje"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis"
            Case "tbPozycjeDokumentowCzynszowych"
                LObjCmd.Command = "SELECT Id, OwnerId, IdDokumentuCzynszowego, IdSkladnika, Ilosc, IdJm, CenaNetto, CenaBrutto, IdStawkiVat, WrNetto, WrVat, WrBrutto"
            Case "tbSkladniki"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort, IdZestawuSkladnikow, IdJm, IdStawkiVat, VatOd, Ilosc, CenaNetto, CenaBrutto, Pkwiu"
            Case "tbJm"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Typ"
            Case "tbStawkiVat"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Stawka"
            Case "tbZestawySkladnikow"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort"
            Case "tb"
                LObjCmd.Command = "SELECT Id, OwnerId, Nazwa, Opis, Sort"
            ' A table name without a column list here raises an exception instead of returning a
            ' table with no SELECT.
            Case Else
                Throw New Exception("Brak definicji tabeli (" & lStrSqlTableName & ").")
        End Select
        LObjReportTable.SqlCommand = LObjCmd

        Return LObjReportTable
    End Function
#End Region

#Region " Data Set "

    Public Overridable Function GetDataSet() As DataSet
        ' PrepareReportTables runs first because CreateDataSet builds from whatever Tables holds
        ' at that moment.
        PrepareReportTables()
        Dim LObjDS As DataSet

        LObjDS = ReportDataSet

        ' A subclass that overrides ReportDataSet bypasses Tables. In both branches the name and
        ' namespace come from ReportName, so they match the XSD file name.
        If IsNothing(LObjDS) Then
            LObjDS = ObjApp.Db.CreateDataSet(Tables)
            LObjDS.DataSetName = "DS" & ReportName
            LObjDS.Namespace = "http://tempuri.org/" & XsdFileName
        Else
            LObjDS.DataSetName = "DS" & ReportName
            LObjDS.Namespace = "http://tempuri.org/" & XsdFileName
        End If
        ' The hook runs last, after naming, so anything a subclass adds lands in the returned
        ' DataSet.
        AddOtherDataToDataSet(LObjDS)

        Return LObjDS
    End Function

    ''' <summary>
    ''' The base version only empties Tables, so repeated GetDataSet calls do not pile up tables; an
    ''' override that skips the base call keeps tables from earlier calls.
    ''' </summary>
    Protected Overridable Sub PrepareReportTables()
        Tables.Clear()
    End Sub

    Protected Overridable Sub AddOtherDataToDataSet(ByRef LObjDs As DataSet)
    End Sub

#Region " XSD file "
    ''' <summary>
    ''' For ReportName "X", both XsdFileName and XsdFilePath give "DSX.xsd", matching the
    ''' DataSetName "DSX" set in GetDataSet.
    ''' </summary>
    Public ReadOnly Property XsdFileName() As String
        Get
            Return "DS" & Me.ReportName & ".xsd"
        End Get
    End Property

    Public ReadOnly Property XsdFilePath() As String
        Get
            Return "DS" & Me.ReportName & ".xsd"
        End Get
    End Property

    ''' <summary>
    ''' Calls GetDataSet, so the same table preparation and data loading run before the schema is
    ''' written; FileMode.Create overwrites an existing file.
    ''' </summary>
    Friend Sub SaveXsdReportFile(ByVal lStrFileName As String)
        Dim LObjXmlDoc As New Xml.XmlDocument
        Dim LObjDs As DataSet = Me.GetDataSet
        Dim LObjStrWt As New FileStream(lStrFileName, FileMode.Create)
        Dim LObjXmlWt As New Xml.XmlTextWriter(LObjStrWt, System.Text.Encoding.UTF8)
        LObjDs.WriteXmlSchema(LObjXmlWt)
        ' The writer is closed before the underlying stream so its buffered UTF-8 output reaches
        ' the file first.
        LObjXmlWt.Close()
        LObjStrWt.Close()
    End Sub
#End Region

#End Region

#Region " Report Name "
    Public Property ReportName() As String
        Get
            Return mvarReportName
        End Get
        Set(ByVal Value As String)
            mvarReportName = Value
        End Set
    End Property
#End Region

#Region " Tables "
    ''' <summary>
    ''' Protected, so only subclasses fill the tables that GetDataSet hands to CreateDataSet.
    ''' </summary>
    Protected Property Tables() As CReportTables
        Get
            Return mvarTables
        End Get
        Set(ByVal Value As CReportTables)
            mvarTables = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing by default, which makes GetDataSet build the DataSet from Tables.
    ''' </summary>
    Protected Overridable ReadOnly Property ReportDataSet() As DataSet
        Get
            Return Nothing
        End Get
    End Property
#End Region

#Region " Types "
    ''' <summary>
    ''' Each subclass declares whether it is a DataSet-driven report.
    ''' </summary>
    Public MustOverride Function IsDataSetReport() As Boolean
#End Region

End Class
