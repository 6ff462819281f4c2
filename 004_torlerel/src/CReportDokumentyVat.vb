''' <summary>
''' Feeds the VAT document register printout from a single table in which each row is one VAT
''' document line. Each line is joined with its document, counterparty, rate, VAT type, VAT register
''' and period, and with the ledger document it was booked under where one exists. The supplied
''' filter amends the query and also returns the criteria text printed on the report. The same
''' filter object therefore decides both what is selected and what is shown as criteria.
''' </summary>
Public Class CReportDokumentyVat
	Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyVat
    Public Sub New(lObjFiltr As CFiltrDokumentyVat)
		MyBase.New("DokVat")
		mvarFiltr = lObjFiltr
	End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lCrTable As CReportTable

        Dim lObjSqlCommand As New CSqlCommand()

        'Main table
        lCrTable = New CReportTable("tbMainTable")
        ' NrKsiegowy joins the ledger register symbol, the first four and then the last two
        ' characters of RokMiesiac, and the ledger sequence number, e.g. symbol "PK" with sequence
        ' 15 gives "PK " + four chars + "/" + two chars + "/15". VAT lines without a ledger
        ' document carry null ledger columns, so this + concatenation yields null for them.
        lObjSqlCommand.Command = "SELECT tbDokumentyVat.Id AS IdDokumentuVat, tbPozycjeDokumentowVat.IdOkresu, tbOkresy.Nazwa AS NazwaOkresu, " & _
                                  "tbRejestryVat.Nazwa AS NazwaRejestru, tbRejestryVat.Rodzaj AS RodzajRejestru, tbDokumentyVat.NrDokumentu, " & _
                                  "tbDokumentyVat.DataDokumentu, tbDokumentyVat.DataZdarzenia, tbDokumentyVat.IdPozycjiSlownika, " & _
                                  "tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbPozycjeSlownikow.Nip, tbPozycjeSlownikow.Miejscowosc, " & _
                                  "tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, " & _
                                  "tbPozycjeDokumentowVat.Id AS IdPozycjiDokumentu, tbPozycjeDokumentowVat.IdStawkiVat, tbStawkiVat.Nazwa AS NazwaStawki, " & _
                                  "tbStawkiVat.Stawka, tbPozycjeDokumentowVat.IdTypuVat, tbTypyVat.Nazwa AS NazwaTypuVat, tbPozycjeDokumentowVat.WrNetto, " & _
                                  "tbPozycjeDokumentowVat.WrVat, tbPozycjeDokumentowVat.WrBrutto " & _
                                  ", tbPozycjeDokumentowVat.ProcentOdliczenia, tbPozycjeDokumentowVat.WrNettoDoOdliczenia, tbPozycjeDokumentowVat.WrVatDoOdliczenia, " & _
                                 "tbRejestryDokumentow.Symbol + ' ' + LEFT(CAST(tbDokumenty.RokMiesiac AS varchar),4) + '/' + RIGHT(CAST(tbDokumenty.RokMiesiac " & _
                                  "AS varchar),2) + '/' + CAST(tbDokumenty.NrKolejny AS varchar) AS NrKsiegowy"
        ' The inner joins among the VAT tables are grouped and then right-joined to the ledger
        ' tables. A VAT line is therefore kept without a ledger document, but dropped when its
        ' counterparty, rate, VAT type or register row is absent. The period join is outer, so
        ' lines without a period also stay.
        lObjSqlCommand.From = " FROM  tbRejestryDokumentow RIGHT OUTER JOIN tbDokumenty ON tbRejestryDokumentow.Id = tbDokumenty.IdRejestru RIGHT OUTER JOIN " & _
                              "tbDokumentyVat INNER JOIN tbPozycjeDokumentowVat ON tbDokumentyVat.Id = tbPozycjeDokumentowVat.IdDokumentuVat INNER JOIN " & _
                              "tbPozycjeSlownikow ON tbDokumentyVat.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN tbStawkiVat ON " & _
                              "tbPozycjeDokumentowVat.IdStawkiVat = tbStawkiVat.Id INNER JOIN tbTypyVat ON " & _
                              "tbPozycjeDokumentowVat.IdTypuVat = tbTypyVat.Id INNER JOIN tbRejestryVat ON tbDokumentyVat.IdRejestruVat = tbRejestryVat.Id " & _
                              "ON tbDokumenty.Id = tbDokumentyVat.IdDokumentuKsiegowego LEFT OUTER JOIN tbOkresy ON tbPozycjeDokumentowVat.IdOkresu = " & _
                              "tbOkresy.Id "

        ' No WHERE or ORDER BY is set in this method. The filter changes the command before it is
        ' stored on the table.
        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)

        lCrTable.SqlCommand = lObjSqlCommand
        Tables.Add(lCrTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        ' Unlike the journal, this report also gets Nip fields next to header, title and criteria.
        AddFormulaFields(eFieldsType.Kryteria)
        AddFormulaFields(eFieldsType.Nip)

    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Rejestr dokumentów vat"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            ' This is the same filter that amended the query.
            Return mvarFiltr.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
