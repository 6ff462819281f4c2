''' <summary>
''' Report classes for CDokumentSprzedazy. Most are thin subclasses of CBaseReportDokSprzDok that
''' differ only in the report name given to the base constructor. The four document layouts accept a
''' filter and an optional document, while DokSprzLista, DokSprzRodz and DokSprzZestVat take only a
''' filter, and two of them fix their title. CReportDokSprzDokFvKor instead derives from CBaseReport
''' and builds its own data: PrepareReportTables registers header and position queries filtered by
''' the document Id, and ReportDataSet loads them and appends a tbSlownie table built from WrBrutto.
''' </summary>
Public Class CReportDokSprzDokFv
    Inherits CBaseReportDokSprzDok

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentySprzedazy, Optional ByVal lObjDokument As CDokumentSprzedazy = Nothing)
        MyBase.New("DokSprzDokFv", lObjFiltr, lObjDokument)
    End Sub

End Class

Public Class CReportDokSprzDokFu
    Inherits CBaseReportDokSprzDok

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentySprzedazy, Optional ByVal lObjDokument As CDokumentSprzedazy = Nothing)
        MyBase.New("DokSprzDokFu", lObjFiltr, lObjDokument)
    End Sub

End Class

Public Class CReportDokSprzDokRach
    Inherits CBaseReportDokSprzDok

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentySprzedazy, Optional ByVal lObjDokument As CDokumentSprzedazy = Nothing)
        MyBase.New("DokSprzDokRach", lObjFiltr, lObjDokument)
    End Sub

End Class

Public Class CReportDokSprzDokPar
    Inherits CBaseReportDokSprzDok

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentySprzedazy, Optional ByVal lObjDokument As CDokumentSprzedazy = Nothing)
        MyBase.New("DokSprzDokPar", lObjFiltr, lObjDokument)
    End Sub

End Class

