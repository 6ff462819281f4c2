' Builds a dataset report that sums item quantities from rent documents for each estate, building,
' premises, owner and selected component, and adds two in-memory tables describing the chosen
' components and their price items. PrepareReportTables assembles the SQL from the print settings,
' the document filter and an optional single document, and registers the formula fields.
' ReportDataSet then loads the registered SQL table and appends tbSkladniki and
' tbPozycjeSkladnika, both keyed by IdSkladnika. The three constructor arguments are held in
' fields and read by both members.
Imports System.Data.SqlClient

Public Class CReportTarczaEnergetyczna
    Inherits CBaseReport

    ''' <summary>
    ''' Supplies the selected components, their prices and price items, and the texts passed as
    ''' formula fields.
    ''' </summary>
    Private mvarPrintTarczaEnergetyczna As CPrintTarczaEnergetyczna
    ''' <summary>
    ''' Supplies the period, status and location conditions applied to the query.
    ''' </summary>
    Private mvarFiltrDokumentyCzynszowe As CFiltrDokumentyCzynszowe
    ''' <summary>
    ''' When not Nothing, narrows the query to the premises of this one document.
    ''' </summary>
    Private mvarDokumentCzynszowy As CDokumentCzynszowy


    ''' <summary>
    ''' Only the document may be Nothing; the print settings and the filter are dereferenced without
    ''' a check.
    ''' </summary>
    Public Sub New(ByVal lObjPrintTarczaEnergetyczna As CPrintTarczaEnergetyczna,
                   ByVal lObjFiltrDokumentyCzynszowe As CFiltrDokumentyCzynszowe,
                   ByVal lObjDokumentCzynszowy As CDokumentCzynszowy)
        MyBase.new("TarczaEnergetyczna")
        mvarPrintTarczaEnergetyczna = lObjPrintTarczaEnergetyczna
        mvarFiltrDokumentyCzynszowe = lObjFiltrDokumentyCzynszowe
        mvarDokumentCzynszowy = lObjDokumentCzynszowy
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lRepTable As CReportTable
        Dim lSqlCommand As CSqlCommand

        lSqlCommand = New CSqlCommand
        lRepTable = New CReportTable("tbMainTable")
        ' Sum(pdc.Ilosc) totals quantities over every matching document in the period, so each
        ' result row is one premises, owner and component combination; every non-aggregated column
        ' selected here must also appear in GROUP BY.
        lSqlCommand.Command = "SELECT OS.Sort AS SortOsiedla,OS.Id AS IdOsiedla,BUD.Sort AS SortBudynku,BUD.Id AS IdBudynku,LOK.Sort AS SortLokalu,LOK.Id AS IdLokalu," & _
                              " DC.IdWlasciciela, PS.Nazwa AS NazwaWlasciciela, PS.Ulica AS UlicaWlasciciela, " & _
                              " PS.Poczta AS PocztaWlasciciela, BUD.Ulica AS UlicaBudynku, TL.Nazwa AS NazwaTypuLokalu, " & _
                              " LOK.NrLokalu, SKL.Id AS IdSkladnika, Sum(pdc.Ilosc) AS Ilosc"
        ' Inner joins drop items whose premises, document type, premises type, building, estate,
        ' period, owner dictionary entry or component is missing.
        lSqlCommand.From = "FROM tbDokumentyCzynszowe DC" & _
                           " INNER JOIN tbPozycjeDokumentowCzynszowych PDC ON DC.Id = pdc.IdDokumentuCzynszowego" & _
                           " INNER JOIN tbLokale LOK ON dc.IdLokalu = LOK.Id" & _
                           " INNER JOIN tbTypyDokumentowCzynszowych TDC ON TDC.Id = LOK.IdTypuDokumentuCzynszowego" & _
                           " INNER JOIN tbTypyLokali TL ON TL.Id = LOK.IdTypuLokalu" & _
                           " INNER JOIN tbBudynki BUD ON LOK.IdBudynku = BUD.Id" & _
                           " INNER JOIN tbOsiedla OS ON OS.Id = BUD.IdOsiedla" & _
                           " INNER JOIN tbOkresy OKR ON dc.IdOkresu = OKR.Id" & _
                           " INNER JOIN tbPozycjeSlownikow PS ON dc.IdWlasciciela = ps.Id" & _
                           " INNER JOIN tbSkladniki SKL ON pdc.IdSkladnika = SKL.Id"
        lSqlCommand.GroupBy = "GROUP BY OS.Sort,OS.Id,BUD.Sort,BUD.id,LOK.Sort,LOK.id, dc.IdWlasciciela, PS.Nazwa, LOK.Id , PS.Ulica, PS.Poczta, BUD.Ulica, TL.Nazwa , LOK.NrLokalu, SKL.Id"
        ' Sort columns come before Ids, so premises with equal sort values still stay grouped by
        ' their Id.
        lSqlCommand.OrderBy = "ORDER BY OS.Sort,OS.Id,BUD.Sort,BUD.id,LOK.Sort,LOK.id"
        ' Only premises whose document type is flagged Zaliczka are included.
        lSqlCommand.WhereItems.Add("TDC.Zaliczka = " & CApp.YesNo.Yes)

        Dim lStrWhereSkladniki As String = ""

        ' Joins the selected component Ids into a comma list; components 3 and 7 give the
        ' condition PDC.IdSkladnika IN (3,7).
        For Each lObjSkladnik As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik In mvarPrintTarczaEnergetyczna.Skladniki
            If lStrWhereSkladniki = "" Then
                lStrWhereSkladniki &= lObjSkladnik.Skladnik.Id
            Else
                lStrWhereSkladniki &= "," & lObjSkladnik.Skladnik.Id
            End If
        Next
        lSqlCommand.WhereItems.Add("PDC.IdSkladnika IN (" & lStrWhereSkladniki & ")")

        ' Both period bounds are inclusive.
        lSqlCommand.WhereItems.Add("OKR.RokMiesiac >= " & mvarFiltrDokumentyCzynszowe.OkresKsiegowy.OkresOd.RokMiesiac)
        lSqlCommand.WhereItems.Add("OKR.RokMiesiac <= " & mvarFiltrDokumentyCzynszowe.OkresKsiegowy.OkresDo.RokMiesiac)

        ' A given document limits the report to its premises, not to that document alone; every
        ' document of those premises in the period still counts.
        If Not IsNothing(mvarDokumentCzynszowy) Then
            lSqlCommand.WhereItems.Add("DC.IdLokalu = " & mvarDokumentCzynszowy.Lokal.Id)
        End If

        ' Only the Bufor and Ksiegi statuses add a condition; any other status value leaves
        ' DC.Ksiegi unfiltered.
        If mvarFiltrDokumentyCzynszowe.StatusDokumentu.Is = True Then
            Select Case mvarFiltrDokumentyCzynszowe.StatusDokumentu.Value
                Case CBaseDokument.eStatusType.Bufor
                    lSqlCommand.WhereItems.Add("DC.Ksiegi = " & CApp.YesNo.No)
                Case CBaseDokument.eStatusType.Ksiegi
                    lSqlCommand.WhereItems.Add("DC.Ksiegi = " & CApp.YesNo.Yes)
            End Select
        End If
        ' Each optional filter adds an equality condition only when its Is flag is set.
        If mvarFiltrDokumentyCzynszowe.TypLokalu.Is = True Then lSqlCommand.WhereItems.Add("TL.Id = " & mvarFiltrDokumentyCzynszowe.TypLokalu.Item.Id)
        If mvarFiltrDokumentyCzynszowe.Osiedle.Is = True Then lSqlCommand.WhereItems.Add("OS.Id = " & mvarFiltrDokumentyCzynszowe.Osiedle.Item.Id)
        If mvarFiltrDokumentyCzynszowe.Budynek.Is = True Then lSqlCommand.WhereItems.Add("BUD.Id = " & mvarFiltrDokumentyCzynszowe.Budynek.Item.Id)
        If mvarFiltrDokumentyCzynszowe.Lokal.Is = True Then lSqlCommand.WhereItems.Add("LOK.Id = " & mvarFiltrDokumentyCzynszowe.Lokal.Item.Id)
        If mvarFiltrDokumentyCzynszowe.Typ.Is = True Then lSqlCommand.WhereItems.Add("TDC.Id = " & mvarFiltrDokumentyCzynszowe.Typ.Typ.Id)
        If mvarFiltrDokumentyCzynszowe.EmailSendOplatyPlatnik.Is = True Then
            ' CInt makes the flag value appear in the SQL text as a number.
            lSqlCommand.WhereItems.Add("PS.EmailSendOplaty = " & CInt(mvarFiltrDokumentyCzynszowe.EmailSendOplatyPlatnik.Value))
        End If

        lRepTable.SqlCommand = lSqlCommand
        Tables.Add(lRepTable)


        AddFormulaFields(eFieldsType.UserName)
        FormulaFields.Add(New CReportFormulaField("TrescPodsumowania", mvarPrintTarczaEnergetyczna.TrescPodsumowania))
        ' IloscMiesiecyRok is the only field here given an explicit Decimal type.
        FormulaFields.Add(New CReportFormulaField("IloscMiesiecyRok", mvarPrintTarczaEnergetyczna.IloscMiesiecyRok, CReportFormulaField.FieldType.Decimal))
        FormulaFields.Add(New CReportFormulaField("Tekst", mvarPrintTarczaEnergetyczna.Tekst.Tresc))
        AddFormulaFields(eFieldsType.NaglowekStopka)
    End Sub

    Protected Overrides ReadOnly Property ReportDataSet As System.Data.DataSet
        Get
            Dim lDataSetRep As DataSet
            Dim lDataTable As DataTable
            Dim lDataRow As DataRow

            ' Starts from the dataset created for the tables registered in PrepareReportTables,
            ' then appends two tables built in memory.
            lDataSetRep = ObjApp.Db.CreateDataSet(Tables)

            ' One row per selected component, in the order of Skladniki; the prices come from the
            ' print settings, not from the database.
            lDataTable = New System.Data.DataTable("tbSkladniki")
            lDataTable.Columns.Add(New DataColumn("IdSkladnika", Type.GetType("System.Int32")))
            lDataTable.Columns.Add(New DataColumn("BPozycje", Type.GetType("System.Int32")))
            lDataTable.Columns.Add(New DataColumn("NazwaSkladnika", Type.GetType("System.String")))
            lDataTable.Columns.Add(New DataColumn("CenaZalBezTarczy", Type.GetType("System.Decimal")))
            lDataTable.Columns.Add(New DataColumn("CenaZalTarcza", Type.GetType("System.Decimal")))
            For Each lObjSkladnik As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik In mvarPrintTarczaEnergetyczna.Skladniki
                lDataRow = lDataTable.NewRow
                lDataRow("IdSkladnika") = lObjSkladnik.Skladnik.Id
                ' BPozycje tells the report whether a component has price sub-items, stored as the
                ' CApp.YesNo value rather than a Boolean.
                If lObjSkladnik.Pozycje.Count > 0 Then lDataRow("BPozycje") = CApp.YesNo.Yes Else lDataRow("BPozycje") = CApp.YesNo.No
                lDataRow("NazwaSkladnika") = lObjSkladnik.Skladnik.Nazwa
                lDataRow("CenaZalBezTarczy") = lObjSkladnik.CenaZalBezTarczy
                lDataRow("CenaZalTarcza") = lObjSkladnik.CenaZalTarcza
                lDataTable.Rows.Add(lDataRow)
            Next
            ' AcceptChanges marks the added rows as unchanged before the table joins the dataset.
            lDataTable.AcceptChanges()
            lDataSetRep.Tables.Add(lDataTable)

            ' One row per price item of each component, carrying the parent's IdSkladnika; a
            ' component with three items adds three rows here and has BPozycje set to Yes in
            ' tbSkladniki.
            lDataTable = New System.Data.DataTable("tbPozycjeSkladnika")
            lDataTable.Columns.Add(New DataColumn("IdSkladnika", Type.GetType("System.Int32")))
            lDataTable.Columns.Add(New DataColumn("Nazwa", Type.GetType("System.String")))
            lDataTable.Columns.Add(New DataColumn("CenaDostBezTarczy", Type.GetType("System.Decimal")))
            lDataTable.Columns.Add(New DataColumn("CenaDostTarcza", Type.GetType("System.Decimal")))
            For Each lObjSkladnik As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik In mvarPrintTarczaEnergetyczna.Skladniki
                For Each lObjPozSkladnika As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika In lObjSkladnik.Pozycje
                    lDataRow = lDataTable.NewRow
                    lDataRow("IdSkladnika") = lObjSkladnik.Skladnik.Id
                    lDataRow("Nazwa") = lObjPozSkladnika.Nazwa
                    lDataRow("CenaDostBezTarczy") = lObjPozSkladnika.CenaDostBezTarczy
                    lDataRow("CenaDostTarcza") = lObjPozSkladnika.CenaDostTarcza
                    lDataTable.Rows.Add(lDataRow)
                Next
            Next
            lDataTable.AcceptChanges()
            lDataSetRep.Tables.Add(lDataTable)

            ' A new dataset is built on each read of this property.
            ReportDataSet = lDataSetRep
        End Get
    End Property

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Tytul = "Obowiązek informacyjny - tarcza energetyczna"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            ' No criteria text is supplied for this report.
            Kryteria = ""
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        ' True matches the dataset that this class supplies through ReportDataSet.
        IsDataSetReport = True
    End Function

End Class
