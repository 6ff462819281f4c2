''' <summary>
''' Defines the stock-level report. PrepareReportTables builds one SQL command for table tbMainTable
''' from the options in a CPrintMagStany and registers it with the base report. Quantities and
''' values are weighted sums over document positions up to a chosen date, grouped per item, unit,
''' price, VAT rate and warehouse. The chosen kind of stock level is then applied as a report
''' selection formula, and Kryteria prints the same options as text.
''' </summary>
Public Class CReportMagStany
    Inherits CBaseReport

    Private mvarPrintMagStany As CPrintMagStany = Nothing

    Public Sub New(lObjPrintMagStany As CPrintMagStany)
        MyBase.New("MagStany")
        mvarPrintMagStany = lObjPrintMagStany
    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand

        ' mainTable
        lObjTable = New CReportTable("tbMainTable")
        ' Each quantity and value is multiplied by the document kind's IdTypu before summing, so
        ' the kind decides sign and weight. For example, with IdTypu values of 1 and -1, positions
        ' of 10 and 4 units sum to 6.
        lObjSqlCommand.Command = " SELECT tbTowary.Id, tbTowary.Nazwa, tbTowary.Sort, tbGrupyTowarow.Id AS IdGrupyTowarow, tbGrupyTowarow.Nazwa AS NazwaGrupyTowarow, " & _
                                "tbGrupyTowarow.Sort AS SortGrupyTowarow, tbPozycjeDokumentowMagazynowych.IdJm, tbJm.Nazwa AS NazwaJm, tbTowary.UniId, " & _
                                "SUM(tbPozycjeDokumentowMagazynowych.Ilosc * tbRodzajeDokumentowMagazynowych.IdTypu) AS Ilosc, tbTowary.Precyzja, " & _
                                "tbTowary.StanMin, tbTowary.Waga, tbPozycjeDokumentowMagazynowych.CenaNetto, " & _
                                "tbPozycjeDokumentowMagazynowych.CenaBrutto, tbPozycjeDokumentowMagazynowych.IdStawkiVat, tbMagazyny.Id AS IdMagazynu, " & _
                                "tbMagazyny.CenaEwidencyjna AS CenaEwidencyjna, tbMagazyny.Symbol AS SymbolMagazynu, tbMagazyny.Sort AS SortMagazynu, " & _
                                "tbMagazyny.Nazwa AS NazwaMagazynu, SUM(tbPozycjeDokumentowMagazynowych.WrNetto * tbRodzajeDokumentowMagazynowych.IdTypu) AS WrNetto , " & _
                                "SUM(tbPozycjeDokumentowMagazynowych.WrVat * tbRodzajeDokumentowMagazynowych.IdTypu) AS WrVat, " & _
                                "SUM(tbPozycjeDokumentowMagazynowych.WrBrutto * tbRodzajeDokumentowMagazynowych.IdTypu) AS WrBrutto"

        ' The nested outer joins would keep items that have no positions. However, the WHERE
        ' conditions on tbRodzajeDokumentowMagazynowych and tbDokumentyMagazynowe reject NULLs, so
        ' only items with at least one matching position remain.
        lObjSqlCommand.From = "FROM  tbJm RIGHT OUTER JOIN tbPozycjeDokumentowMagazynowych ON tbJm.Id = tbPozycjeDokumentowMagazynowych.IdJm LEFT OUTER JOIN " & _
                                "tbRodzajeDokumentowMagazynowych RIGHT OUTER JOIN tbDokumentyMagazynowe LEFT OUTER JOIN tbMagazyny " & _
                                "ON tbDokumentyMagazynowe.IdMagazynu = tbMagazyny.Id ON tbRodzajeDokumentowMagazynowych.Id = tbDokumentyMagazynowe.IdRodzajuDokumentu ON " & _
                                "tbPozycjeDokumentowMagazynowych.IdDokumentuMagazynowego = tbDokumentyMagazynowe.Id RIGHT OUTER JOIN tbGrupyTowarow RIGHT " & _
                                "OUTER JOIN tbTowary ON tbGrupyTowarow.Id = tbTowary.IdGrupyTowarow ON tbPozycjeDokumentowMagazynowych.IdTowaru = tbTowary.Id"

        ' Because price, VAT rate and unit are grouping keys, one item can give several rows in a
        ' warehouse, one per distinct combination.
        lObjSqlCommand.GroupBy = "GROUP BY tbTowary.Id, tbTowary.Nazwa, tbTowary.Sort, tbGrupyTowarow.Id, tbGrupyTowarow.Nazwa, tbGrupyTowarow.Sort, " & _
                                "tbPozycjeDokumentowMagazynowych.IdJm, tbTowary.UniId, tbJm.Nazwa, tbTowary.Precyzja, tbTowary.StanMin, " & _
                                "tbTowary.Waga, tbPozycjeDokumentowMagazynowych.CenaNetto, tbPozycjeDokumentowMagazynowych.CenaBrutto, " & _
                                "tbPozycjeDokumentowMagazynowych.IdStawkiVat, tbMagazyny.Id, tbMagazyny.CenaEwidencyjna, tbMagazyny.Symbol, " & _
                                "tbMagazyny.Sort, tbMagazyny.Nazwa"


        ' Kinds with IdTypu 0 would add nothing to the sums and are excluded; rows whose joined
        ' kind is NULL fail this test too.
        lObjSqlCommand.WhereItems.Add("(tbRodzajeDokumentowMagazynowych.IdTypu <> 0)")

        ' Only items whose ObslugaMagazynu equals CApp.YesNo.Yes are included.
        lObjSqlCommand.WhereItems.Add("(tbTowary.ObslugaMagazynu = " & CStr(CApp.YesNo.Yes) & ")")
        ' Stock is taken as of the chosen date: documents dated up to it count and later ones do
        ' not.
        lObjSqlCommand.WhereItems.Add("(tbDokumentyMagazynowe.DataDokumentu <= @DataDokumentu)")

        ' Warehouse, group and item each narrow the result only when set, with the Id written
        ' straight into the SQL text; Nothing means no restriction.
        If Not IsNothing(mvarPrintMagStany.Magazyn) Then
            lObjSqlCommand.WhereItems.Add("(tbDokumentyMagazynowe.IdMagazynu = " & mvarPrintMagStany.Magazyn.Id & ")")
        End If

        If Not IsNothing(mvarPrintMagStany.GrupaTowarow) Then
            lObjSqlCommand.WhereItems.Add("(tbTowary.IdGrupyTowarow = " & mvarPrintMagStany.GrupaTowarow.Id & ")")
        End If

        If Not IsNothing(mvarPrintMagStany.Towar) Then
            lObjSqlCommand.WhereItems.Add("(tbTowary.Id = " & mvarPrintMagStany.Towar.Id & ")")
        End If

        ' Supplies the date bound for the DataDokumentu condition, after PVMaxDate is applied to
        ' the chosen date.
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("DataDokumentu", PVMaxDate(mvarPrintMagStany.Data)))

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        ' The formula filters rows after the query and tests each tbMainTable row, that is each
        ' price group, not an item's total. For Minimalne, a row with Ilosc 3 and StanMin 5 gives
        ' -2 and is kept. Wszystkie clears the formula so every row shows.
        Select Case mvarPrintMagStany.RodzajStanow
            Case CPrintMagStany.eRodzajStanow.Minimalne
                SelectionFormula = "{tbMainTable.Ilosc} - {tbMainTable.StanMin} < 0"
            Case CPrintMagStany.eRodzajStanow.WiekszeOd_0
                SelectionFormula = "{tbMainTable.Ilosc} > 0"
            Case CPrintMagStany.eRodzajStanow.Wszystkie
                SelectionFormula = ""
            Case CPrintMagStany.eRodzajStanow.Zerowe
                SelectionFormula = "{tbMainTable.Ilosc} = 0"
        End Select
        ' Passes the chosen kind to the report as a decimal formula field named Stany.
        FormulaFields.Add(New CReportFormulaField("Stany", mvarPrintMagStany.RodzajStanow, CReportFormulaField.FieldType.Decimal))

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Nip)
        AddFormulaFields(eFieldsType.Kryteria)
        AddFormulaFields(eFieldsType.UserName)

    End Sub


    Protected Overrides ReadOnly Property Kryteria() As String
        Get

            ' Builds one line per set option, then the kind of stock, then the date in yyyy-MM-dd
            ' format. Each line ends with vbLf & vbCr.
            Dim mvarKryteria As String = ""

            If Not IsNothing(mvarPrintMagStany.Magazyn) Then
                mvarKryteria = mvarKryteria & "Magazyn: " & mvarPrintMagStany.Magazyn.Symbol & " " & mvarPrintMagStany.Magazyn.Nazwa & vbLf & vbCr
            End If

            If Not IsNothing(mvarPrintMagStany.GrupaTowarow) Then
                mvarKryteria = mvarKryteria & "Grupa towarów: " & mvarPrintMagStany.GrupaTowarow.Nazwa & vbLf & vbCr
            End If

            If Not IsNothing(mvarPrintMagStany.Towar) Then
                mvarKryteria = mvarKryteria & "Towar: " & mvarPrintMagStany.Towar.Nazwa & vbLf & vbCr
            End If

            ' Prints the same four kinds that set SelectionFormula in PrepareReportTables, so the
            ' criteria text matches the rows shown.
            Select Case mvarPrintMagStany.RodzajStanow
                Case CPrintMagStany.eRodzajStanow.Minimalne
                    mvarKryteria = mvarKryteria & "Przekroczone stany minimalne" & vbLf & vbCr
                Case CPrintMagStany.eRodzajStanow.WiekszeOd_0
                    mvarKryteria = mvarKryteria & "Stany większe od zera" & vbLf & vbCr
                Case CPrintMagStany.eRodzajStanow.Wszystkie
                    mvarKryteria = mvarKryteria & "Wszystkie pozycje magazynowe" & vbLf & vbCr
                Case CPrintMagStany.eRodzajStanow.Zerowe
                    mvarKryteria = mvarKryteria & "Stany zerowe" & vbLf & vbCr
            End Select

            mvarKryteria = mvarKryteria & "Na dzień:" & Format(mvarPrintMagStany.Data, "yyyy-MM-dd") & vbLf & vbCr

            Return mvarKryteria

        End Get
    End Property

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            ' A fixed title, because the date and options appear in Kryteria instead.
            Return "Stany magazynowe"
        End Get
    End Property

    ' w zaleznosci od raportu zwroci wartosc true/false
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
