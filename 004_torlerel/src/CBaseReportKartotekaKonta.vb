''' <summary>
''' Builds the account ledger reports. One class covers the ledger accounts and one covers the
''' off-balance accounts read from V_ZAPISY_KONT_POZA. Each constructor keeps the filter and at once
''' builds an account info object from the filter's account and period range, so the filter must
''' already carry both. PrepareReportTables picks a query by grouping type, lets the filter add its
''' conditions to it, registers it as tbMainTable, and adds the title, criteria and balance formula
''' fields. Tytul and Kryteria take their text from the same filter.
''' </summary>
Public MustInherit Class CBaseReportKartotekaKonta
    Inherits CBaseReport

    ''' <summary>
    ''' Protected so that derived report classes can read the same filter that drives the query and
    ''' the title.
    ''' </summary>
    Protected mvarFiltr As CFiltrKartotekaKonta
    Private mvarInfoKonta As CInfoKonta

    Friend Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrKartotekaKonta)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr

        ' Built from FiltrOkres even when the report later takes the date range branch; that
        ' branch only reads ObrotyNaDzien and ObrotyOdDo from this object.
        mvarInfoKonta = New CInfoKonta(lObjFiltr.FiltrKonto.Konto, lObjFiltr.FiltrOkres.OkresOd, lObjFiltr.FiltrOkres.OkresDo)
    End Sub
    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCmd As New CSqlCommand

        lObjTable = New CReportTable("tbMainTable")

        ' Dokumenty sums the Wn and Ma amounts per document, so several entries of one document on
        ' this account collapse to one row. Zapisy returns each entry row, with no grouping or
        ' ordering set here. Okresy sums per period and register.
        Select Case mvarFiltr.TypGrupowania
            Case CFiltrKartotekaKonta.eTypGrupowania.Dokumenty
                lObjSqlCmd.Command = "SELECT IdDokumentu, IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru, NrKolejny, DataWprowadzenia, DataDokumentu, NrKsiegowy, NrDokumentu, Tresc, Ksiegi, Status, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa "
                lObjSqlCmd.From = "FROM V_ZAPISY_KONT"
                lObjSqlCmd.GroupBy = "GROUP BY IdDokumentu, IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru, NrKolejny, DataWprowadzenia, DataDokumentu, NrKsiegowy, NrDokumentu, Tresc, Ksiegi, Status "
                lObjSqlCmd.OrderBy = "ORDER BY RokMiesiac, DataDokumentu, IdRejestru, NrKolejny, Ksiegi, IdDokumentu"

            Case CFiltrKartotekaKonta.eTypGrupowania.Zapisy
                lObjSqlCmd.Command = "SELECT * "
                lObjSqlCmd.From = "FROM V_ZAPISY_KONT"

            Case CFiltrKartotekaKonta.eTypGrupowania.Okresy
                lObjSqlCmd.Command = "SELECT IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa "
                lObjSqlCmd.From = "FROM V_ZAPISY_KONT"
                lObjSqlCmd.GroupBy = "GROUP BY IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru "
                lObjSqlCmd.OrderBy = "ORDER BY IdOkresu, RokMiesiac, IdRejestru"

        End Select

        ' Must run after the Select Case, because the filter adds its conditions to the command
        ' built above, and only then is that command handed to the table.
        mvarFiltr.UpdateSqlCommand(lObjSqlCmd)

        lObjTable.SqlCommand = lObjSqlCmd
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)

        ' The balance fields come from the first active filter, the period filter before the date
        ' range. With neither active, no LblBo, BoKwota or SaldoKwota field is added.
        If mvarFiltr.FiltrOkres.Is Then
            ' Subtracting one from RokMiesiac gives the previous month only when the month is
            ' above 1: month 5 becomes month 4, and the 0000/00 pattern splits year from month.
            ' Month 1 would yield month 00, so a period starting in the first month gets the plain
            ' opening balance label instead.
            If mvarFiltr.FiltrOkres.OkresOd.Miesiac > 1 Then
                FormulaFields.Add(New CReportFormulaField("LblBo", "Bilans otwarcia + obroty do " & Format(mvarFiltr.FiltrOkres.OkresOd.RokMiesiac - 1, "0000/00") & ":"))
            Else
                FormulaFields.Add(New CReportFormulaField("LblBo", "Bilans otwarcia:"))
            End If
            FormulaFields.Add(New CReportFormulaField("BoKwotaWn", mvarInfoKonta.Bo(False).KwotaWn, CReportFormulaField.FieldType.Decimal))
            FormulaFields.Add(New CReportFormulaField("BoKwotaMa", mvarInfoKonta.Bo(False).KwotaMa, CReportFormulaField.FieldType.Decimal))

            ' Both the opening and the closing pair come from the info object built for OkresOd to
            ' OkresDo. Each pair is the Wn and Ma side of the value returned by Saldo with the
            ' default side.
            FormulaFields.Add(New CReportFormulaField("SaldoKwotaWn", mvarInfoKonta.Saldo(CWnMa.eStrona.Default).KwotaWn, CReportFormulaField.FieldType.Decimal))
            FormulaFields.Add(New CReportFormulaField("SaldoKwotaMa", mvarInfoKonta.Saldo(CWnMa.eStrona.Default).KwotaMa, CReportFormulaField.FieldType.Decimal))
        ElseIf mvarFiltr.FiltrDataOdDo.Is Then
            FormulaFields.Add(New CReportFormulaField("LblBo", "Saldo początkowe:"))

            ' The opening figure is the turnover up to the day before DataOd, so entries dated on
            ' DataOd count in the range and not in the opening balance.
            Dim lObrotyBo As CWnMa = mvarInfoKonta.ObrotyNaDzien(DateAdd(DateInterval.Day, -1, mvarFiltr.FiltrDataOdDo.DataOd))

            Dim lObrotyOkres As CWnMa = mvarInfoKonta.ObrotyOdDo(mvarFiltr.FiltrDataOdDo.DataOd, mvarFiltr.FiltrDataOdDo.DataDo)

            FormulaFields.Add(New CReportFormulaField("BoKwotaWn", lObrotyBo.Saldo(CWnMa.eStrona.Default).KwotaWn, CReportFormulaField.FieldType.Decimal))
            FormulaFields.Add(New CReportFormulaField("BoKwotaMa", lObrotyBo.Saldo(CWnMa.eStrona.Default).KwotaMa, CReportFormulaField.FieldType.Decimal))

            ' The closing figure adds opening and range turnover side by side before Saldo is
            ' applied. For example, opening Wn 100 and Ma 40 plus range Wn 30 and Ma 50 give Wn
            ' 130 and Ma 90, which are then passed through Saldo.
            Dim lObrotySaldo As New CWnMa
            lObrotySaldo.KwotaWn = lObrotyBo.KwotaWn + lObrotyOkres.KwotaWn
            lObrotySaldo.KwotaMa = lObrotyBo.KwotaMa + lObrotyOkres.KwotaMa

            FormulaFields.Add(New CReportFormulaField("SaldoKwotaWn", lObrotySaldo.Saldo(CWnMa.eStrona.Default).KwotaWn, CReportFormulaField.FieldType.Decimal))
            FormulaFields.Add(New CReportFormulaField("SaldoKwotaMa", lObrotySaldo.Saldo(CWnMa.eStrona.Default).KwotaMa, CReportFormulaField.FieldType.Decimal))
        End If
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Kartoteka konta: " & mvarFiltr.FiltrKonto.Konto.NrKonta & " " & mvarFiltr.FiltrKonto.Konto.Nazwa
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property

