''' <summary>
''' Lists tbLokale rows with their building, property, estate, type, document type and owner details
''' into table tbZasoby, sorted by estate, building and row order. The CFiltrZasoby passed in both
''' updates the SQL command and supplies the criteria text, so the data and the criteria come from
''' the same filter.
''' </summary>
Public Class CReportZasobyLokale
    Inherits CBaseReport

    Private mvarFiltr As CFiltrZasoby

    Friend Sub New(lObjFiltr As CFiltrZasoby)
        MyBase.New("ZasobyLokale")
        mvarFiltr = lObjFiltr
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand
        lObjTable = New CReportTable("tbZasoby")
        ' The LEFT JOIN to tbPlatnicyLokali gives one row per payer record. A tbLokale row with
        ' several records appears several times, and one with none appears once with empty DataOd
        ' and owner columns. tbPozycjeSlownikow is joined twice, but only the PSWL alias, linked
        ' through IdWlasciciela, supplies columns.
        lObjSqlCommand.Command = "" & _
            "SELECT B.IdOsiedla, O.Sort AS SortOsiedla, O.Nazwa AS NazwaOsiedla, L.IdBudynku, " & _
            "B.Sort AS SortBudynku, B.Nazwa AS NazwaBudynku, B.IdNieruchomosci, N.Sort AS SortNieruchomosci, N.Nazwa AS NazwaNieruchomosci, " & _
            "L.Id AS IdLokalu, L.Sort AS SortLokalu, L.IdTypuLokalu, TL.Nazwa AS NazwaTypuLokalu, L.NrLokalu, L.Powierzchnia, " & _
            "L.PowierzchniaDod, L.IloscOsob, L.IloscIzb, L.Udzial, L.IdTypuDokumentuCzynszowego, " & _
            "TDC.Nazwa AS NazwaTypuDokumentuCzynszowego, L.Cecha, L.PowierzchniaDod2, PL.DataOd, " & _
            "PSWL.Nazwa AS NazwaWlasciciela, PSWL.Ulica AS UlicaWlasciciela"
        lObjSqlCommand.From = "" & _
            "FROM  tbLokale L INNER JOIN  tbBudynki B ON L.IdBudynku = B.Id INNER JOIN  tbNieruchomosci N ON B.IdNieruchomosci = N.Id INNER JOIN  " & _
            "tbOsiedla O ON B.IdOsiedla = O.Id INNER JOIN  tbTypyLokali TL ON L.IdTypuLokalu = TL.Id LEFT JOIN  tbTypyDokumentowCzynszowych TDC ON " & _
            "L.IdTypuDokumentuCzynszowego = TDC.Id LEFT JOIN  tbPlatnicyLokali PL ON L.Id = PL.IdLokalu LEFT JOIN  tbPozycjeSlownikow PSPL ON PL.IdPlatnika = PSPL.Id LEFT JOIN  " & _
            "tbPozycjeSlownikow PSWL ON PL.IdWlasciciela = PSWL.Id"


        ' Orders by the Sort columns of estate, building and row, and uses NrLokalu to break ties.
        lObjSqlCommand.OrderBy = "ORDER BY O.Sort, B.Sort, L.Sort, L.NrLokalu"

        ' The filter updates the command with its own conditions before it is attached to the
        ' table.
        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        SelectionFormula = ""
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
        ' The three area captions come from ObjApp.Config, so the column headings follow the
        ' configured names.
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchni", ObjApp.Config.NazwaPowierzchni))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod", ObjApp.Config.NazwaPowierzchniDod))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod2", ObjApp.Config.NazwaPowierzchniDod2))

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Zestawienie lokali"
        End Get
    End Property

    ' w zaleznosci od raportu zwroci wartosc true/false
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Reuses the filter's own text, so the criteria describe the conditions the filter applied.
    ''' </summary>
    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property


End Class
