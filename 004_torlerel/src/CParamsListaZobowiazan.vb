''' <summary>
''' Holds the filter for listing unpaid liabilities (account, bank and due-date range) together with
''' the resulting list. FillCollLista builds a single grouped query through CSqlCommand, runs it on
''' the given CDb and converts each row with CZobowiazanie.FillZobFromDataRow into CollLista. The
''' register passed in supplies the payer's symbol, name and address, which are injected into every
''' row as constant parameters. The default constructor leaves today's dates and an empty account
''' and bank, while the second constructor truncates both dates to midnight.
''' </summary>
Public Class CParamsListaZobowiazan
    Inherits CObject

    Public Konto As New CKonto
    Public Bank As New CBank
    Public DataOd As Date = Now.Date
    Public DataDo As Date = Now.Date
    ''' <summary>
    ''' CollLista receives the CZobowiazanie objects built by FillCollLista, and it is replaced or
    ''' appended to depending on lAppend.
    ''' </summary>
    Public CollLista As New Collection
    Public CollRet As New Collection

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lDataOd As Date, ByVal lDataDo As Date, ByVal lBank As CBank, Optional ByVal lKonto As CKonto = Nothing)
        MyBase.New()
        DataOd = lDataOd.Date
        DataDo = lDataDo.Date
        Konto = lKonto
        Bank = lBank
    End Sub

    ''' <summary>
    ''' With lAppend False the list is replaced, and with True rows are added after earlier results,
    ''' for example from calls made with different registers.
    ''' </summary>
    Public Function FillCollLista(ByVal lObjDb As CDb, ByVal lObjEwidencja As CEwidencja, Optional ByVal lAppend As Boolean = False) As CRet
        Dim lRet As New CRet
        Dim lTbZob As DataTable = Nothing
        Dim lObjRwZob As DataRow = Nothing
        Dim lObjSqlCommand As New CSqlCommand
        Dim lObjZob As CZobowiazanie = Nothing

        If Not lAppend Then Me.CollLista = New Collection 'Kasuj kolekcje, jesli nie jest to dopelnianie kolekcji Zobowiazan
        ' The payer fields are query parameters, so they are identical on every row, while the
        ' beneficiary fields come from the dictionary entry. KwotaWn is the absolute difference
        ' between the entry's debit and credit, and KwotaMa is the total already settled against
        ' it.
        lObjSqlCommand.Command = "SELECT tbZapisy.IdKonta, tbZapisy.IdPozycjiSlownika, " & _
                                 "tbZapisy.NrKontaValue, " & _
                                 "tbDokumenty.NrDokumentu, tbDokumenty.DataDokumentu, tbRozrachunkiKs.TerminPlatnosci," & _
                                 "tbDokumenty.Tresc, tbRozrachunkiKs.Typ, " & _
                                 "ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) AS KwotaWn, " & _
                                 "SUM(ISNULL(tbRozliczone.KwotaMa, 0)) AS KwotaMa, " & _
                                 "@SymbolEwidencji AS SymbolEwidencji, " & _
                                 "@NazwaZlec AS NazwaZlec, " & _
                                 "@UlicaZlec AS UlicaZlec, " & _
                                 "@PocztaZlec AS PocztaZlec, " & _
                                 "tbRachunkiBankowe.NazwaBanku AS NazwaBankuZlec, " & _
                                 "tbRachunkiBankowe.NrRachunkuGl AS NrRachunkuZlec, " & _
                                 "tbPozycjeSlownikow.NrKontaBankowego AS NrRachunkuBenef, " & _
                                 "tbPozycjeSlownikow.Nazwa AS NazwaBenef, " & _
                                 "tbPozycjeSlownikow.Ulica AS UlicaBenef, " & _
                                 "tbPozycjeSlownikow.Poczta AS PocztaBenef, " & _
                                 "tbPozycjeSlownikow.Nip AS NumerBenef"
        ' The derived table totals the settled amounts for each IdRozrachunkuMa, counting only Typ
        ' -1 settlements on accounts that share the chosen account's prefix. The left join and
        ' ISNULL turn a liability with no settlements into 0.
        lObjSqlCommand.From = "FROM  tbZapisy " & _
                              "INNER JOIN tbRozrachunkiKs " & _
                                         "ON tbZapisy.Id = tbRozrachunkiKs.IdZapisu " & _
                              "INNER JOIN tbDokumenty " & _
                                         "ON tbZapisy.IdDokumentu = tbDokumenty.Id " & _
                              "INNER JOIN tbPozycjeSlownikow " & _
                                         "ON tbZapisy.IdPozycjiSlownika = tbPozycjeSlownikow.Id " & _
                              "INNER JOIN tbRachunkiBankowe " & _
                                         "ON tbPozycjeSlownikow.IdRachunkuBankowegoZ = tbRachunkiBankowe.Id " & _
                              "LEFT OUTER JOIN " & _
                                 "(SELECT tbRozliczonePozycjeRozrachunkow.IdRozrachunkuMa AS IdRozrachunku, " & _
                                         "SUM(ISNULL(tbRozliczonePozycjeRozrachunkow.Kwota, 0)) AS KwotaMa " & _
                                  "FROM tbZapisy AS tbRozliczoneZapisy " & _
                                      "INNER JOIN tbRozrachunkiKs AS tbRozliczoneRozrachunki " & _
                                                 "ON tbRozliczoneZapisy.Id = tbRozliczoneRozrachunki.IdZapisu " & _
                                      "INNER JOIN tbDokumenty AS tbDokumenty_1 " & _
                                                 "ON tbRozliczoneZapisy.IdDokumentu = tbDokumenty_1.Id " & _
                                      "RIGHT OUTER JOIN tbPozycjeRozrachunkowKs AS tbRozliczonePozycjeRozrachunkow " & _
                                           "ON tbRozliczoneRozrachunki.Id = tbRozliczonePozycjeRozrachunkow.IdRozrachunkuWn " & _
                                  "WHERE (tbRozliczoneRozrachunki.Typ = - 1) AND (LEFT(tbRozliczoneZapisy.NrKontaValue, " & _
                                     Len(Me.Konto.NrKontaValue) & _
                                  ") = @NrKontaValue) " & _
                                  "GROUP BY tbRozliczonePozycjeRozrachunkow.IdRozrachunkuMa, tbRozliczoneZapisy.NrKontaValue) AS tbRozliczone " & _
                              "ON tbRozrachunkiKs.Id = tbRozliczone.IdRozrachunku "
        ' Keeps only Typ 1 settlements whose due date falls within DataOd to DataDo, with both
        ' ends inclusive.
        lObjSqlCommand.WhereItems.Add("(tbRozrachunkiKs.Typ = 1)")
        lObjSqlCommand.WhereItems.Add("(tbRozrachunkiKs.TerminPlatnosci >= @DataOd) AND " & _
                                      "(tbRozrachunkiKs.TerminPlatnosci <= @DataDo)")
        ' The length of the account number is written into the SQL text, so for the account "201"
        ' an entry on "201-05" matches, while one on "202-05" does not.
        lObjSqlCommand.WhereItems.Add("(LEFT(tbZapisy.NrKontaValue, " & _
                                          Len(Me.Konto.NrKontaValue) & _
                                  ") = @NrKontaValue)")
        ' Compares characters 3 to 6 of the payer's main bank account number with the bank's
        ' Identyfikator. For a number beginning "1234567", those characters are "3456".
        lObjSqlCommand.WhereItems.Add("(SUBSTRING(tbRachunkiBankowe.NrRachunkuGl, 3, 4) = @IdentyfikatorBanku)")
        lObjSqlCommand.GroupBy = "GROUP BY tbZapisy.NrKontaValue, ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa), " & _
                                 "tbRozrachunkiKs.Typ, tbRozrachunkiKs.Id, tbZapisy.Id, " & _
                                 "tbRozrachunkiKs.TerminPlatnosci, " & _
                                 "tbDokumenty.DataDokumentu, tbDokumenty.NrDokumentu, tbDokumenty.Tresc, " & _
                                 "tbZapisy.IdKonta, tbZapisy.IdPozycjiSlownika, tbPozycjeSlownikow.Nazwa, " & _
                                 "tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.NrKontaBankowego, " & _
                                 "tbRachunkiBankowe.NazwaBanku, " & _
                                 "tbRachunkiBankowe.NrRachunkuGl, tbPozycjeSlownikow.Nip"
        ' Drops liabilities that are fully settled. An entry of 1000 with 400 settled is kept, and
        ' one with 1000 settled is removed.
        lObjSqlCommand.Having = "HAVING (ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) <> SUM(ISNULL(tbRozliczone.KwotaMa, 0)))"
        lObjSqlCommand.OrderBy = "ORDER BY tbZapisy.NrKontaValue, tbDokumenty.DataDokumentu"
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(DataOd)))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMinDate(DataDo)))
        ' Concatenating with "" turns a Nothing value into an empty string, so no parameter is
        ' passed as Nothing.
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@SymbolEwidencji", lObjEwidencja.Symbol & ""))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NazwaZlec", lObjEwidencja.Nazwa & ""))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@UlicaZlec", lObjEwidencja.Ulica & ""))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@PocztaZlec", lObjEwidencja.Poczta & ""))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", Me.Konto.NrKontaValue & ""))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdentyfikatorBanku", Me.Bank.Identyfikator & ""))
        lTbZob = lObjDb.GetDataTable(lObjSqlCommand)

        ' The first row that fails to convert stops the loop, the objects already added stay in
        ' CollLista, and that failing CRet is returned. An empty result returns the initial CRet.
        For Each lObjRwZob In lTbZob.Rows
            lObjZob = New CZobowiazanie
            lRet = CZobowiazanie.FillZobFromDataRow(lObjRwZob, lObjZob)
            If lRet.BResult Then
                Me.CollLista.Add(lObjZob)
            Else
                Exit For
            End If
        Next

        Return lRet
    End Function
   
End Class
