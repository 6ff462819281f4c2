''' <summary>
''' Builds a summary of rent documents grouped per dictionary entry, where the entry is either the
''' owner or the payer of each document, as chosen in the print options. Four tables share the same
''' joins and narrowing: the distinct entries, their line items summed per component, unit, price
''' and VAT rate, the premises they cover, and their bank accounts with the gross amount falling on
''' each. Each query joins the entry through the same column expression, limits the rows to one
''' entry when given, and always applies the filter. Formula fields then add the template text, a
''' VAT flag and a period label.
''' </summary>
Public Class CReportDokCzPowZb
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyCzynszowe = Nothing
    Protected mvarPozycjaSlownika As CPozycjaSlownika = Nothing
    Protected mvarPrintDokCzPowZb As CPrintDokCzPowZb = Nothing

    ''' <summary>
    ''' The filter is required, because every table and the period label read it. The dictionary
    ''' entry is optional and limits the report to that owner or payer.
    ''' </summary>
    Public Sub New(ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lObjPrintDokCzPowZb As CPrintDokCzPowZb, Optional ByVal lPozycjaSlownika As CPozycjaSlownika = Nothing)
        MyBase.new("DokCzPowZb")
        mvarFiltr = lObjFiltr
        mvarPozycjaSlownika = lPozycjaSlownika
        mvarPrintDokCzPowZb = lObjPrintDokCzPowZb
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim Tbl As CReportTable
        Dim SqlCmd As CSqlCommand
        Dim sIdPlatnikaWlasciciela As String = ""

        ' The chosen column, DC.IdWlasciciela or DC.IdPlatnika, is spliced into the PS join and
        ' into the entry condition of all four queries. Switching the option therefore regroups
        ' every table by owner or by payer.
        Select Case mvarPrintDokCzPowZb.PlatnikWlasciciel
            Case CPrintDokCzPowZb.ePlatnikWlasciciel.Wlasciciel
                sIdPlatnikaWlasciciela = "DC.IdWlasciciela"
            Case CPrintDokCzPowZb.ePlatnikWlasciciel.Platnik
                sIdPlatnikaWlasciciela = "DC.IdPlatnika"
        End Select

        SqlCmd = New CSqlCommand
        Tbl = New CReportTable("tbPozycjeSlownikow")
        ' DISTINCT collapses the many documents of one entry into a single row per entry.
        SqlCmd.Command = "SELECT DISTINCT " &
            "PS.IdSlownika AS IdSlownika, " &
            "SL.Sort AS SortSlownika, " &
            "PS.Id AS IdPozycjiSlownika, " &
            "PS.Nazwa AS NazwaPozycjiSlownika, " &
            "PS.Miejscowosc AS MiejscowoscPozycjiSlownika, " &
            "PS.Ulica AS UlicaPozycjiSlownika, " &
            "PS.Poczta AS PocztaPozycjiSlownika, " &
            "PS.Nip AS NipPozycjiSlownika, " &
            "PS.Vat AS VatPozycjiSlownika, " &
            "PS.Sort AS SortPozycjiSlownika "
        SqlCmd.From = "FROM tbDokumentyCzynszowe AS DC " &
            "INNER JOIN tbTypyDokumentowCzynszowych AS TDC ON DC.IdTypuDokumentu = TDC.Id " &
            "INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id " &
            "INNER JOIN tbTypyLokali AS TLOK ON LOK.IdTypuLokalu = TLOK.Id " &
            "INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id " &
            "INNER JOIN tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id " &
            "INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id " &
            "INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id " &
            "INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id " &
            "INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id " &
            "INNER JOIN tbPozycjeSlownikow AS PS ON PS.Id = " & sIdPlatnikaWlasciciela & " " &
            "INNER JOIN tbSlowniki SL ON SL.Id = PS.IdSlownika"
        ' An explicit entry adds a condition on the chosen column, and the filter is applied in
        ' both branches.
        If Not IsNothing(mvarPozycjaSlownika) Then
            SqlCmd.WhereItems.Add(sIdPlatnikaWlasciciela & " = " & mvarPozycjaSlownika.Id)
            mvarFiltr.UpdateSqlCommand(SqlCmd)
        Else
            mvarFiltr.UpdateSqlCommand(SqlCmd)
        End If
        Tbl.SqlCommand = SqlCmd
        Tables.Add(Tbl)

        SqlCmd = New CSqlCommand
        Tbl = New CReportTable("tbPozycje")
        ' Lines are summed per entry, component, unit, net and gross price and VAT rate. Two
        ' documents billing the same component at the same price merge into one row, so quantities
        ' 2 and 3 give an Ilosc of 5, while a different price produces a separate row.
        SqlCmd.Command = "SELECT " &
            "PS.Id AS IdPozycjiSlownika, " &
            "PD.IdSkladnika, " &
            "SKL.Sort AS SortSkladnika, " &
            "SKL.Nazwa AS NazwaSkladnika, " &
            "SKL.Pkwiu, " &
            "SKL.IdZestawuSkladnikow, " &
            "ZESTSKL.Nazwa AS NazwaZestawuSkladnikow, " &
            "ZESTSKL.Sort AS SortZestawuSkladnikow, " &
            "PD.IdJm, " &
            "JM.Nazwa AS NazwaJm, " &
            "PD.CenaNetto, " &
            "PD.CenaBrutto, " &
            "PD.IdStawkiVat, " &
            "STVAT.Nazwa AS NazwaStawkiVat, " &
            "STVAT.Stawka, " &
            "SUM(PD.Ilosc) AS Ilosc, " &
            "SUM(PD.WrNetto) AS WrNetto, " &
            "SUM(PD.WrVat) AS WrVat, " &
            "SUM(PD.WrBrutto) AS WrBrutto"
        ' PD is left-joined, but SKL, ZESTSKL, JM and STVAT are inner-joined on its columns, so
        ' documents without lines add no row to this table.
        SqlCmd.From = "FROM  tbDokumentyCzynszowe AS DC " &
            "INNER JOIN tbTypyDokumentowCzynszowych TDC ON DC.IdTypuDokumentu = TDC.Id " &
            "INNER JOIN tbOkresy AS OKR ON OKR.Id = DC.IdOkresu " &
            "INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id " &
            "INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id " &
            "INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id " &
            "INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id " &
            "INNER JOIN tbPozycjeSlownikow AS PS ON PS.Id = " & sIdPlatnikaWlasciciela & " " &
            "LEFT OUTER JOIN tbPozycjeDokumentowCzynszowych PD ON PD.IdDokumentuCzynszowego = DC.Id " &
            "INNER JOIN tbSkladniki AS SKL ON PD.IdSkladnika = SKL.Id " &
            "INNER JOIN tbZestawySkladnikow AS ZESTSKL ON SKL.IdZestawuSkladnikow = ZESTSKL.Id " &
            "INNER JOIN tbJm AS JM ON PD.IdJm = JM.Id " &
            "INNER JOIN tbStawkiVat AS STVAT ON PD.IdStawkiVat = STVAT.Id "
        SqlCmd.GroupBy = "GROUP BY PS.Id, PD.IdSkladnika, SKL.Sort, SKL.Nazwa, " &
            "SKL.Pkwiu, SKL.IdZestawuSkladnikow, ZESTSKL.Nazwa, " &
            "ZESTSKL.Sort, PD.IdJm, JM.Nazwa, PD.CenaNetto, PD.CenaBrutto, " &
            "PD.IdStawkiVat, STVAT.Nazwa, STVAT.Stawka"
        If Not IsNothing(mvarPozycjaSlownika) Then
            SqlCmd.WhereItems.Add(sIdPlatnikaWlasciciela & " = " & mvarPozycjaSlownika.Id)
            mvarFiltr.UpdateSqlCommand(SqlCmd)
        Else
            mvarFiltr.UpdateSqlCommand(SqlCmd)
        End If
        Tbl.SqlCommand = SqlCmd
        Tables.Add(Tbl)

        SqlCmd = New CSqlCommand
        Tbl = New CReportTable("tbLokale")
        ' Gives one row per entry and premises, together with the building and estate sort keys.
        SqlCmd.Command = "SELECT DISTINCT " &
            "PS.Id AS IdPozycjiSlownika, " &
            "DC.IdLokalu, " &
            "LOK.Sort AS SortLokalu, " &
            "LOK.NrLokalu, " &
            "LOK.IdTypuLokalu, " &
            "TLOK.Nazwa AS NazwaTypuLokalu, " &
            "LOK.IdBudynku, " &
            "BUD.Sort AS SortBudynku, " &
            "BUD.Ulica AS UlicaBudynku, " &
            "BUD.IdOsiedla, " &
            "OS.Sort AS SortOsiedla"
        SqlCmd.From = "FROM tbDokumentyCzynszowe AS DC " &
                "INNER JOIN tbTypyDokumentowCzynszowych AS TDC ON DC.IdTypuDokumentu = TDC.Id " &
                "INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id " &
                "INNER JOIN tbTypyLokali AS TLOK ON LOK.IdTypuLokalu = TLOK.Id " &
                "INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id " &
                "INNER JOIN tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id " &
                "INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id " &
                "INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id " &
                "INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id " &
                "INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id " &
                "INNER JOIN tbPozycjeSlownikow AS PS ON PS.Id = " & sIdPlatnikaWlasciciela & " " &
                "INNER JOIN tbSlowniki SL ON SL.Id = PS.IdSlownika"
        If Not IsNothing(mvarPozycjaSlownika) Then
            SqlCmd.WhereItems.Add(sIdPlatnikaWlasciciela & " = " & mvarPozycjaSlownika.Id)
            mvarFiltr.UpdateSqlCommand(SqlCmd)
        Else
            mvarFiltr.UpdateSqlCommand(SqlCmd)
        End If
        Tbl.SqlCommand = SqlCmd
        Tables.Add(Tbl)

        SqlCmd = New CSqlCommand
        Tbl = New CReportTable("tbRachunkiBankowe")
        ' WrBruttoNaRach sums gross line amounts per entry and bank account. Each line is counted
        ' toward the account whose ledger number equals the debit account decreed for that
        ' component in the premises' building. QrCode is returned as a NULL varbinary column.
        SqlCmd.Command = "SELECT DISTINCT " &
            "PS.Id, " &
            "K.Nazwa AS NazwaKonta, " &
            "RBPS.NrRachunku, " &
            "RB.Sort AS SortRb, " &
            "RB.NazwaBanku, " &
            "RB.Nazwa AS NazwaRachunku, " &
            "RB.TytulWplaty AS TytulWplaty, " &
            "SUM(PDC.WrBrutto) AS WrBruttoNaRach, " &
            "CAST(NULL AS varbinary(MAX)) AS QrCode"
        ' A line counts toward a sum only if its component has a decree for the building and the
        ' entry has a bank account on that ledger account. A line that matches two accounts is
        ' counted once for each of them.
        SqlCmd.From = "FROM tbDokumentyCzynszowe AS DC " &
                "INNER JOIN tbTypyDokumentowCzynszowych TDC ON DC.IdTypuDokumentu = TDC.Id " &
                "INNER JOIN tbPozycjeDokumentowCzynszowych PDC ON DC.Id = PDC.IdDokumentuCzynszowego " &
                "INNER JOIN tbSkladniki SKL ON PDC.IdSkladnika = SKL.Id " &
                "INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id " &
                "INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id " &
                "INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id " &
                "INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id " &
                "INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id " &
                "INNER JOIN tbPozycjeSlownikow AS PS ON PS.Id = " & sIdPlatnikaWlasciciela & " " &
                "INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id " &
                "INNER JOIN tbDekretySkladnikow DS ON DS.IdBudynku = BUD.Id AND PDC.IdSkladnika = DS.IdSkladnika " &
                "INNER JOIN tbRachunkiBankowePozycjiSlownika RBPS ON PS.Id = RBPS.IdPozycjiSlownika " &
                "INNER JOIN tbRachunkiBankowe RB ON RB.Id = RBPS.IdRachunkuBankowego " &
                "INNER JOIN tbKonta K ON RBPS.IdKonta = K.Id AND DS.NrKontaWn = K.NrKonta "
        SqlCmd.GroupBy = "GROUP BY PS.Id, K.Nazwa, RBPS.NrRachunku, RB.Sort, " &
            "RB.NazwaBanku, RB.Nazwa, RB.TytulWplaty"
        SqlCmd.OrderBy = "ORDER BY PS.Id, K.Nazwa, RBPS.NrRachunku, RB.Sort, " &
            "RB.NazwaBanku, RB.Nazwa, RB.TytulWplaty"
        If Not IsNothing(mvarPozycjaSlownika) Then
            SqlCmd.WhereItems.Add(sIdPlatnikaWlasciciela & " = " & mvarPozycjaSlownika.Id)
            mvarFiltr.UpdateSqlCommand(SqlCmd)
        Else
            mvarFiltr.UpdateSqlCommand(SqlCmd)
        End If
        Tbl.SqlCommand = SqlCmd
        Tables.Add(Tbl)

        ' A Tekst.Id above 0 marks a chosen template, and otherwise the field is empty. Tekst
        ' itself is read without a Nothing check.
        If mvarPrintDokCzPowZb.Tekst.Id > 0 Then
            FormulaFields.Add(New CReportFormulaField("Tekst", mvarPrintDokCzPowZb.Tekst.Tresc))
        Else
            FormulaFields.Add(New CReportFormulaField("Tekst", ""))
        End If

        ' FirmaVat becomes 1 or 0, and any other setting adds no field.
        Select Case mvarPrintDokCzPowZb.GlobalConfig.FirmaVat
            Case CApp.YesNo.Yes
                FormulaFields.Add(New CReportFormulaField("FirmaVat", 1, CReportFormulaField.FieldType.Decimal))
            Case CApp.YesNo.No
                FormulaFields.Add(New CReportFormulaField("FirmaVat", 0, CReportFormulaField.FieldType.Decimal))
        End Select

        ' Periods are compared by RokMiesiac. A single-month range shows one period name, such as
        ' P3, while a wider range shows 'P1 - P3'.
        If mvarFiltr.OkresKsiegowy.OkresOd.RokMiesiac = mvarFiltr.OkresKsiegowy.OkresDo.RokMiesiac Then
            FormulaFields.Add(New CReportFormulaField("DotyczyOkresu", mvarFiltr.OkresKsiegowy.OkresDo.Nazwa))
        Else
            FormulaFields.Add(New CReportFormulaField("DotyczyOkresu", mvarFiltr.OkresKsiegowy.OkresOd.Nazwa & " - " & mvarFiltr.OkresKsiegowy.OkresDo.Nazwa))
        End If

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)

        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Nip)
        AddFormulaFields(CBaseReport.eFieldsType.UserName)

        AddTextField(CBaseReport.eTextFieldsType.Licencja)
        AddTextField(CBaseReport.eTextFieldsType.Wersja)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return mvarPrintDokCzPowZb.Tytul
        End Get
    End Property

    ''' <summary>
    ''' Reads the filter directly, since this report always requires one.
    ''' </summary>
    Protected Overrides ReadOnly Property Kryteria As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
