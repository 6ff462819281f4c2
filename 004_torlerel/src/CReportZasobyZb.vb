''' <summary>
''' Summarises V_ZASOBY into table tbZasoby with one row per estate, building and IdTypuLokalu. Each
''' row sums Powierzchnia, PowierzchniaDod, PowierzchniaDod2, IloscOsob, IloscIzb and Udzial, and
''' counts its rows as Ilosc. The report takes no filter, so Kryteria is empty and no criteria
''' formula field is registered.
''' </summary>
Public Class CReportZasobyZb
    Inherits CBaseReport

    Friend Sub New()
        MyBase.New("ZasobyZb")
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand
        lObjTable = New CReportTable("tbZasoby")
        ' COUNT(*) counts the view rows in each group. For example, three rows of one type in a
        ' building give Ilosc 3, and each SUM adds up those three rows' values.
        lObjSqlCommand.Command = "" & _
                "SELECT IdOsiedla, SortOsiedla, NazwaOsiedla, " & _
                "IdBudynku, SortBudynku, NazwaBudynku, " & _
                "IdTypuLokalu, NazwaTypuLokalu, " & _
                "SUM(Powierzchnia) AS Powierzchnia, " & _
                "SUM(PowierzchniaDod) AS PowierzchniaDod, " & _
                "SUM(IloscOsob) AS IloscOsob, " & _
                "SUM(IloscIzb) AS IloscIzb, " & _
                "SUM(Udzial) AS Udzial, " & _
                "COUNT(*) AS Ilosc, " & _
                "SUM(PowierzchniaDod2) AS PowierzchniaDod2"
        lObjSqlCommand.From = "FROM V_ZASOBY"
        ' The Sort and Nazwa columns are grouped next to the ids only so they can be returned
        ' without being aggregated.
        lObjSqlCommand.GroupBy = "" & _
                "GROUP BY IdOsiedla, SortOsiedla, NazwaOsiedla, " & _
                "IdBudynku, SortBudynku, NazwaBudynku, " & _
                "IdTypuLokalu, NazwaTypuLokalu"

        ' No WHERE or ORDER BY is set, so the whole view is summarised.
        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        ' The configured captions label the three summed area columns.
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchni", ObjApp.Config.NazwaPowierzchni))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod", ObjApp.Config.NazwaPowierzchniDod))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod2", ObjApp.Config.NazwaPowierzchniDod2))

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Zestawienie zasobów"
        End Get
    End Property

    ' w zaleznosci od raportu zwroci wartosc true/false
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns an empty string because this report has no filter.
    ''' </summary>
    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return ""
        End Get
    End Property
End Class
