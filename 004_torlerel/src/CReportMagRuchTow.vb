' Lists every warehouse-document line for one product within a date range, optionally limited to
' one warehouse, one document kind or one contractor. Each row carries document, warehouse,
' contractor, product, unit and VAT details. PrepareReportTables builds the single query from the
' parameters in mvarPrintParams and adds formula fields, and Kryteria turns the same parameters
' into criteria text. Rows are ordered by document date and then document id, so lines of one
' document stay together.
Option Explicit On

Public Class CReportMagRuchTow
    Inherits CBaseReport

    ''' <summary>
    ''' Print parameters supplied in the constructor and read by both PrepareReportTables and
    ''' Kryteria.
    ''' </summary>
    Private mvarPrintParams As CPrintMagRuchTow = Nothing

    Public Sub New(lObjPrintParams As CPrintMagRuchTow)
        MyBase.New("MagRuchTow")

        mvarPrintParams = lObjPrintParams
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As New CSqlCommand

        lObjTable = New CReportTable("tbMainTable")

        lObjSqlCommand.Command = "SELECT tbDokumentyMagazynowe.DataDokumentu, tbDokumentyMagazynowe.NrDokumentu, tbDokumentyMagazynowe.IdRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.Sort AS SortRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.Symbol AS SymbolRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.Nazwa AS NazwaRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.IdTypu AS IdTypuRodzajuDokumentu, " &
            "tbRodzajeDokumentowMagazynowych.RodzajDok AS RodzajRodzajuDokumentu, tbDokumentyMagazynowe.IdMagazynu, tbMagazyny.Symbol AS SymbolMagazynu, tbMagazyny.Nazwa AS NazwaMagazynu, tbMagazyny.Sort AS SortMagazynu, tbMagazyny.IdTypu AS IdTypuMagazynu, tbMagazyny.CenaEwidencyjna, " &
            "tbDokumentyMagazynowe.IdKontrahenta, tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbPozycjeSlownikow.Ulica AS UlicaKontrahenta, tbPozycjeSlownikow.Poczta AS PocztaKontrahenta, tbDokumentyMagazynowe.DataDowoduDostawy, tbDokumentyMagazynowe.NrDowoduDostawy, " &
            "tbPozycjeDokumentowMagazynowych.Id AS IdPozycjiDokumentuMagazynowego,tbPozycjeDokumentowMagazynowych.IdDokumentuMagazynowego, tbPozycjeDokumentowMagazynowych.IdTowaru, tbTowary.Sort AS SortTowaru, tbTowary.Nazwa AS NazwaTowaru, tbTowary.ObslugaMagazynu, " &
            "tbTowary.Precyzja, tbPozycjeDokumentowMagazynowych.Ilosc, tbPozycjeDokumentowMagazynowych.IdJm, tbJm.Nazwa AS NazwaJm, tbPozycjeDokumentowMagazynowych.CenaNetto, tbPozycjeDokumentowMagazynowych.CenaBrutto, tbPozycjeDokumentowMagazynowych.IdStawkiVat, " &
            "tbStawkiVat.Nazwa AS NazwaStawkiVat, tbStawkiVat.Stawka, tbPozycjeDokumentowMagazynowych.WrNetto, tbPozycjeDokumentowMagazynowych.WrVat, tbPozycjeDokumentowMagazynowych.WrBrutto"


        ' The contractor is left-joined, so documents without one keep their lines, with null
        ' contractor columns. Every other lookup is an inner join, which drops any line missing
        ' its row.
        lObjSqlCommand.From = "FROM  tbPozycjeDokumentowMagazynowych INNER JOIN tbTowary ON tbPozycjeDokumentowMagazynowych.IdTowaru = tbTowary.Id INNER JOIN tbJm ON tbPozycjeDokumentowMagazynowych.IdJm = tbJm.Id INNER JOIN tbStawkiVat ON tbPozycjeDokumentowMagazynowych.IdStawkiVat = tbStawkiVat.Id INNER JOIN tbDokumentyMagazynowe ON tbPozycjeDokumentowMagazynowych.IdDokumentuMagazynowego = tbDokumentyMagazynowe.Id INNER JOIN tbRodzajeDokumentowMagazynowych ON tbDokumentyMagazynowe.IdRodzajuDokumentu = tbRodzajeDokumentowMagazynowych.Id INNER JOIN tbMagazyny ON tbDokumentyMagazynowe.IdMagazynu = tbMagazyny.Id LEFT OUTER JOIN tbPozycjeSlownikow ON tbDokumentyMagazynowe.IdKontrahenta = tbPozycjeSlownikow.Id"
        lObjSqlCommand.OrderBy = "tbDokumentyMagazynowe.DataDokumentu, tbDokumentyMagazynowe.Id"

        ' Towar is read here without a null check, so it must be set before tables are prepared.
        ' Its Id is written straight into the condition text.
        lObjSqlCommand.WhereItems.Add("(tbPozycjeDokumentowMagazynowych.IdTowaru = " & mvarPrintParams.Towar.Id & ")")
        lObjSqlCommand.WhereItems.Add("(tbDokumentyMagazynowe.DataDokumentu >= @DataOd)")
        lObjSqlCommand.WhereItems.Add("(tbDokumentyMagazynowe.DataDokumentu <= @DataDo)")

        ' Both bounds are inclusive and are sent as parameters, after passing through PVMinDate
        ' and PVMaxDate.
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(mvarPrintParams.DataOd)))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(mvarPrintParams.DataDo)))

        ' Each optional criterion adds a condition only when its object is set. When it is left as
        ' Nothing, all warehouses, document kinds or contractors are included.
        If Not IsNothing(mvarPrintParams.Magazyn) Then
            lObjSqlCommand.WhereItems.Add("(tbDokumentyMagazynowe.IdMagazynu = " & mvarPrintParams.Magazyn.Id & ")")
        End If
        If Not IsNothing(mvarPrintParams.RodzajDokumentu) Then
            lObjSqlCommand.WhereItems.Add("(tbDokumentyMagazynowe.IdRodzajuDokumentu = " & mvarPrintParams.RodzajDokumentu.Id & ")")
        End If
        If Not IsNothing(mvarPrintParams.Kontrahent) Then
            lObjSqlCommand.WhereItems.Add("(tbDokumentyMagazynowe.IdKontrahenta = " & mvarPrintParams.Kontrahent.Id & ")")
        End If

        lObjTable.SqlCommand = lObjSqlCommand

        Tables.Add(lObjTable)

        ' Besides header/footer, title and criteria, this report also adds the Nip and UserName
        ' field groups.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Nip)
        AddFormulaFields(eFieldsType.Kryteria)
        AddFormulaFields(eFieldsType.UserName)
    End Sub

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            ' Adds one line per set criterion, in the order product, warehouse, document kind,
            ' contractor, each closed by LF then CR. The date line is always appended last, with
            ' both dates formatted yyyy-MM-dd. With only a product set, the text has two lines:
            ' the product name and the date range.
            Dim lstr As String = ""

            If Not IsNothing(mvarPrintParams.Towar) Then
                lstr = lstr & "Materiał / Towar: " & mvarPrintParams.Towar.Nazwa & vbLf & vbCr
            End If
            If Not IsNothing(mvarPrintParams.Magazyn) Then
                lstr = lstr & "Magazyn: " & mvarPrintParams.Magazyn.Symbol & " " & mvarPrintParams.Magazyn.Nazwa & vbLf & vbCr
            End If
            If Not IsNothing(mvarPrintParams.RodzajDokumentu) Then
                lstr = lstr & "Rodzaj dokumentu: " & mvarPrintParams.RodzajDokumentu.Nazwa & vbLf & vbCr
            End If
            If Not IsNothing(mvarPrintParams.Kontrahent) Then
                lstr = lstr & "Kontrahent: " & mvarPrintParams.Kontrahent.Nazwa & vbLf & vbCr
            End If
            lstr = lstr & "Od dnia: " & Format(mvarPrintParams.DataOd, "yyyy-MM-dd") & " do dnia: " & Format(mvarPrintParams.DataDo, "yyyy-MM-dd") & vbLf & vbCr

            Return lstr
        End Get
    End Property

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Ruch towaru / materiału"
        End Get
    End Property


    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
