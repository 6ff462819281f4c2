''' <summary>
''' Builds printable reports for a CDokumentCzynszowy. CReportDokCzFvKor assembles its own data.
''' PrepareReportTables registers three SQL-backed tables (header, positions and payer bank
''' accounts), all filtered by the document Id, and adds formula fields. ReportDataSet then loads
''' those tables through ObjApp.Db.CreateDataSet and appends a tbSlownie table that FillKwotySlownie
''' fills from the document's WrBrutto. CReportDokCzPow and CReportDokCzRach add only a report name
''' and hand their filter, config and optional document to CBaseReportDokCzPowFvRach.
''' </summary>
Public Class CReportDokCzFvKor
    Inherits CBaseReport

    ''' <summary>
    ''' Supplies the Id used in every WHERE clause and the NrDokumentu returned as the title; the
    ''' constructor stores it without checking for Nothing, and every later member dereferences it.
    ''' </summary>
    Private ObjDokument As CDokumentCzynszowy

    Public Sub New(ByVal lObjDokument As CDokumentCzynszowy)
        MyBase.New("DokCzFvKor")
        ObjDokument = lObjDokument
    End Sub

    ''' <summary>
    ''' Each table gets its own CSqlCommand and CReportTable, so the three queries share nothing but
    ''' the document Id filter.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjCmd As CSqlCommand

        lObjCmd = New CSqlCommand()
        lObjTable = New CReportTable("tbDokumenty")
        ' PLAT, WL and POZSL all alias tbPozycjeSlownikow. Every join is INNER except POZSL and
        ' SPZAP, so the header row disappears if any TDC, LOK, TLOK, BUD, OS, NIER, PLAT, WL or
        ' OKR row is missing, while a missing recipient or payment method only leaves those
        ' columns null.
        lObjCmd.Command = "SELECT DC.Id, DC.OwnerId, DC.IdOkresu, OKR.RokMiesiac, DC.IdTypuDokumentu, TDC.Symbol AS SymbolTypuDokumentu, TDC.Nazwa AS NazwaTypuDokumentu, DC.NrKolejny, DC.DataDokumentu, DC.DataZdarzenia, DC.NrDokumentu, DC.Tresc, DC.TerminPlatnosci, DC.IdSposobuZaplaty, SPZAP.Nazwa AS NazwaSposobuZaplaty, DC.DataOd, DC.DataDo, DC.IdTekstu, DC.IdLokalu, LOK.NrLokalu, LOK.IdTypuLokalu, TLOK.Nazwa AS NazwaTypuLokalu, LOK.IdBudynku, BUD.Nazwa AS NazwaBudynku, BUD.Ulica AS UlicaBudynku, BUD.Poczta AS PocztaBudynku, BUD.IdOsiedla, OS.Nazwa AS NazwaOsiedla, BUD.IdNieruchomosci, NIER.Nazwa AS NazwaNieruchomosci, DC.IdPlatnika, PLAT.Nazwa AS NazwaPlatnika, PLAT.Miejscowosc AS MiejscowoscPlatnika, PLAT.Ulica AS UlicaPlatnika, PLAT.Poczta AS PocztaPlatnika, PLAT.Nip AS NipPlatnika, PLAT.Vat AS VatPlatnika, DC.IdWlasciciela, WL.Nazwa AS  NazwaWlasciciela, WL.Miejscowosc AS MiejscowoscWlasciciela, WL.Ulica AS UlicaWlasciciela, WL.Poczta AS PocztaWlasciciela, WL.Nip AS NipWlasciciela, WL.Vat AS VatWlasciciela, DC.IdOdbiorcy, POZSL.Nazwa AS NazwaOdbiorcy, POZSL.Miejscowosc AS MiejscowoscOdbiorcy, POZSL.Ulica AS UlicaOdbiorcy, POZSL.Poczta AS PocztaOdbiorcy, POZSL.Nip AS NipOdbiorcy, POZSL.Vat AS VatOdbiorcy, DC.VatOd, DC.Mpp, DC.WrNetto AS WrNetto, DC.WrVat AS WrVat, DC.WrBrutto AS WrBrutto, '' AS SlowniePV, DC.KsefNumber"
        lObjCmd.From = "FROM  tbDokumentyCzynszowe AS DC INNER JOIN tbTypyDokumentowCzynszowych AS TDC ON DC.IdTypuDokumentu = TDC.Id INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id INNER JOIN tbTypyLokali AS TLOK ON LOK.IdTypuLokalu = TLOK.Id INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id INNER JOIN tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id LEFT OUTER JOIN tbPozycjeSlownikow AS POZSL ON DC.IdOdbiorcy = POZSL.Id LEFT OUTER JOIN tbSposobyZaplaty AS SPZAP ON DC.IdSposobuZaplaty = SPZAP.Id"
        lObjCmd.WhereItems.Add("DC.Id = " & ObjDokument.Id)
        lObjTable.SqlCommand = lObjCmd
        Tables.Add(lObjTable)

        lObjCmd = New CSqlCommand()
        lObjTable = New CReportTable("tbPozycje")
        lObjCmd.Command = "SELECT tbPozycjeDokumentowCzynszowych.Id, tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego, tbPozycjeDokumentowCzynszowych.IdSkladnika, tbSkladniki.Sort AS SortSkladnika, tbSkladniki.Nazwa AS NazwaSkladnika, tbSkladniki.Pkwiu, tbPozycjeDokumentowCzynszowych.Ilosc, tbPozycjeDokumentowCzynszowych.IdJm, tbJm.Nazwa AS NazwaJm, tbPozycjeDokumentowCzynszowych.CenaNetto, tbPozycjeDokumentowCzynszowych.CenaBrutto, tbPozycjeDokumentowCzynszowych.IdStawkiVat, tbStawkiVat.Nazwa AS NazwaStawkiVat, tbStawkiVat.Stawka, tbPozycjeDokumentowCzynszowych.WrNetto, tbPozycjeDokumentowCzynszowych.WrVat, tbPozycjeDokumentowCzynszowych.WrBrutto, tbPozycjeDokumentowCzynszowych.TypPozycji"
        ' The INNER JOINs drop any position that lacks a matching row in tbSkladniki, tbJm or
        ' tbStawkiVat.
        lObjCmd.From = "FROM  tbPozycjeDokumentowCzynszowych INNER JOIN tbSkladniki ON tbPozycjeDokumentowCzynszowych.IdSkladnika = tbSkladniki.Id INNER JOIN tbJm ON tbPozycjeDokumentowCzynszowych.IdJm = tbJm.Id INNER JOIN tbStawkiVat ON tbPozycjeDokumentowCzynszowych.IdStawkiVat = tbStawkiVat.Id"
        lObjCmd.WhereItems.Add("tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego = " & ObjDokument.Id)
        lObjTable.SqlCommand = lObjCmd
        Tables.Add(lObjTable)

        lObjCmd = New CSqlCommand()
        lObjTable = New CReportTable("tbRachunkiBankowe")
        lObjCmd.Command = "SELECT V_DOKUMENTY_CZYNSZOWE.Id AS IdDokumentu, tbRachunkiBankowe.NazwaBanku, tbRachunkiBankowePozycjiSlownika.NrRachunku, tbRachunkiBankowe.Nazwa"
        ' Read the nested join as tbPozycjeSlownikow INNER JOIN the view on IdPlatnika, with that
        ' result RIGHT OUTER JOINed to the account links. The document yields one row per account
        ' linked to its payer, or a single row with null account columns when the payer has none.
        lObjCmd.From = "FROM tbRachunkiBankowePozycjiSlownika RIGHT OUTER JOIN tbPozycjeSlownikow INNER JOIN V_DOKUMENTY_CZYNSZOWE ON tbPozycjeSlownikow.Id = V_DOKUMENTY_CZYNSZOWE.IdPlatnika ON tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id"
        lObjCmd.WhereItems.Add("V_DOKUMENTY_CZYNSZOWE.Id = " & ObjDokument.Id)
        lObjTable.SqlCommand = lObjCmd
        Tables.Add(lObjTable)

        ' The four standard groups come from the base class; the three fields after them carry
        ' NrDokumentuSrc, DataDokumentuSrc and the document type's Dopisek.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Nip)
        AddFormulaFields(eFieldsType.Miejscowosc)
        AddFormulaFields(eFieldsType.UserName)
        FormulaFields.Add(New CReportFormulaField("SrcNrDokumentu", ObjDokument.NrDokumentuSrc))
        ' The custom pattern yyyy-MM-dd gives a four-digit year, two-digit month and two-digit day
        ' joined by dashes, whatever the culture's date pattern is.
        FormulaFields.Add(New CReportFormulaField("SrcDataDokumentu", Format(ObjDokument.DataDokumentuSrc, "yyyy-MM-dd")))
        FormulaFields.Add(New CReportFormulaField("FDopisek", PVCrpText(ObjDokument.TypDokumentu.Dopisek)))
    End Sub

    ''' <summary>
    ''' tbSlownie is not among Tables, so it must be built and appended here after the registered
    ''' tables load; its IdDokumentu holds the same value as tbDokumenty.Id, which lets the report
    ''' match the two.
    ''' </summary>
    Protected Overrides ReadOnly Property ReportDataSet() As System.Data.DataSet
        Get
            Dim lResidue As Integer = 0
            Dim lDS As DataSet
            lDS = ObjApp.Db.CreateDataSet(Tables)
            Dim lKwotySlownieDT As DataTable = New DataTable("tbSlownie")
            lKwotySlownieDT.Columns.Add("IdDokumentu", GetType(Integer))
            lKwotySlownieDT.Columns.Add("KwotaSlownie", GetType(String))
            ' FillKwotySlownie always returns a new CRet, so its result carries nothing to
            ' inspect.
            FillKwotySlownie(lKwotySlownieDT)
            lDS.Tables.Add(lKwotySlownieDT)
            Return lDS
        End Get
    End Property

    ''' <summary>
    ''' Reads Id and WrBrutto from V_DOKUMENTY_CZYNSZOWE, not from the header query, and adds one
    ''' row per result holding PVSlownie of WrBrutto; if the view has no row for the Id, tbSlownie
    ''' stays empty.
    ''' </summary>
    Private Function FillKwotySlownie(lObjDataTable As DataTable) As CRet
        Dim lObjCommand As CSqlCommand
        Dim lObjTable As DataTable
        Dim lObjRow As DataRow
        Dim lObjTableRow As DataRow
        Dim lKwotaSlownie As String = ""

        lObjCommand = New CSqlCommand()
        lObjCommand.Command = "SELECT Id, WrBrutto"
        lObjCommand.From = "FROM V_DOKUMENTY_CZYNSZOWE"
        lObjCommand.WhereItems.Add("Id = " & ObjDokument.Id)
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

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return ObjDokument.NrDokumentu
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class

''' <summary>
''' Differs from CReportDokCzRach only in the report name; all table building is left to
''' CBaseReportDokCzPowFvRach, and the document defaults to Nothing.
''' </summary>
Public Class CReportDokCzPow
    Inherits CBaseReportDokCzPowFvRach

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lGlobalConfig As CGlobalConfig, Optional ByVal lObjDokument As CDokumentCzynszowy = Nothing)
        MyBase.New("DokCzPow", lObjFiltr, lGlobalConfig, lObjDokument)
    End Sub

End Class

Public Class CReportDokCzRach
    Inherits CBaseReportDokCzPowFvRach

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lGlobalConfig As CGlobalConfig, Optional ByVal lObjDokument As CDokumentCzynszowy = Nothing)
        MyBase.New("DokCzRach", lObjFiltr, lGlobalConfig, lObjDokument)
    End Sub

End Class
