''' <summary>
''' Report "CzlOsoba" for one dictionary entry. The base query supplies the person's member details
''' in tbMainTable. A second table, tbLokale, lists the premises linked to that person, with
''' building, type, status, person role and share.
''' </summary>
Public Class CReportCzlOsoba
    Inherits CBaseReportCzl

    Public Sub New(ByVal lObjPozycjaslownika As CPozycjaSlownika)
        MyBase.New("CzlOsoba", lObjPozycjaslownika)
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable = Nothing
        Dim lObjSqlCmd As CSqlCommand = Nothing

        ' The base call must come first: it adds tbMainTable, restricted to this entry's Id,
        ' together with the formula fields.
        Call MyBase.PrepareReportTables()

        lObjSqlCmd = New CSqlCommand
        lObjTable = New CReportTable("tbLokale")

        lObjSqlCmd.Command = "SELECT tbLokale.Id, tbLokale.IdBudynku, tbBudynki.Sort AS SortBudynku, tbBudynki.Nazwa AS NazwaBudynku," & _
        " tbBudynki.Ulica AS UlicaBudynku, tbBudynki.Poczta AS PocztaBudynku, tbLokale.IdTypuLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu," & _
        " tbLokale.IdStatusuLokalu, tbStatusyLokali.Nazwa AS NazwaStatusuLokalu, tbOsobyLokali.IdRodzajuOsoby, tbRodzajeOsobLokali.Nazwa AS NazwaRodzajuOsoby," & _
        " tbLokale.NrLokalu, tbOsobyLokali.UdzialWLokalu, tbLokale.Powierzchnia, tbLokale.PowierzchniaDod, tbLokale.PowierzchniaDod2, tbLokale.IloscOsob," & _
        " tbLokale.IloscIzb, tbLokale.Udzial, tbLokale.Poziom, tbLokale.NrKw, tbOsobyLokali.IdOsoby"
        ' A premises row appears only if it has type, building and person-role rows. The status
        ' join is outer, so premises without a status still show.
        lObjSqlCmd.From = "FROM  tbLokale INNER JOIN tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id INNER JOIN tbOsobyLokali ON" & _
        " tbLokale.Id = tbOsobyLokali.IdLokalu INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbRodzajeOsobLokali ON" & _
        " tbOsobyLokali.IdRodzajuOsoby = tbRodzajeOsobLokali.Id LEFT OUTER JOIN tbStatusyLokali ON tbLokale.IdStatusuLokalu = tbStatusyLokali.Id"

        lObjSqlCmd.WhereItems.Add("tbOsobyLokali.IdOsoby = " & mvarPozycjaSlownika.Id)

        lObjTable.SqlCommand = lObjSqlCmd
        Tables.Add(lObjTable)
    End Sub

    ''' <summary>
    ''' An empty title replaces the base "Członkowie".
    ''' </summary>
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return ""
        End Get
    End Property

End Class
