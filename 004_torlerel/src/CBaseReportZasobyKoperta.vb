''' <summary>
''' Builds a single envelope table, tbKoperty, with owner, payer and optional recipient addresses
''' for each premises, taken from the payer assignments in force on a given date. The constructor
''' stores that date plus an optional building and premises. PrepareReportTables turns the building
''' and premises into WHERE conditions and passes the date as two parameters. Rows are sorted by
''' building and then by premises.
''' </summary>
Public MustInherit Class CBaseReportZasobyKoperta
    Inherits CBaseReport
    Private mvarBudynek As CBudynek = Nothing
    Private mvarLokal As CLokal = Nothing
    Private mvarDataPlatnika As DateTime

    ''' <summary>
    ''' Building and premises may both be Nothing, which lists every premises. Giving a building
    ''' limits the rows to it, and giving a premises limits them to that one.
    ''' </summary>
    Friend Sub New(ByVal lStrReportName As String, ByVal lDataPlatnika As DateTime, ByVal lObjBudynek As CBudynek, ByVal lObjLokal As CLokal)
        MyBase.new(lStrReportName)
        mvarBudynek = lObjBudynek
        mvarLokal = lObjLokal
        mvarDataPlatnika = lDataPlatnika
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim Tbl As CReportTable
        Dim SqlCmd As CSqlCommand
        SqlCmd = New CSqlCommand
        Tbl = New CReportTable("tbKoperty")
        SqlCmd = New CSqlCommand

        SqlCmd.Command = "SELECT tbBudynki.Sort AS SortBudynku, " &
            "tbBudynki.Id AS IdBudynku, tbLokale.Sort AS SortLokalu, " &
            "tbLokale.Id, tbWlasciciele.Id AS IdWlasciciela, " &
            "tbWlasciciele.Nazwa AS NazwaWlasciciela, " &
            "tbWlasciciele.Miejscowosc AS MiejscowoscWlasciciela, " &
            "tbWlasciciele.Ulica AS UlicaWlasciciela, " &
            "tbWlasciciele.Poczta AS PocztaWlasciciela, " &
            "tbPlatnicy.Id AS IdPlatnika, tbPlatnicy.Nazwa AS NazwaPlatnika, " &
            "tbPlatnicy.Miejscowosc AS MiejscowoscPlatnika, " &
            "tbPlatnicy.Ulica AS UlicaPlatnika, tbPlatnicy.Poczta AS PocztaPlatnika, " &
            "tbOdbiorcy.Id AS IdOdbiorcy, tbOdbiorcy.Nazwa AS NazwaOdbiorcy, " &
            "tbOdbiorcy.Miejscowosc AS MiejscowoscOdbiorcy, " &
            "tbOdbiorcy.Ulica AS UlicaOdbiorcy, tbOdbiorcy.Poczta AS PocztaOdbiorcy"
        ' Owner and payer are inner-joined and so must exist. The recipient is left-joined, so
        ' premises without one still appear with NULL recipient columns.
        SqlCmd.From = "FROM  tbLokale INNER JOIN " &
            "tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN " &
            "tbPlatnicyLokali ON tbLokale.Id = tbPlatnicyLokali.IdLokalu INNER JOIN " &
            "tbPozycjeSlownikow AS tbWlasciciele ON " &
            "tbPlatnicyLokali.IdWlasciciela = tbWlasciciele.Id INNER JOIN " &
            "tbPozycjeSlownikow AS tbPlatnicy ON tbPlatnicyLokali.IdPlatnika = tbPlatnicy.Id " &
            "LEFT OUTER JOIN tbPozycjeSlownikow AS tbOdbiorcy ON " &
            "tbPlatnicyLokali.IdOdbiorcy = tbOdbiorcy.Id"
        SqlCmd.OrderBy = "ORDER BY SortBudynku, IdBudynku, SortLokalu, tbLokale.Id"
        ' An assignment matches when its range covers the date. With a date of the 10th, a range
        ' from the 1st to the 30th passes, while one ending on the 9th does not.
        SqlCmd.WhereItems.Add("tbPlatnicyLokali.DataOd <= @DataOd AND tbPlatnicyLokali.DataDo >= @DataDo")
        If Not IsNothing(mvarBudynek) Then
            SqlCmd.WhereItems.Add("tbLokale.IdBudynku = " & mvarBudynek.Id)
        End If
        If Not IsNothing(mvarLokal) Then
            SqlCmd.WhereItems.Add("tbLokale.Id = " & mvarLokal.Id)
        End If
        ' Both parameters carry only the date part of mvarDataPlatnika, so its time of day is
        ' dropped.
        SqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", mvarDataPlatnika.Date))
        SqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", mvarDataPlatnika.Date))
        Tbl.SqlCommand = SqlCmd
        Tables.Add(Tbl)
        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Koperty"
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
