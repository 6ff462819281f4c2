''' <summary>
''' Builds the data for a rent-document report that lists each document with its component lines. It
''' has a filtered document table, a filtered line table, and three unfiltered lookup tables for
''' buildings, premises and dictionary entries. PrepareReportTables sets each query's SELECT and
''' FROM, lets the filters append their conditions and registers the table, then adds formula
''' fields, including the number of months covered. The document filter narrows both documents and
''' lines, while the component filter narrows only the lines. Kryteria prints both filters'
''' descriptions, one after the other.
''' </summary>
Public Class CReportDokCzSkInd
    Inherits CBaseReport

    ''' <summary>
    ''' Document filter, applied to both the document query and the line query, so any alias its
    ''' conditions use must be joined in both FROM clauses.
    ''' </summary>
    Private mvarFiltr As CFiltrDokumentyCzynszowe
    ''' <summary>
    ''' Component filter, applied only to the line query, so a document whose lines all fail it
    ''' still appears in tbDokumenty.
    ''' </summary>
    Private mvarFiltrSkladniki As CFiltrDokumentyCzSkl

    ''' <summary>
    ''' Stores both filters for PrepareReportTables; the base receives the fixed key DokCzSkInd.
    ''' </summary>
    Public Sub New(lObjFiltr As CFiltrDokumentyCzynszowe, lObjFiltrSkladniki As CFiltrDokumentyCzSkl)
        MyBase.New("DokCzSkInd")

        mvarFiltr = lObjFiltr
        mvarFiltrSkladniki = lObjFiltrSkladniki
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As New CSqlCommand

        lObjTable = New CReportTable("tbDokumenty")

        lObjSqlCommand.Command = "SELECT DC.Id, DC.OwnerId, DC.IdOkresu, OKR.RokMiesiac, DC.IdTypuDokumentu, TDC.Symbol AS SymbolTypuDokumentu, TDC.Nazwa AS NazwaTypuDokumentu, DC.NrKolejny, DC.DataDokumentu, DC.NrDokumentu, DC.Tresc, DC.TerminPlatnosci, DC.IdSposobuZaplaty, SPZAP.Nazwa AS NazwaSposobuZaplaty, DC.DataOd, DC.DataDo, DC.IdTekstu, DC.IdLokalu, LOK.NrLokalu, LOK.IdTypuLokalu, TLOK.Nazwa AS NazwaTypuLokalu, LOK.IdBudynku, BUD.Nazwa AS NazwaBudynku, BUD.Ulica AS UlicaBudynku, BUD.Poczta AS PocztaBudynku, BUD.IdOsiedla, " &
            "OS.Nazwa AS NazwaOsiedla, BUD.IdNieruchomosci, NIER.Nazwa AS NazwaNieruchomosci, DC.IdPlatnika, PLAT.Nazwa AS NazwaPlatnika, PLAT.Miejscowosc AS MiejscowoscPlatnika, PLAT.Ulica AS UlicaPlatnika, PLAT.Poczta AS PocztaPlatnika, PLAT.Nip AS NipPlatnika, DC.IdWlasciciela, WL.Nazwa AS  NazwaWlasciciela, WL.Miejscowosc AS MiejscowoscWlasciciela, WL.Ulica AS UlicaWlasciciela, WL.Poczta AS PocztaWlasciciela, WL.Nip AS NipWlasciciela, DC.VatOd"

        ' Every join is INNER except those to the IdOdbiorcy entry and the payment method. A
        ' document lacking its type, premises, premises type, building, estate, property, payer,
        ' owner or period row is left out. A document with no payment method is kept, with a null
        ' NazwaSposobuZaplaty.
        lObjSqlCommand.From = "FROM tbDokumentyCzynszowe AS DC INNER JOIN tbTypyDokumentowCzynszowych AS TDC ON DC.IdTypuDokumentu = TDC.Id INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id INNER JOIN tbTypyLokali AS TLOK ON LOK.IdTypuLokalu = TLOK.Id INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id INNER JOIN tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id LEFT OUTER JOIN tbPozycjeSlownikow AS POZSL ON DC.IdOdbiorcy = POZSL.Id LEFT OUTER JOIN tbSposobyZaplaty AS SPZAP ON DC.IdSposobuZaplaty = SPZAP.Id"

        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)
        '-------------------------------------------------------------------------------------------
        lObjSqlCommand = New CSqlCommand
        lObjTable = New CReportTable("tbPozycje")
        lObjSqlCommand.Command = "SELECT PD.Id, PD.IdDokumentuCzynszowego, DC.OwnerId, DC.IdOkresu, OKR.RokMiesiac, DC.IdTypuDokumentu, DC.IdLokalu, DC.IdPlatnika, DC.IdWlasciciela, DC.DataDokumentu, DC.Ksiegi, LOK.IdBudynku, LOK.IdTypuLokalu, BUD.IdOsiedla, BUD.IdNieruchomosci, PD.IdSkladnika, SKL.Sort AS SortSkladnika, SKL.Nazwa AS NazwaSkladnika, SKL.Pkwiu, SKL.IdZestawuSkladnikow, ZESTSKL.Nazwa AS NazwaZestawuSkladnikow, ZESTSKL.Sort AS SortZestawuSkladnikow, " &
            "PD.Ilosc, PD.IdJm, JM.Nazwa AS NazwaJm, PD.CenaNetto, PD.CenaBrutto, PD.IdStawkiVat, STVAT.Nazwa AS NazwaStawkiVat, STVAT.Stawka, PD.WrNetto, PD.WrVat, PD.WrBrutto"

        ' PD is inner-joined to SKL, ZESTSKL, JM and STVAT first, and only that result is
        ' left-joined to DC, so a document with no complete line still gives one row with null
        ' line and component columns. This FROM joins OKR, DC, TDC, LOK, BUD, PLAT and WL but not
        ' OS, NIER or SPZAP, so document-filter conditions must stay within these shared aliases.
        lObjSqlCommand.From = "FROM  tbOkresy AS OKR INNER JOIN tbDokumentyCzynszowe AS DC ON OKR.Id = DC.IdOkresu INNER JOIN tbTypyDokumentowCzynszowych TDC ON DC.IdTypuDokumentu = TDC.Id  INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id LEFT OUTER JOIN tbPozycjeDokumentowCzynszowych AS PD INNER JOIN tbSkladniki AS SKL ON PD.IdSkladnika = SKL.Id INNER JOIN tbZestawySkladnikow AS ZESTSKL ON SKL.IdZestawuSkladnikow = ZESTSKL.Id INNER JOIN tbJm AS JM ON PD.IdJm = JM.Id INNER JOIN tbStawkiVat AS STVAT ON PD.IdStawkiVat = STVAT.Id ON DC.Id = PD.IdDokumentuCzynszowego"

        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
        ' Only this query gets the component filter; tbDokumenty is not narrowed by it.
        mvarFiltrSkladniki.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)
        '------------------------------------------------------------------------------------------
        lObjSqlCommand = New CSqlCommand
        ' These lookup queries take every row with no filter, so the report can match NrEw, Sort
        ' and NrWSlowniku by Id to the ids carried in the two main tables.
        lObjTable = New CReportTable("tbBudynki")

        lObjSqlCommand.Command = "SELECT Id, NrEw"
        lObjSqlCommand.From = "FROM tbBudynki"

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)
        '------------------------------------------------------------------------------------------
        lObjSqlCommand = New CSqlCommand
        lObjTable = New CReportTable("tbLokale")

        lObjSqlCommand.Command = "SELECT Id, Sort"
        lObjSqlCommand.From = "FROM tbLokale"

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)
        '------------------------------------------------------------------------------------------
        lObjSqlCommand = New CSqlCommand
        lObjTable = New CReportTable("tbPozycjeSlownikow")

        lObjSqlCommand.Command = "SELECT Id, NrWSlowniku"
        lObjSqlCommand.From = "FROM tbPozycjeSlownikow"

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)
        '------------------------------------------------------------------------------------------
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)

        ' Months are counted across years, for example months 3 to 5 give 3 periods and 2023/11 to
        ' 2024/02 gives 4. Without an accounting-period range the count is 1.
        If mvarFiltr.OkresKsiegowy.Is Then
            ' Both year and month come from the two ends of the filter's accounting-period range,
            ' and the count goes to the report as a Decimal field named IloscOkresow.
            FormulaFields.Add(New CReportFormulaField("IloscOkresow", (mvarFiltr.OkresKsiegowy.OkresDo.Rok - mvarFiltr.OkresKsiegowy.OkresOd.Rok) * 12 + mvarFiltr.OkresKsiegowy.OkresDo.Miesiac - mvarFiltr.OkresKsiegowy.OkresOd.Miesiac + 1, CReportFormulaField.FieldType.Decimal))
        Else
            FormulaFields.Add(New CReportFormulaField("IloscOkresow", 1, CReportFormulaField.FieldType.Decimal))
        End If

    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Dokumenty czynszowe - składniki"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            ' Puts the document filter text first, then a CRLF, then the component filter text.
            Return mvarFiltr.ToText() & vbCrLf & mvarFiltrSkladniki.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
