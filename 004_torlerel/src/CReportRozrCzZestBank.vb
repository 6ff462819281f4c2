''' <summary>
''' Prepares a bank notification listing for each dictionary entry flagged for bank sending. It sums
''' the debit amounts of ledger entries on that entry's linked bank accounts within a document date
''' range, optionally limited to chosen accounts. PrepareReportTables builds this grouped query,
''' then adds formula fields for the period, a text and the MdlMain.ObjApp.Ewidencja address. It
''' also adds issuer fields, which come either from the licence owner or from Ewidencja, depending
''' on Wystawca.
''' </summary>
Public Class CReportRozrCzZestBank
    Inherits CBaseReport


    Private mvarPrintRozrCzZestBank As CPrintRozrCzZestBank

    Public Sub New(lObjPrintRozrCzZestBank As CPrintRozrCzZestBank)
        MyBase.New("RozrCzZestBank")

        mvarPrintRozrCzZestBank = lObjPrintRozrCzZestBank

    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As New CSqlCommand
        Dim lObjKonto As CKonto = Nothing
        Dim lstr As String = ""

        lObjTable = New CReportTable("tbMainTable")

        lObjSqlCommand.Command = "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Miejscowosc, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.NrKontaBankowego, tbPozycjeSlownikow.BankNazwa, tbPozycjeSlownikow.BankUlica, tbPozycjeSlownikow.BankPoczta, tbRachunkiBankowe.NazwaBanku, tbRachunkiBankowePozycjiSlownika.NrRachunku, SUM(tbZapisy.KwotaWn) AS Kwota, tbRachunkiBankowe.TytulWplaty"
        lObjSqlCommand.From = "FROM  tbRachunkiBankowe INNER JOIN tbRachunkiBankowePozycjiSlownika ON tbRachunkiBankowe.Id = tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego INNER JOIN tbZapisy ON tbRachunkiBankowePozycjiSlownika.IdKonta = tbZapisy.IdKonta AND tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = tbZapisy.IdPozycjiSlownika INNER JOIN tbPozycjeSlownikow ON tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id INNER JOIN tbDokumenty ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id"
        ' NrKontaValue is grouped on but not selected, so one entry and account can give several
        ' rows, one per distinct NrKontaValue, each with its own Kwota.
        lObjSqlCommand.GroupBy = "GROUP BY tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Miejscowosc, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.NrKontaBankowego, tbPozycjeSlownikow.BankNazwa, tbPozycjeSlownikow.BankUlica, tbPozycjeSlownikow.BankPoczta, tbRachunkiBankowe.NazwaBanku, tbRachunkiBankowePozycjiSlownika.NrRachunku, tbZapisy.NrKontaValue, tbRachunkiBankowe.TytulWplaty"

        ' zawężenie danych do wybranych kont
        If Not IsNothing(mvarPrintRozrCzZestBank.Konta) AndAlso mvarPrintRozrCzZestBank.Konta.Count > 0 Then

            For Each lObjKonto In mvarPrintRozrCzZestBank.Konta
                ' Chosen accounts are joined with OR: ids 4 and 9 give tbZapisy.IdKonta = 4 OR
                ' tbZapisy.IdKonta = 9. An empty or missing list adds no condition, so all
                ' accounts count.
                lstr = lstr & IIf(lstr = "", "", " OR ") & "tbZapisy.IdKonta = " & lObjKonto.Id

            Next

            lObjSqlCommand.WhereItems.Add("(" & lstr & ")")
        End If

        lObjSqlCommand.WhereItems.Add("tbPozycjeSlownikow.BankSendInfo = " & CApp.YesNo.Yes)
        ' Both bounds are inclusive and apply to the date of the document each ledger entry
        ' belongs to.
        lObjSqlCommand.WhereItems.Add("tbDokumenty.DataDokumentu >= @DataOd")
        lObjSqlCommand.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDo")

        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(mvarPrintRozrCzZestBank.DataOd)))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(mvarPrintRozrCzZestBank.DataDo)))

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        ' Okres is the year and month of DataDo, zero-padded and joined by a slash, so month 3
        ' comes out as 03 after a four-digit year.
        FormulaFields.Add(New CReportFormulaField("Okres", Format(mvarPrintRozrCzZestBank.DataDo.Year, "0000") & "/" & Format(mvarPrintRozrCzZestBank.DataDo.Month, "00")))

        ' Tekst must be set. An Id of zero or less means no text and gives an empty field.
        If mvarPrintRozrCzZestBank.Tekst.Id > 0 Then
            FormulaFields.Add(New CReportFormulaField("Tekst", mvarPrintRozrCzZestBank.Tekst.Tresc))
        Else
            FormulaFields.Add(New CReportFormulaField("Tekst", ""))
        End If

        ' Joins the name, street and post line of MdlMain.ObjApp.Ewidencja with commas.
        FormulaFields.Add(New CReportFormulaField("NazwaRachunku", MdlMain.ObjApp.Ewidencja.Nazwa & ", " & MdlMain.ObjApp.Ewidencja.Ulica & ", " & MdlMain.ObjApp.Ewidencja.Poczta))

        ' For any other Wystawca value, no Firma or Miejscowosc fields are added.
        Select Case mvarPrintRozrCzZestBank.Wystawca

            Case CPrintRozrCzZestBank.eWystawca.WlascicielLicencji
                FormulaFields.Add(New CReportFormulaField("FirmaNazwa", MdlMain.ObjApp.LicenseOwner.Nazwa))
                FormulaFields.Add(New CReportFormulaField("FirmaUlica", MdlMain.ObjApp.LicenseOwner.Ulica))
                FormulaFields.Add(New CReportFormulaField("FirmaPoczta", MdlMain.ObjApp.LicenseOwner.Poczta))
                FormulaFields.Add(New CReportFormulaField("FirmaTelefon", MdlMain.ObjApp.LicenseOwner.Telefon))
                ' placówka miejscowa
                FormulaFields.Add(New CReportFormulaField("Miejscowosc", Trim(Mid(Trim(MdlMain.ObjApp.LicenseOwner.Poczta), 7))))

                AddFormulaFields(eFieldsType.Stopka)
            ' This branch adds the header/footer group instead of the four Firma fields and the
            ' footer group, and it takes Miejscowosc directly from Ewidencja.
            Case CPrintRozrCzZestBank.eWystawca.PodmiotEwidencji
                AddFormulaFields(eFieldsType.NaglowekStopka)

                ' placówka miejscowa
                FormulaFields.Add(New CReportFormulaField("Miejscowosc", MdlMain.ObjApp.Ewidencja.Miejscowosc))

        End Select


        AddFormulaFields(eFieldsType.UserName)

    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Powiadomienia - bank"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get

            Return ""
        End Get
    End Property


    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