End Class

''' <summary>
''' Follows the same flow as the class above, but reads V_ZAPISY_KONT_POZA with a single Kwota
''' amount instead of Wn and Ma sides, and groups by document type instead of register.
''' </summary>
Public Class CBaseReportKartotekaKontaPoza
    Inherits CBaseReport

    Private mvarFiltr As CFiltrKartotekaKontaPoza
    Private mvarInfoKonta As CInfoKontaPoza

    Friend Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrKartotekaKontaPoza)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr

        ' Built from FiltrOkres in every case, since this class has no date range branch.
        mvarInfoKonta = New CInfoKontaPoza(lObjFiltr.FiltrKonto.Konto, lObjFiltr.FiltrOkres.OkresOd, lObjFiltr.FiltrOkres.OkresDo)
    End Sub
    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCmd As New CSqlCommand

        lObjTable = New CReportTable("tbMainTable")

        Select Case mvarFiltr.TypGrupowania
            Case CFiltrKartotekaKontaPoza.eTypGrupowania.Dokumenty
                lObjSqlCmd.Command = "SELECT IdDokumentu, IdOkresu, RokMiesiac, NazwaOkresu, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, NrKolejny, DataZdarzenia, DataDokumentu, NrDokumentu, Tresc, Ksiegi, Sum(Kwota) as Kwota"
                lObjSqlCmd.From = "FROM V_ZAPISY_KONT_POZA"
                lObjSqlCmd.GroupBy = "GROUP BY IdDokumentu, IdOkresu, RokMiesiac, NrKolejny, DataDokumentu, NrDokumentu, Tresc, Ksiegi, NazwaOkresu, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, DataZdarzenia"
                lObjSqlCmd.OrderBy = "ORDER BY RokMiesiac, DataDokumentu, IdTypuDokumentu, NrKolejny, Ksiegi, IdDokumentu"

            Case CFiltrKartotekaKontaPoza.eTypGrupowania.Zapisy
                lObjSqlCmd.Command = "SELECT * "
                lObjSqlCmd.From = "FROM V_ZAPISY_KONT_POZA"

            Case CFiltrKartotekaKontaPoza.eTypGrupowania.Okresy
                lObjSqlCmd.Command = "SELECT     IdOkresu, RokMiesiac, NazwaOkresu, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, SUM(Kwota) AS Kwota"
                lObjSqlCmd.From = "FROM V_ZAPISY_KONT_POZA"
                lObjSqlCmd.GroupBy = "GROUP BY IdOkresu, RokMiesiac, NazwaOkresu, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu"
                lObjSqlCmd.OrderBy = "ORDER BY RokMiesiac, IdTypuDokumentu"
        End Select

        mvarFiltr.UpdateSqlCommand(lObjSqlCmd)

        lObjTable.SqlCommand = lObjSqlCmd
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)

        ' FiltrOkres is used here without checking whether it is active. When OkresOd falls in
        ' month 1, no LblBo field is added at all.
        If mvarFiltr.FiltrOkres.OkresOd.Miesiac > 1 Then
            FormulaFields.Add(New CReportFormulaField("LblBo", "Bilans otwarcia + obroty do " & Format(mvarFiltr.FiltrOkres.OkresOd.RokMiesiac - 1, "0000/00") & ":"))
        End If
        ' BoKwota and SaldoKwota are each single amounts taken from the info object, added
        ' whatever the period.
        FormulaFields.Add(New CReportFormulaField("BoKwota", mvarInfoKonta.Bo(False), CReportFormulaField.FieldType.Decimal))
        FormulaFields.Add(New CReportFormulaField("SaldoKwota", mvarInfoKonta.Saldo(), CReportFormulaField.FieldType.Decimal))
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Kartoteka konta: " & mvarFiltr.FiltrKonto.Konto.NrKonta & " " & mvarFiltr.FiltrKonto.Konto.Nazwa
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property

End Class
