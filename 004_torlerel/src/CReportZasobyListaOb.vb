''' <summary>
''' Sums premises shares per building and per owner for the payer assignments in effect on a chosen
''' date. The result is the single "tbMainTable" table of the "ZasobyListaOb" report. The caller
''' supplies the date, the title text and, optionally, one building to limit the result.
''' </summary>
Public Class CReportZasobyListaOb
    Inherits CBaseReport

    Private mvarData As Date = Nothing
    Private mvarBudynek As CBudynek = Nothing
    Private mvarTytul As String = ""

    Public Sub New(ByVal lData As Date, ByVal lStrTytul As String, Optional ByVal lObjBudynek As CBudynek = Nothing)
        MyBase.New("ZasobyListaOb")

        mvarData = lData

        mvarTytul = lStrTytul
        mvarBudynek = lObjBudynek
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As New CSqlCommand
        Dim lObjTable As CReportTable

        lObjTable = New CReportTable("tbMainTable")

        ' Udzial is summed per group: two premises in one building, with shares 0.3 and 0.2 and
        ' the same owner, give one row with 0.5.
        lObjSqlCmd.Command = "SELECT tbBudynki.Id AS IdBudynku, tbBudynki.Sort AS SortBudynku, tbBudynki.Nazwa AS NazwaBudynku, tbPozycjeSlownikow.Sort AS SortPozycjiSlownika," & _
            " tbPozycjeSlownikow.Id AS IdPozycjiSlownika, tbPozycjeSlownikow.Nazwa AS NazwaPozycjislownika, SUM(tbLokale.Udzial) AS Udzial"
        lObjSqlCmd.From = "FROM  tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbPlatnicyLokali ON" & _
            " tbLokale.Id = tbPlatnicyLokali.IdLokalu INNER JOIN tbPozycjeSlownikow ON tbPlatnicyLokali.IdWlasciciela = tbPozycjeSlownikow.Id"

        lObjSqlCmd.GroupBy = "GROUP BY tbBudynki.Id, tbBudynki.Sort, tbBudynki.Nazwa, tbPozycjeSlownikow.Sort," & _
        " tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa"

        ' An assignment counts only if its period covers the date, starting on or before it and
        ' ending on or after it.
        lObjSqlCmd.WhereItems.Add("tbPlatnicyLokali.DataOd <= @DataOd AND tbPlatnicyLokali.DataDo >= @DataDo")
        If Not IsNothing(mvarBudynek) Then
            lObjSqlCmd.WhereItems.Add("tbLokale.IdBudynku = " & mvarBudynek.Id)
        End If


        ' Both parameters carry the same day with its time part dropped, so both comparisons use
        ' midnight of the chosen day.
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", mvarData.Date))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", mvarData.Date))

        lObjTable.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTable)

        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Tytul)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Tytul = mvarTytul
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Kryteria = ""
        End Get
    End Property
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function


End Class
