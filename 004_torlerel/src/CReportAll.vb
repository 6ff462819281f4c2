''' <summary>
''' Two report bases for data-set reports. CBaseReportAllEw builds its DataSet itself: first a
''' tbEwidencje table from the license owner's Ewidencje, then one table per command from
''' GetCollSqlCommands, then formula fields. CBaseReportBlankietyLokale instead defines SQL commands
''' for tbPlatnicy and tbBudynki from a CDrukBlankietowLokale. It picks the NrRachunku source and
''' the join according to TypRachunku. Both return True from IsDataSetReport.
''' </summary>
Public MustInherit Class CBaseReportAllEw
    Inherits CBaseReport

    Public MustOverride Function GetCollSqlCommands() As Collection

    Friend Sub New(lStrReportName As String)
        MyBase.New(lStrReportName)
    End Sub

    ''' <summary>
    ''' Left empty because GetDataSet builds every table itself.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
    End Sub

    Public Overrides Function GetDataSet() As DataSet
        Dim lObjRet As New CRet
        Dim lObjDT As DataTable
        Dim lObjCmd As CSqlCommand
        Dim lObjGC As New CGlobalChanges
        Dim lObjDS As New DataSet
        Dim lObjDR As DataRow
        Dim lObjEwidencja As CEwidencja

        lObjDS.DataSetName = "DS" & ReportName
        lObjDS.Namespace = "http://tempuri.org/" & XsdFileName
        lObjDT = New DataTable("tbEwidencje")
        lObjDT.Columns.Add("SymbolEwidencji", GetType(String))
        lObjDT.Columns.Add("Nazwa", GetType(String))
        lObjDT.Columns.Add("Ulica", GetType(String))
        lObjDT.Columns.Add("Poczta", GetType(String))
        ' Adds one row per Ewidencja of the license owner. AcceptChanges marks those rows as
        ' unchanged before the table joins the set.
        For Each lObjEwidencja In MdlMain.ObjApp.MainConfig.LicenseOwner.Ewidencje
            lObjDR = lObjDT.NewRow
            lObjDR("SymbolEwidencji") = lObjEwidencja.Symbol
            lObjDR("Nazwa") = lObjEwidencja.Nazwa
            lObjDR("Ulica") = lObjEwidencja.Ulica
            lObjDR("Poczta") = lObjEwidencja.Poczta
            lObjDT.Rows.Add(lObjDR)
        Next
        lObjDT.AcceptChanges()
        lObjDS.Tables.Add(lObjDT)

        ' Each table is named after the command's TableName and filled for the year of
        ' MdlMain.ObjApp.DataSystemowa. The table is added to the set whatever GlobalGetDataTable
        ' returns.
        For Each lObjCmd In GetCollSqlCommands()
            lObjDT = New DataTable(lObjCmd.TableName)
            lObjRet = lObjGC.GlobalGetDataTable(lObjCmd, lObjDT, CShort(DateAndTime.Year(MdlMain.ObjApp.DataSystemowa)), Nothing)
            lObjDS.Tables.Add(lObjDT)
        Next

        AddFormulaFields(CBaseReport.eFieldsType.Stopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)
        Return lObjDS
    End Function

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function
End Class

Public MustInherit Class CBaseReportBlankietyLokale
    Inherits CBaseReport

    ''' <summary>
    ''' Supplies the account type, payer name, copy count, Lokal and Budynek filters, date and title
    ''' lines that PrepareReportTables reads.
    ''' </summary>
    Private mvarDrukBlankietowLokale As CDrukBlankietowLokale

    Friend Sub New(lObjDrukBlankietowLokale As CDrukBlankietowLokale, lStrReportName As String)
        MyBase.New(lStrReportName)
        mvarDrukBlankietowLokale = lObjDrukBlankietowLokale
    End Sub

    ''' <summary>
    ''' Only defines the commands and formula fields. Each command is attached to a CReportTable
    ''' added to Tables.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjCmd As New CSqlCommand
        Dim lStrNrRachunku As String = ""

        lObjTable = New CReportTable("tbPlatnicy")
        ' Podstawowy reads the account linked by IdRachunkuBankowegoZ. Dodatkowy reads the account
        ' tied to the chosen extra RachunekBankowy. Wskazany puts the same literal number, with
        ' quotes doubled, on every row.
        Select Case mvarDrukBlankietowLokale.TypRachunku
            Case CDrukBlankietowLokale.eTypRachunku.Podstawowy
                lStrNrRachunku = " tbRachunkiBankowe.NrRachunku AS NrRachunku "
            Case CDrukBlankietowLokale.eTypRachunku.Dodatkowy
                lStrNrRachunku = " tbRachunkiBankowePozycjiSlownika.NrRachunku AS NrRachunku "
            Case CDrukBlankietowLokale.eTypRachunku.Wskazany
                lStrNrRachunku = " '" & Replace(mvarDrukBlankietowLokale.NrRachunku, "'", "''") & "' AS NrRachunku "
        End Select
        ' A non-blank NazwaPlatnika replaces the payer name on every row.
        If Trim(mvarDrukBlankietowLokale.NazwaPlatnika) <> "" Then
            lObjCmd.Command = "SELECT V_PLATNICY_LOKALI.IdLokalu, V_PLATNICY_LOKALI.IdPlatnika, V_PLATNICY_LOKALI.IdBudynku, tbPozycjeSlownikow.NrWSlowniku, '" & Replace(mvarDrukBlankietowLokale.NazwaPlatnika, "'", "''") & "' AS NazwaPlatnika, tbPozycjeSlownikow.Ulica AS UlicaPlatnika, tbPozycjeSlownikow.Poczta AS PocztaPlatnika, " & lStrNrRachunku
        Else
            lObjCmd.Command = "SELECT V_PLATNICY_LOKALI.IdLokalu, V_PLATNICY_LOKALI.IdPlatnika, V_PLATNICY_LOKALI.IdBudynku, tbPozycjeSlownikow.NrWSlowniku, V_PLATNICY_LOKALI.NazwaPlatnika, tbPozycjeSlownikow.Ulica AS UlicaPlatnika, tbPozycjeSlownikow.Poczta AS PocztaPlatnika, " & lStrNrRachunku
        End If
        ' Podstawowy and Wskazany share the same FROM, while Dodatkowy joins on the chosen
        ' RachunekBankowy Id. Every variant cross joins GetDummyTable(IloscKopii), so each payer
        ' row is repeated once per row that function returns.
        Select Case mvarDrukBlankietowLokale.TypRachunku
            Case CDrukBlankietowLokale.eTypRachunku.Podstawowy
                lObjCmd.From = "FROM V_PLATNICY_LOKALI INNER JOIN tbPozycjeSlownikow ON V_PLATNICY_LOKALI.IdPlatnika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbRachunkiBankowe ON tbPozycjeSlownikow.IdRachunkuBankowegoZ = tbRachunkiBankowe.Id CROSS JOIN GetDummyTable(" & mvarDrukBlankietowLokale.IloscKopii & ") GetDummyTable"
            Case CDrukBlankietowLokale.eTypRachunku.Dodatkowy
                lObjCmd.From = "FROM V_PLATNICY_LOKALI INNER JOIN tbPozycjeSlownikow ON V_PLATNICY_LOKALI.IdPlatnika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbRachunkiBankowePozycjiSlownika ON tbPozycjeSlownikow.Id = tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika AND tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = " & mvarDrukBlankietowLokale.KontoRachunekDodatkowy.RachunekBankowy.Id & " CROSS JOIN GetDummyTable(" & mvarDrukBlankietowLokale.IloscKopii & ") GetDummyTable"
            Case CDrukBlankietowLokale.eTypRachunku.Wskazany
                lObjCmd.From = "FROM V_PLATNICY_LOKALI INNER JOIN tbPozycjeSlownikow ON V_PLATNICY_LOKALI.IdPlatnika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbRachunkiBankowe ON tbPozycjeSlownikow.IdRachunkuBankowegoZ = tbRachunkiBankowe.Id CROSS JOIN GetDummyTable(" & mvarDrukBlankietowLokale.IloscKopii & ") GetDummyTable"
        End Select
        lObjCmd.OrderBy = "ORDER BY V_PLATNICY_LOKALI.IdLokalu"
        ' A Lokal filter takes precedence over a Budynek filter. With neither set, no location
        ' filter is added.
        If Not IsNothing(mvarDrukBlankietowLokale.Lokal) Then
            lObjCmd.WhereItems.Add("V_PLATNICY_LOKALI.IdLokalu = " & mvarDrukBlankietowLokale.Lokal.Id)
        ElseIf Not IsNothing(mvarDrukBlankietowLokale.Budynek) Then
            lObjCmd.WhereItems.Add("V_PLATNICY_LOKALI.IdBudynku = " & mvarDrukBlankietowLokale.Budynek.Id)
        End If
        ' Only rows whose DataOd to DataDo range contains the date part of Data are kept, with
        ' both ends inclusive.
        lObjCmd.WhereItems.Add("@Data >= V_PLATNICY_LOKALI.DataOd AND @Data <= V_PLATNICY_LOKALI.DataDo")
        lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Data", mvarDrukBlankietowLokale.Data.Date))
        lObjTable.SqlCommand = lObjCmd
        Tables.Add(lObjTable)

        lObjTable = New CReportTable("tbBudynki")
        lObjCmd = New CSqlCommand
        ' For Dodatkowy, every building's NrEw is replaced by the NrKonta of
        ' KontoRachunekDodatkowy.
        Select Case mvarDrukBlankietowLokale.TypRachunku
            Case CDrukBlankietowLokale.eTypRachunku.Dodatkowy : lObjCmd.Command = "SELECT Id, '" & Replace(mvarDrukBlankietowLokale.KontoRachunekDodatkowy.NrKonta, "'", "''") & "' AS NrEw"
            Case Else : lObjCmd.Command = "SELECT Id, NrEw "
        End Select
        lObjCmd.From = "FROM tbBudynki"
        lObjTable.SqlCommand = lObjCmd
        Tables.Add(lObjTable)

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        ' Both title lines are passed upper-cased as text formula fields.
        FormulaFields.Add(New CReportFormulaField("Tytulem01", UCase(mvarDrukBlankietowLokale.Tytulem01), CReportFormulaField.FieldType.Text))
        FormulaFields.Add(New CReportFormulaField("Tytulem02", UCase(mvarDrukBlankietowLokale.Tytulem02), CReportFormulaField.FieldType.Text))
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Blankiety wpłat"
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function
End Class
