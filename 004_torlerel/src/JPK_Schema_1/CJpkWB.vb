' Builds an XML document for one bank account over the period Params.DataOd to Params.DataDo. It
' holds a header, the account number, opening and closing balances, one WyciagWiersz element per
' ledger entry with a running balance, and a WyciagCtrl element with the row count and the debit
' and credit sums. The constructor resolves the ledger account into lObjKonto, whose NrKontaValue
' filters every query. Fill runs the steps in order (header, GetSaldoPoczatkoweKoncowe, then
' GetDataTableWyciagWiersze feeding FillWyciagWiersze), and each step runs only while the returned
' CRet reports success. A missing counterparty name or a balance mismatch is added to
' CollWarningMessages without failing the result.
Option Strict Off
Option Explicit On

Imports torlerel.PVXML

Namespace JPK_Schema_1
    Public Class CJpkWB
        Inherits JPK_Schema_1.CBaseJpkFile_Schema_1

        Private lObjKonto As torlerel.CKonto = Nothing

        ''' <summary>
        ''' Sets up the root element with its two namespace declarations and resolves the ledger
        ''' account from Params.RachunekBankowy.NrKontaBank.
        ''' </summary>
        Public Sub New(ByVal lObjDb As torlerel.CDb, ByVal lObjParams As CJpkParams_1_0)
            MyBase.New(lObjDb, "JPK", "", lObjParams)
            Me.Attribs.Add(New CXmlElementAttrib("xmlns", "http://jpk.mf.gov.pl/wzor/2016/03/09/03092/"))
            Me.Attribs.Add(New CXmlElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/"))
            '
            lObjKonto = New torlerel.CKonto(lObjDb)
            lObjKonto.FillNrKonta(Me.Params.RachunekBankowy.NrKontaBank)
            '
        End Sub

        ''' <summary>
        ''' Returns the same text that Fill passes as the first argument of TNaglowek.
        ''' </summary>
        Public Overrides Function SymbolJpk() As String
            Return "JPK_WB"
        End Function

        ''' <summary>
        ''' Children are appended to Elements in the order header, Podmiot1, NumerRachunku, Salda;
        ''' FillWyciagWiersze appends the rows and WyciagCtrl after them. Values are set through the
        ''' by-name indexer, so each Add must come before the assignments that address that element.
        ''' </summary>
        Public Overrides Function Fill() As CRet
            Dim lObjRet As New CRet
            Dim lObjDT As DataTable = Nothing
            Dim lDecSaldoPocz As Decimal = 0
            Dim lDecSaldoKonc As Decimal = 0
            '
            OnInfoEvent("Nagłówek pliku ...")
            '
            Me.Elements.Add(New TNaglowek("JPK_WB", "JPK_WB (1)"))
            '
            Me.Elements.Add(New Podmiot1)
            Me.Elements.Add(New TZnakowyJPK("NumerRachunku"))
            '
            Me.Elements.Add(New Salda)
            '
            Me("Naglowek")("CelZlozenia").Value = CInt(Params.CelZlozenia)
            Me("Naglowek")("DataOd").Value = Me.Params.DataOd
            Me("Naglowek")("DataDo").Value = Me.Params.DataDo
            ' The account number written to the file comes from NrRachunkuGl with a "PL" prefix,
            ' not from NrKontaBank, which is only used to find the ledger account.
            Me("NumerRachunku").Value = "PL" + Me.Params.RachunekBankowy.NrRachunkuGl
            AddInfo("Numer rachunku: PL" + Me.Params.RachunekBankowy.NrRachunkuGl, CInfoListItem.eInfoType.Info)
            '
            OnInfoEvent("Salda ...")
            If lObjRet.BResult = True Then
                ' The balances are written before the result is checked. A failed CRet from here
                ' stops the row step below.
                lObjRet = GetSaldoPoczatkoweKoncowe(lDecSaldoPocz, lDecSaldoKonc)
                Me("Salda")("SaldoPoczatkowe").Value = lDecSaldoPocz
                Me("Salda")("SaldoKoncowe").Value = lDecSaldoKonc
                AddInfo("Saldo początkowe: " + Format(lDecSaldoPocz, "### ### ##0.00"), CInfoListItem.eInfoType.Info)
                AddInfo("Saldo końcowe: " + Format(lDecSaldoKonc, "### ### ##0.00"), CInfoListItem.eInfoType.Info)
            End If
            '
            OnInfoEvent("Wiersze ...")
            If lObjRet.BResult = True Then
                lObjDT = New DataTable
                lObjRet = GetDataTableWyciagWiersze(lObjDT)
                If lObjRet.BResult = True Then
                    ' The opening balance seeds the running balance of the rows; the closing
                    ' balance is only compared with the running balance at the end.
                    lObjRet = FillWyciagWiersze(lObjDT, lDecSaldoPocz, lDecSaldoKonc)
                End If
            End If
            '
            OnInfoEvent("")
            '
            Return lObjRet
        End Function

        ''' <summary>
        ''' Turns each data row into a WyciagWiersz, keeps a running balance starting from the
        ''' opening balance and adds each amount to either the credit or the debit sum. For example,
        ''' opening 100 with rows +50 and -30 gives SaldoOperacji 150 then 120, SumaUznan 50,
        ''' SumaObciazen -30 and LiczbaWierszy 2. An empty table still appends WyciagCtrl with
        ''' zeros.
        ''' </summary>
        Private Function FillWyciagWiersze(ByVal lObjDT As DataTable, ByVal lDecSaldoPocz As Decimal, ByVal lDecSaldoKonc As Decimal) As CRet
            Dim lObjRet As New CRet
            Dim lObjDR As DataRow = Nothing
            Dim lObjElementDr As WyciagWiersz = Nothing
            Dim lLngLiczbaWierszy As Decimal = 0
            Dim lDecSaldoWiersz As Decimal = lDecSaldoPocz
            Dim lDecSumaObciazen As Decimal = 0 'Suma wszystkich obciążeń rachunku
            Dim lDecSumaUznan As Decimal = 0 'Suma wszystkich uznań rachunku
            Dim lDecKwotaOperacji As Decimal = 0
            Dim lObjWnMa As CWnMa = Nothing
            '
            For Each lObjDR In lObjDT.Rows
                ' Row numbers start at 1 and follow the query's ORDER BY, so both numbering and
                ' the running balance depend on that sort.
                lLngLiczbaWierszy = lLngLiczbaWierszy + 1
                lObjElementDr = New WyciagWiersz
                OnInfoEvent("Wyciąg wiersz ... (Data: " + Format(lObjDR("DataOperacji"), "yyyy-MM-dd") + ")")
                '
                lObjElementDr("NumerWiersza").Value = lLngLiczbaWierszy
                lObjElementDr("DataOperacji").Value = lObjDR("DataOperacji")
                If IsDBNull(lObjDR("NazwaPodmiotu")) = False Then
                    lObjElementDr("NazwaPodmiotu").Value = lObjDR("NazwaPodmiotu")
                Else
                    ' A null counterparty name is replaced by BRAK and reported as a warning
                    ' giving the date, document number and description. The left outer join in
                    ' GetDataTableWyciagWiersze yields null when no paired entry's account name is
                    ' found.
                    lObjElementDr("NazwaPodmiotu").Value = "BRAK"
                    Me.CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak nazwy podmiotu! " + Format(lObjDR("DataOperacji"), "yyyy-MM-dd") + " Dokument: " & lObjDR("NrDokumentu") & ". Opis operacji: " & lObjDR("OpisOperacji") & "."))
                End If
                lObjElementDr("OpisOperacji").Value = lObjDR("OpisOperacji")
                'oblicz wartość i kierunek obrotu dla operacji
                lObjWnMa = New CWnMa(lObjDR("KwotaWn"), lObjDR("KwotaMa"))
                ' Nets the row's Wn and Ma amounts through CWnMa and uses the Wn-side result as a
                ' signed amount. GetSaldoPoczatkoweKoncowe uses the same conversion for the
                ' balances, so rows and balances share one sign convention.
                lDecKwotaOperacji = lObjWnMa.Saldo(CWnMa.eStrona.Wn).KwotaWn
                lObjElementDr("KwotaOperacji").Value = lDecKwotaOperacji
                lDecSaldoWiersz = lDecSaldoWiersz + lDecKwotaOperacji
                '
                lObjElementDr("SaldoOperacji").Value = lDecSaldoWiersz
                '
                If lDecKwotaOperacji > 0 Then
                    ' Positive amounts count as credits. Zero and negative amounts go to the debit
                    ' sum, so SumaObciazen is never positive.
                    lDecSumaUznan = lDecSumaUznan + lDecKwotaOperacji
                Else
                    lDecSumaObciazen = lDecSumaObciazen + lDecKwotaOperacji
                End If
                '
                Me.Elements.Add(lObjElementDr)
            Next
            '
            Me.Elements.Add(New WyciagCtrl)
            ' Added only after the loop, so WyciagCtrl follows the last WyciagWiersz.
            Me("WyciagCtrl")("LiczbaWierszy").Value = lLngLiczbaWierszy
            Me("WyciagCtrl")("SumaObciazen").Value = lDecSumaObciazen
            Me("WyciagCtrl")("SumaUznan").Value = lDecSumaUznan
            '
            AddInfo("", CInfoListItem.eInfoType.Info)
            AddInfo("Liczba wierszy operacji: " & lLngLiczbaWierszy, CInfoListItem.eInfoType.Info)
            AddInfo("Suma obciążeń: " + Format(lDecSumaObciazen, "### ### ##0.00"), CInfoListItem.eInfoType.Info)
            AddInfo("Suma uznań: " + Format(lDecSumaUznan, "### ### ##0.00"), CInfoListItem.eInfoType.Info)
            '
            If lDecSaldoWiersz <> lDecSaldoKonc Then
                ' Compares the running balance after the last row with the separately computed
                ' closing balance. A difference only adds a warning, and the returned CRet stays
                ' as created.
                Me.CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Saldo wynikające z sumy operacji nie zgadza się z saldem konta!"))
            End If
            '
            Return lObjRet
        End Function

        ''' <summary>
        ''' Computes both balances from two grouped sums of Wn and Ma for the account. The first
        ''' query takes entries in the year's period 00 or in documents dated before DataOd. The
        ''' second takes entries dated DataOd to DataDo outside period 00. Opening is the net of the
        ''' first sums; closing is the net of the first plus the second.
        ''' </summary>
        Private Function GetSaldoPoczatkoweKoncowe(ByRef lDecSaldoPocz As Decimal, ByRef lDecSaldoKonc As Decimal) As CRet
            Dim lObjRet As New CRet
            Dim lObjCmd As CSqlCommand = Nothing
            Dim lObjDT As New System.Data.DataTable
            Dim lObjWnMa As CWnMa = Nothing
            Dim lDecBoWn As Decimal = 0
            Dim lDecBoMa As Decimal = 0
            Dim lDecObrotyWn As Decimal = 0
            Dim lDecObrotyMa As Decimal = 0
            '
            lDecSaldoPocz = New Decimal
            lDecSaldoKonc = New Decimal
            '
            lObjCmd = New CSqlCommand
            lObjCmd.Command = "SELECT tbZapisy.NrKontaValue, SUM(tbZapisy.KwotaWn) AS KwotaWn, SUM(tbZapisy.KwotaMa) AS KwotaMa"
            lObjCmd.From = "FROM  tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id"
            lObjCmd.GroupBy = "GROUP BY tbZapisy.NrKontaValue"
            lObjCmd.WhereItems.Add("(tbZapisy.NrKontaValue = @NrKontaValue) AND (tbZapisy.RokMiesiac = @RokMiesiacBo OR tbDokumenty.DataDokumentu < @DataOd) ")
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", lObjKonto.NrKontaValue))
            ' The period number is the year followed by "00". For example, DataOd in 2017 gives
            ' "201700" and then the integer 201700; the same value is used in all three queries.
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacBo", CInt(Format(Params.DataOd.Year, "0000") + "00")))
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", torlerel.PVMinDate(Params.DataOd)))
            lObjDT = New DataTable
            lObjRet = mvarDb.FillDataTable(lObjCmd, lObjDT)
            If lObjRet.BResult Then
                ' Grouping by the single filtered account yields at most one row. No row, or a
                ' null sum, leaves the amount at 0.
                If lObjDT.Rows.Count = 1 Then
                    If IsDBNull(lObjDT.Rows(0)("KwotaWn")) = False Then
                        lDecBoWn = lObjDT.Rows(0)("KwotaWn")
                    Else
                        lDecBoWn = 0
                    End If
                    If IsDBNull(lObjDT.Rows(0)("KwotaMa")) = False Then
                        lDecBoMa = lObjDT.Rows(0)("KwotaMa")
                    Else
                        lDecBoMa = 0
                    End If
                End If
            End If
            '
            lObjCmd = New CSqlCommand
            lObjCmd.Command = "SELECT tbZapisy.NrKontaValue, SUM(tbZapisy.KwotaWn) AS KwotaWn, SUM(tbZapisy.KwotaMa) AS KwotaMa"
            lObjCmd.From = "FROM  tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id"
            lObjCmd.GroupBy = "GROUP BY tbZapisy.NrKontaValue"
            ' This filter matches the one in GetDataTableWyciagWiersze, so the turnover here and
            ' the statement rows cover the same entries. That keeps the closing balance comparable
            ' with the running balance checked in FillWyciagWiersze.
            lObjCmd.WhereItems.Add("(tbZapisy.NrKontaValue = @NrKontaValue) AND (tbZapisy.RokMiesiac <> @RokMiesiacBo) AND (tbDokumenty.DataDokumentu >= @DataOd) AND (tbDokumenty.DataDokumentu <= @DataDo)")
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", lObjKonto.NrKontaValue))
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacBo", CInt(Format(Params.DataOd.Year, "0000") + "00")))
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", torlerel.PVMinDate(Params.DataOd)))
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", torlerel.PVMaxDate(Params.DataDo)))
            lObjDT = New DataTable
            ' Skipped if the first query failed, which leaves the turnover at 0 and returns the
            ' failed CRet.
            If lObjRet.BResult Then lObjRet = mvarDb.FillDataTable(lObjCmd, lObjDT)
            If lObjRet.BResult Then
                If lObjDT.Rows.Count = 1 Then
                    If IsDBNull(lObjDT.Rows(0)("KwotaWn")) = False Then
                        lDecObrotyWn = lObjDT.Rows(0)("KwotaWn")
                    Else
                        lDecObrotyWn = 0
                    End If
                    If IsDBNull(lObjDT.Rows(0)("KwotaMa")) = False Then
                        lDecObrotyMa = lObjDT.Rows(0)("KwotaMa")
                    Else
                        lDecObrotyMa = 0
                    End If
                End If
            End If
            '
            'saldo początkowe
            lObjWnMa = New CWnMa(lDecBoWn, lDecBoMa)
            lDecSaldoPocz = lObjWnMa.Saldo(CWnMa.eStrona.Wn).KwotaWn
            '
            'saldo końcowe
            lObjWnMa = New CWnMa(lDecBoWn + lDecObrotyWn, lDecBoMa + lDecObrotyMa)
            lDecSaldoKonc = lObjWnMa.Saldo(CWnMa.eStrona.Wn).KwotaWn
            '
            Return lObjRet
        End Function

        ''' <summary>
        ''' Fills the caller's table with one row per ledger entry of the account in the period. The
        ''' column aliases match the names FillWyciagWiersze reads.
        ''' </summary>
        Private Function GetDataTableWyciagWiersze(ByRef lObjDataTable As DataTable) As CRet
            Dim lObjRet As New CRet
            Dim lObjCmd As CSqlCommand = Nothing
            '
            lObjCmd = New CSqlCommand
            lObjCmd.Command = "SELECT tbDokumenty.DataDokumentu AS DataOperacji, V_KONTA_ALL.NazwaKonta AS NazwaPodmiotu, " +
                              "tbPozycjeDokumentow.Opis AS OpisOperacji, tbZapisy.KwotaWn, tbZapisy.KwotaMa, tbDokumenty.NrDokumentu"
            ' The counterparty name comes from the paired entry: tbZapisy.IdZapisuP points to
            ' another tbZapisy row, whose account name is read from V_KONTA_ALL. Both outer joins
            ' keep entries that have no document item or no paired entry, which gives a null
            ' OpisOperacji or NazwaPodmiotu.
            lObjCmd.From = "FROM  tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id " +
                                "LEFT OUTER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id " +
                                "LEFT OUTER JOIN V_KONTA_ALL INNER JOIN tbZapisy AS tbZapisyP ON V_KONTA_ALL.NrKontaValue = tbZapisyP.NrKontaValue ON tbZapisy.IdZapisuP = tbZapisyP.Id"
            ' Sorting by date, then by document and item, fixes the order of row numbers and of
            ' running-balance steps.
            lObjCmd.OrderBy = "ORDER BY tbDokumenty.DataDokumentu, tbZapisy.IdDokumentu, tbZapisy.IdPozycjiDokumentu"
            lObjCmd.WhereItems.Add("(tbZapisy.NrKontaValue = @NrKontaValue) AND (tbZapisy.RokMiesiac <> @RokMiesiacBo) AND (tbDokumenty.DataDokumentu >= @DataOd) AND (tbDokumenty.DataDokumentu <= @DataDo)")
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", lObjKonto.NrKontaValue))
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacBo", CInt(Format(Params.DataOd.Year, "0000") + "00")))
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", torlerel.PVMinDate(Params.DataOd)))
            lObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", torlerel.PVMaxDate(Params.DataDo)))
            lObjRet = mvarDb.FillDataTable(lObjCmd, lObjDataTable)
            '
            Return lObjRet
        End Function

        ''' <summary>
        ''' Holds the two amount children, SaldoPoczatkowe and SaldoKoncowe, which Fill sets by
        ''' name.
        ''' </summary>
        Private Class Salda
            Inherits CBaseXmlElement

            Public Sub New()
                MyBase.New("Salda", "")
                '
                Me.Elements.Add(New TKwotowyJPK("SaldoPoczatkowe"))
                Me.Elements.Add(New TKwotowyJPK("SaldoKoncowe"))
                '
            End Sub

        End Class

        ''' <summary>
        ''' One statement row with its six children in the order they are added, carrying the
        ''' attribute typ="G". FillWyciagWiersze creates a new instance for each data row.
        ''' </summary>
        Private Class WyciagWiersz
            Inherits CBaseXmlElement

            Public Sub New()
                MyBase.New("WyciagWiersz", "")
                '
                Me.Attribs.Add(New CXmlElementAttrib("typ", "G"))
                '
                Me.Elements.Add(New TNaturalnyJPK("NumerWiersza"))
                Me.Elements.Add(New TData("DataOperacji"))
                Me.Elements.Add(New TZnakowyJPK("NazwaPodmiotu"))
                Me.Elements.Add(New TZnakowyJPK("OpisOperacji"))
                Me.Elements.Add(New TKwotowyJPK("KwotaOperacji"))
                Me.Elements.Add(New TKwotowyJPK("SaldoOperacji"))
                '
            End Sub

        End Class

        ''' <summary>
        ''' Holds the row count and the two sums. It is appended once, after all rows.
        ''' </summary>
        Private Class WyciagCtrl
            Inherits CBaseXmlElement

            Public Sub New()
                MyBase.New("WyciagCtrl", "")
                '
                Me.Elements.Add(New TNaturalnyJPK("LiczbaWierszy", ""))
                Me.Elements.Add(New TKwotowyJPK("SumaObciazen", ""))
                Me.Elements.Add(New TKwotowyJPK("SumaUznan", ""))
                '
            End Sub

        End Class

    End Class


End Namespace
