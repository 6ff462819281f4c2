''' <summary>
''' Sums rent-document line quantities and net, VAT and gross amounts per estate, building,
''' component and unit of measure. The rows are narrowed by a document filter and a component
''' filter. PrepareReportTables builds one grouped, ordered table plus the standard formula fields.
''' Kryteria joins both filters' descriptions with a line break.
''' </summary>
Public Class CReportDokCzSklBud
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyCzynszowe
    Private mvarFiltrSkladniki As CFiltrDokumentyCzSkl

    Public Sub New(lObjFiltr As CFiltrDokumentyCzynszowe, lObjFiltrSkladniki As CFiltrDokumentyCzSkl)
        MyBase.New("DokCzSklBud")

        mvarFiltr = lObjFiltr
        mvarFiltrSkladniki = lObjFiltrSkladniki
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As New CSqlCommand

        lObjTable = New CReportTable("tbMainTable")

        lObjSqlCommand.Command = "SELECT BUD.IdOsiedla, OS.Sort AS SortOsiedla, OS.Nazwa AS NazwaOsiedla, LOK.IdBudynku, BUD.Sort AS SortBudynku, BUD.Nazwa AS NazwaBudynku, PD.IdSkladnika, SKL.IdZestawuSkladnikow, SKL.Sort AS SortSkladnika, SKL.Nazwa, SUM(PD.Ilosc) AS Ilosc, PD.IdJm, JM.Nazwa AS NazwaJm, SUM(PD.WrNetto) AS WrNetto, SUM(PD.WrVat) AS WrVat, SUM(PD.WrBrutto) AS WrBrutto"

        ' Lines are inner-joined here, so documents with no lines contribute nothing. The
        ' component name comes out as a column called Nazwa, with no alias.
        lObjSqlCommand.From = "FROM  tbDokumentyCzynszowe AS DC INNER JOIN tbTypyDokumentowCzynszowych TDC ON DC.IdTypuDokumentu = TDC.Id INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id INNER JOIN tbPozycjeSlownikow AS PLAT ON PLAT.Id = DC.IdPlatnika INNER JOIN tbPozycjeSlownikow AS WL ON WL.Id = DC.IdWlasciciela INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id INNER JOIN tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id INNER JOIN tbPozycjeDokumentowCzynszowych AS PD ON DC.Id = PD.IdDokumentuCzynszowego INNER JOIN tbSkladniki AS SKL ON PD.IdSkladnika = SKL.Id INNER JOIN tbJm AS JM ON PD.IdJm = JM.Id INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id"

        ' IdJm stays in the grouping, so quantities of one component in different units are never
        ' added together: 5 in one unit and 2 in another remain two rows.
        lObjSqlCommand.GroupBy = "GROUP BY BUD.IdOsiedla, OS.Sort, OS.Nazwa, LOK.IdBudynku, BUD.Sort, BUD.Nazwa, PD.IdSkladnika, SKL.IdZestawuSkladnikow, SKL.Sort, SKL.Nazwa, PD.IdJm, JM.Nazwa"
        ' Sort values come first and ids follow them, so estates, buildings or components sharing
        ' a sort value still stay grouped. SortOsiedla, SortBudynku and SortSkladnika are the
        ' SELECT aliases.
        lObjSqlCommand.OrderBy = "ORDER BY SortOsiedla, BUD.IdOsiedla, SortBudynku, LOK.IdBudynku, SKL.IdZestawuSkladnikow, SortSkladnika, PD.IdSkladnika"

        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
        ' Both filters feed this single query.
        mvarFiltrSkladniki.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Dokumenty czynszowe - składniki dla budynków"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            Return mvarFiltr.ToText() & vbCrLf & mvarFiltrSkladniki.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