''' <summary>
''' Inherits CBaseReport directly and must be given a document, since every query, the
''' source-document fields and the title read mvarDokument.
''' </summary>
Public Class CReportDokSprzDokFvKor
    Inherits CBaseReport

    ''' <summary>
    ''' Set only in the constructor; Adresat falls back to the base when it is Nothing, but
    ''' PrepareReportTables, FillKwotySlownie and Tytul dereference it directly.
    ''' </summary>
    Private mvarDokument As CDokumentSprzedazy = Nothing

    Public Sub New(ByVal lObjDokument As CDokumentSprzedazy)
        MyBase.New("DokSprzDokFvKor")
        mvarDokument = lObjDokument
    End Sub

    ''' <summary>
    ''' The addressee is the document's Kontrahent when a document is set, otherwise whatever
    ''' CBaseReport.Adresat returns.
    ''' </summary>
    Public Overrides Function Adresat() As CPozycjaSlownika

        If Not IsNothing(mvarDokument) Then
            Return mvarDokument.Kontrahent
        Else
            Return MyBase.Adresat()
        End If

    End Function

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjCmd As CSqlCommand

        lObjCmd = New CSqlCommand()
        lObjTable = New CReportTable("tbDokumenty")
        ' The joins to tbRodzajeDokumentowSprzedazy, tbSposobyZaplaty and tbMagazyny are INNER, so
        ' the header row disappears if any of them is missing. tbPozycjeSlownikow is LEFT-joined
        ' twice, as itself for IdKontrahenta and as tbPozycjeSlownikow_1 for IdOdbiorcy, so an
        ' absent party leaves its columns null.
        lObjCmd.Command = "SELECT tbDokumentySprzedazy.Id, tbDokumentySprzedazy.OwnerId, tbDokumentySprzedazy.IdOkresu, tbDokumentySprzedazy.RokMiesiac, tbDokumentySprzedazy.NrKolejny, tbDokumentySprzedazy.DataDokumentu, tbDokumentySprzedazy.NrDokumentu, tbDokumentySprzedazy.Tresc, tbDokumentySprzedazy.Ksiegi, tbDokumentySprzedazy.IdRodzajuDokumentu, tbRodzajeDokumentowSprzedazy.Symbol AS SymbolRodzajuDokumentu, tbRodzajeDokumentowSprzedazy.Sort AS SortRodzajuDokumentu, tbRodzajeDokumentowSprzedazy.Nazwa AS NazwaRodzajuDokumentu, tbDokumentySprzedazy.WrNetto, tbDokumentySprzedazy.WrVat, tbDokumentySprzedazy.WrBrutto, tbDokumentySprzedazy.VatOd, tbDokumentySprzedazy.DataZdarzenia, tbDokumentySprzedazy.TerminPlatnosci, tbDokumentySprzedazy.IdSposobuZaplaty, tbSposobyZaplaty.Nazwa AS NazwaSposobuZaplaty, tbDokumentySprzedazy.NrRachunkuBankowego, tbDokumentySprzedazy.Fiskalny, tbDokumentySprzedazy.Zatwierdzony, tbDokumentySprzedazy.IdMagazynu, tbMagazyny.Symbol AS SymbolMagazynu, tbMagazyny.Sort AS SortMagazynu,tbMagazyny.Nazwa AS NazwaMagazynu, tbDokumentySprzedazy.IdKontrahenta, tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbPozycjeSlownikow.Miejscowosc AS MiejscowoscKontrahenta, tbPozycjeSlownikow.Ulica AS UlicaKontrahenta, tbPozycjeSlownikow.Poczta AS PocztaKontrahenta, tbPozycjeSlownikow.Nip AS NipKontrahenta, tbPozycjeSlownikow.Email AS EmailKontrahenta, tbDokumentySprzedazy.IdOdbiorcy, tbPozycjeSlownikow_1.Nazwa AS NazwaOdbiorcy, tbPozycjeSlownikow_1.Miejscowosc AS MiejscowoscOdbiorcy, tbPozycjeSlownikow_1.Ulica AS UlicaOdbiorcy, tbPozycjeSlownikow_1.Poczta AS PocztaOdbiorcy, tbPozycjeSlownikow_1.Nip AS NipOdbiorcy, tbPozycjeSlownikow_1.Email AS EmailOdbiorcy, tbDokumentySprzedazy.KsefNumber"
        lObjCmd.From = "FROM  tbDokumentySprzedazy INNER JOIN tbRodzajeDokumentowSprzedazy ON tbDokumentySprzedazy.IdRodzajuDokumentu = tbRodzajeDokumentowSprzedazy.Id INNER JOIN tbSposobyZaplaty ON tbDokumentySprzedazy.IdSposobuZaplaty = tbSposobyZaplaty.Id INNER JOIN tbMagazyny ON tbDokumentySprzedazy.IdMagazynu = tbMagazyny.Id LEFT OUTER JOIN tbPozycjeSlownikow AS tbPozycjeSlownikow_1 ON tbDokumentySprzedazy.IdOdbiorcy = tbPozycjeSlownikow_1.Id LEFT OUTER JOIN tbPozycjeSlownikow ON tbDokumentySprzedazy.IdKontrahenta = tbPozycjeSlownikow.Id"
        ' With the filter on a single Id, this ordering takes effect only if more than one row
        ' matches that Id.
        lObjCmd.OrderBy = "ORDER BY tbDokumentySprzedazy.RokMiesiac, tbRodzajeDokumentowSprzedazy.Sort, tbDokumentySprzedazy.IdRodzajuDokumentu, tbDokumentySprzedazy.NrKolejny"
        lObjCmd.WhereItems.Add("tbDokumentySprzedazy.Id = " & mvarDokument.Id)
        lObjTable.SqlCommand = lObjCmd
        Tables.Add(lObjTable)

        lObjCmd = New CSqlCommand()
        lObjTable = New CReportTable("tbPozycje")
        ' Each position row repeats header columns such as IdMagazynu, RokMiesiac and
        ' DataDokumentu, so the row carries them without a join back to tbDokumenty.
        lObjCmd.Command = "SELECT tbDokumentySprzedazy.IdMagazynu, tbDokumentySprzedazy.IdRodzajuDokumentu, tbDokumentySprzedazy.IdSposobuZaplaty, tbDokumentySprzedazy.IdKontrahenta, tbDokumentySprzedazy.IdOdbiorcy, tbDokumentySprzedazy.IdOkresu, tbDokumentySprzedazy.RokMiesiac, tbDokumentySprzedazy.DataDokumentu, tbDokumentySprzedazy.Ksiegi, tbPozycjeDokumentowSprzedazy.Id AS IdPozycjiDokumentu, tbPozycjeDokumentowSprzedazy.IdDokumentuSprzedazy, tbPozycjeDokumentowSprzedazy.IdTowaru, tbTowary.Nazwa AS NazwaTowaru, tbTowary.Opis AS OpisTowaru, tbTowary.Sort AS SortTowaru, tbTowary.ObslugaMagazynu, tbTowary.IdGrupyTowarow, tbTowary.Pkwiu, tbTowary.OpisDod AS OpisDodTowaru, tbTowary.Waga AS WagaTowaru, tbTowary.Precyzja, tbPozycjeDokumentowSprzedazy.Ilosc, tbPozycjeDokumentowSprzedazy.IdJm, tbJm.Nazwa AS NazwaJm, tbPozycjeDokumentowSprzedazy.CenaNetto, tbPozycjeDokumentowSprzedazy.CenaBrutto, tbPozycjeDokumentowSprzedazy.IdStawkiVat, tbStawkiVat.Nazwa AS NazwaStawkiVat, tbStawkiVat.Stawka AS StawkaStawkiVat, tbPozycjeDokumentowSprzedazy.WrNetto, tbPozycjeDokumentowSprzedazy.WrVat, tbPozycjeDokumentowSprzedazy.WrBrutto, tbPozycjeDokumentowSprzedazy.TypPozycji"
        ' The filter is on the document Id, so the RIGHT OUTER JOIN keeps a document that has no
        ' positions, with the position columns null.
        lObjCmd.From = "FROM  tbPozycjeDokumentowSprzedazy INNER JOIN tbTowary ON tbPozycjeDokumentowSprzedazy.IdTowaru = tbTowary.Id INNER JOIN tbJm ON tbPozycjeDokumentowSprzedazy.IdJm = tbJm.Id INNER JOIN tbStawkiVat ON tbPozycjeDokumentowSprzedazy.IdStawkiVat = tbStawkiVat.Id RIGHT OUTER JOIN tbDokumentySprzedazy ON tbPozycjeDokumentowSprzedazy.IdDokumentuSprzedazy = tbDokumentySprzedazy.Id"
        ' The filter must be on tbDokumentySprzedazy.Id: the null row kept for a document with no
        ' positions has a null IdDokumentuSprzedazy, and a filter on that column would drop it.
        lObjCmd.WhereItems.Add("tbDokumentySprzedazy.Id = " & mvarDokument.Id)
        lObjTable.SqlCommand = lObjCmd
        Tables.Add(lObjTable)

        ' These are the same standard groups and source-document fields as in CReportDokCzFvKor,
        ' but with no FDopisek field.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Nip)
        AddFormulaFields(eFieldsType.Miejscowosc)
        AddFormulaFields(eFieldsType.UserName)
        FormulaFields.Add(New CReportFormulaField("SrcNrDokumentu", mvarDokument.NrDokumentuSrc))
        FormulaFields.Add(New CReportFormulaField("SrcDataDokumentu", Format(mvarDokument.DataDokumentuSrc, "yyyy-MM-dd")))

    End Sub

    ''' <summary>
    ''' Loads header and positions through ObjApp.Db.CreateDataSet, then appends tbSlownie, which
    ''' must be built here because it is not among Tables; its IdDokumentu matches tbDokumenty.Id.
    ''' </summary>
    Protected Overrides ReadOnly Property ReportDataSet() As System.Data.DataSet
        Get
            Dim lResidue As Integer = 0
            Dim lDS As DataSet
            lDS = ObjApp.Db.CreateDataSet(Tables)
            Dim lKwotySlownieDT As DataTable = New DataTable("tbSlownie")
            lKwotySlownieDT.Columns.Add("IdDokumentu", GetType(Integer))
            lKwotySlownieDT.Columns.Add("KwotaSlownie", GetType(String))
            ' The returned CRet is always new, so it is not inspected.
            FillKwotySlownie(lKwotySlownieDT)
            lDS.Tables.Add(lKwotySlownieDT)
            Return lDS
        End Get
    End Property

    ''' <summary>
    ''' Reuses the header query's FROM clause and INNER JOINs, so a tbSlownie row exists exactly
    ''' when the tbDokumenty header row does. For example, a document whose IdMagazynu has no
    ''' tbMagazyny row yields neither. Each result row adds one row holding PVSlownie of WrBrutto.
    ''' </summary>
    Private Function FillKwotySlownie(lObjDataTable As DataTable) As CRet
        Dim lObjCommand As CSqlCommand = Nothing
        Dim lObjTable As DataTable = Nothing
        Dim lObjRow As DataRow = Nothing
        Dim lObjTableRow As DataRow = Nothing
        Dim lKwotaSlownie As String = ""

        lObjCommand = New CSqlCommand()
        lObjCommand.Command = "SELECT tbDokumentySprzedazy.Id As Id, tbDokumentySprzedazy.WrBrutto"
        lObjCommand.From = "FROM  tbDokumentySprzedazy INNER JOIN tbRodzajeDokumentowSprzedazy ON tbDokumentySprzedazy.IdRodzajuDokumentu = tbRodzajeDokumentowSprzedazy.Id INNER JOIN tbSposobyZaplaty ON tbDokumentySprzedazy.IdSposobuZaplaty = tbSposobyZaplaty.Id INNER JOIN tbMagazyny ON tbDokumentySprzedazy.IdMagazynu = tbMagazyny.Id LEFT OUTER JOIN tbPozycjeSlownikow AS tbPozycjeSlownikow_1 ON tbDokumentySprzedazy.IdOdbiorcy = tbPozycjeSlownikow_1.Id LEFT OUTER JOIN tbPozycjeSlownikow ON tbDokumentySprzedazy.IdKontrahenta = tbPozycjeSlownikow.Id"
        lObjCommand.WhereItems.Add("tbDokumentySprzedazy.Id = " & mvarDokument.Id)
        lObjTable = ObjApp.Db.GetDataTable(lObjCommand)
        For Each lObjRow In lObjTable.Rows
            lKwotaSlownie = PVSlownie(lObjRow("WrBrutto"))
            lObjTableRow = lObjDataTable.NewRow
            lObjTableRow("IdDokumentu") = lObjRow("Id")
            lObjTableRow("KwotaSlownie") = lKwotaSlownie
            lObjDataTable.Rows.Add(lObjTableRow)
        Next

        Return New CRet()
    End Function

    ''' <summary>
    ''' The title is the document's NrDokumentu, so it needs mvarDokument to be set.
    ''' </summary>
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return mvarDokument.NrDokumentu
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class

''' <summary>
''' Filter-only listing whose document is always Nothing and whose title is fixed.
''' </summary>
Public Class CReportDokSprzLista
    Inherits CBaseReportDokSprzDok

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentySprzedazy)
        MyBase.New("DokSprzLista", lObjFiltr, Nothing)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Zestawienie dokumentów sprzedaży"
        End Get
    End Property

End Class

''' <summary>
''' Filter-only report that keeps the title from the base class.
''' </summary>
Public Class CReportDokSprzRodz
    Inherits CBaseReportDokSprzDok

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentySprzedazy)
        MyBase.New("DokSprzRodz", lObjFiltr, Nothing)
    End Sub

End Class

''' <summary>
''' Filter-only report with a fixed title.
''' </summary>
Public Class CReportDokSprzZestVat
    Inherits CBaseReportDokSprzDok

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentySprzedazy)
        MyBase.New("DokSprzZestVat", lObjFiltr, Nothing)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Zestawienie vat"
        End Get
    End Property

End Class
