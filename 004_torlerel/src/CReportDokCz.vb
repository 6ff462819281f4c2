' Builds a one-table list of rent documents with their type, premises, building, payer, period and
' net, VAT and gross amounts. The method adds no where item of its own, so which documents appear
' depends entirely on the filter's UpdateSqlCommand. The same filter supplies the criteria text.
Imports ksiegaCore
Imports PvSqlMigrationHelpers

Public Class CReportDokCz
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyCzynszowe

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentyCzynszowe)
        MyBase.New("DokCz")

        mvarFiltr = lObjFiltr

    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lObjReportTable As CReportTable = Nothing
        Dim lCommand As New CSqlCommand

        lObjReportTable = New CReportTable("tbDokumenty")
        ' Status is 'K' when Ksiegi equals 1 and 'B' for any other value, including NULL.
        lCommand.Command = "SELECT DC.Id, DC.OwnerId, DC.IdOkresu, OKR.RokMiesiac, DC.IdTypuDokumentu, TDC.Symbol AS SymbolTypuDokumentu," & _
        " TDC.Nazwa AS NazwaTypuDokumentu, DC.NrKolejny, DC.DataDokumentu, DC.NrDokumentu, DC.Ksiegi," & _
        " CASE DC.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, DC.IdLokalu, LOK.IdTypuLokalu, TLOK.Nazwa AS NazwaTypuLokalu," & _
        " BUD.Ulica AS UlicaBudynku, LOK.NrLokalu AS NrLokalu, DC.IdPlatnika, PLAT.Nazwa AS NazwaPlatnika," & _
        " DC.WrNetto, DC.WrVat, DC.WrBrutto"
        ' Every INNER JOIN drops a document whose premises, building, estate, property, payer,
        ' owner, period or type record is missing. Recipient and payment method are LEFT joins, so
        ' their absence keeps the row.
        lCommand.From = "FROM  tbDokumentyCzynszowe AS DC INNER JOIN" & _
                        " tbTypyDokumentowCzynszowych AS TDC ON DC.IdTypuDokumentu = TDC.Id INNER JOIN" & _
                        " tbLokale AS LOK ON DC.IdLokalu = LOK.Id INNER JOIN" & _
                        " tbTypyLokali AS TLOK ON LOK.IdTypuLokalu = TLOK.Id INNER JOIN" & _
                        " tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id INNER JOIN" & _
                        " tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id INNER JOIN" & _
                        " tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id INNER JOIN" & _
                        " tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id INNER JOIN" & _
                        " tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id INNER JOIN" & _
                        " tbOkresy AS OKR ON DC.IdOkresu = OKR.Id LEFT OUTER JOIN" & _
                        " tbPozycjeSlownikow AS POZSL ON DC.IdOdbiorcy = POZSL.Id LEFT OUTER JOIN" & _
                        " tbSposobyZaplaty AS SPZAP ON DC.IdSposobuZaplaty = SPZAP.Id"

        ' Runs before the command is attached to the table, so the filter's conditions and
        ' ordering are in place when the table is registered.
        mvarFiltr.UpdateSqlCommand(lCommand)

        lObjReportTable.SqlCommand = lCommand

        Tables.Add(lObjReportTable)

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)


    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Tytul = "Dokumenty czynszowe"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Kryteria = mvarFiltr.ToText()
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function
End Class
