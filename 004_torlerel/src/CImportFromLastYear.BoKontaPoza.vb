' Rebuilds opening-balance (BO) data in the target database from the previous year's source
' database. The off-balance helpers read last year's interest, open settlements and balances from
' the source database and build unsaved documents bound to the target database.
' KsiegujDokumentyBoPoza then saves those documents in a single target transaction. ImportBoEwKs
' drives the same pattern for ledger accounts: for each leaf account it deletes the existing BO
' documents, builds new ones from the source and posts them. The year-end cutoff is December of
' the year before the BO year, encoded as a YYYYMM integer such as 202312.
Partial Public Class CImportFromLastYear

#Region "Uaktualnianie Bilansu otwarcia"

  ''' <summary>
  ''' Adds up the interest owed on an off-balance account up to the end of last year, from three
  ''' sources in the source database. The result is 0 unless NrKonta matches exactly one row and
  ''' that row has a non-empty NrKontaValue.
  ''' </summary>
  Private Function GetKwotaOdsetekKontaPoza(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjKonto As CKontoPozaksiegowe) As Decimal
    Dim lObjSqlCmd As New CSqlCommand
    Dim lDTbSQL As DataTable
    Dim lObjDRwSQL As DataRow
    Dim lIntRokMiesiac As Integer
    Dim lStrNrKontaValue As String = ""
    Dim lDecKwotaOdsetki As Decimal = 0
    Dim lDecDocKwotaOdsetki As Decimal = 0

    Dim lIdKonta As Integer = 0
    Dim lIdPozSlownika As Integer = 0

    ' & binds looser than -, so a current year of 2024 gives "2023" & "12", which converts to the
    ' integer 202312 for the RokMiesiac comparisons.
    lIntRokMiesiac = lObjDstDb.Ewidencja.AktOkres.Rok - 1 & "12"


    ' The account is looked up again in the source database by its number, because its Id and
    ' dictionary item may differ between the two databases.
    lDTbSQL = lObjSrcDb.GetDataTableBySql("SELECT Id, IdPozycjiSlownika, NrKontaValue FROM V_KONTA_POZA_ALL WHERE NrKonta = '" & Replace(lObjKonto.NrKonta, "'", "''") & "'")
    If lDTbSQL.Rows.Count = 1 Then
      lObjDRwSQL = lDTbSQL.Rows(0)
      If Not IsDBNull(lObjDRwSQL.Item("NrKontaValue")) Then
        lStrNrKontaValue = lObjDRwSQL.Item("NrKontaValue")
      End If

      If Not IsDBNull(lObjDRwSQL.Item("Id")) Then
        lIdKonta= lObjDRwSQL.Item("Id")
      End If

      If Not IsDBNull(lObjDRwSQL.Item("IdPozycjiSlownika")) Then
        lIdPozSlownika= lObjDRwSQL.Item("IdPozycjiSlownika")
      End If

      ' The two settlement views are matched by NrKontaValue and cut off at December of last year.
      ' Their sums are added together.
      If Len(lStrNrKontaValue) > 0 Then

        lDecDocKwotaOdsetki = lObjSrcDb.ExecuteScalar("SELECT SUM(KwotaOdsetek) AS Kwota FROM V_ROZRACHUNKI_POZA WHERE (NrKontaValue = '" & Replace(lStrNrKontaValue, "'", "''") & "') AND (RokMiesiac <= " & lIntRokMiesiac & ")")
        If Not IsNothing(lDecDocKwotaOdsetki) Then
          lDecKwotaOdsetki += lDecDocKwotaOdsetki
        End If

        lDecDocKwotaOdsetki = lObjSrcDb.ExecuteScalar("SELECT SUM(KwotaOdsetek) AS Kwota FROM V_ROZRACHUNKI_POZA_ODSETKI WHERE (NrKontaValue = '" & Replace(lStrNrKontaValue, "'", "''") & "') AND (RokMiesiac <= " & lIntRokMiesiac & ")")
        If Not IsNothing(lDecDocKwotaOdsetki) Then
          lDecKwotaOdsetki += lDecDocKwotaOdsetki
        End If

        ' Also counts interest documents linked to no settlement item and no document. They are
        ' matched on the source Id, and on the dictionary item when there is one, otherwise IS
        ' NULL, so the plain account and its dictionary sub-accounts stay separate.
        If lIdPozSlownika >0 Then
          lDecDocKwotaOdsetki = lObjSrcDb.ExecuteScalar("SELECT SUM(Kwota) AS Kwota FROM tbDokumentyOdsetkowePoza WHERE (IdPozycjiRozrachunku IS NULL) AND (IdDokumentu IS NULL) AND (IdKonta = " & lIdKonta & ") AND (IdPozycjiSlownika = " & lIdPozSlownika & ")")
        Else
          lDecDocKwotaOdsetki = lObjSrcDb.ExecuteScalar("SELECT SUM(Kwota) AS Kwota FROM tbDokumentyOdsetkowePoza WHERE (IdPozycjiRozrachunku IS NULL) AND (IdDokumentu IS NULL) AND (IdKonta = " & lIdKonta & ") AND (IdPozycjiSlownika IS NULL)")
        End If
        If Not IsNothing(lDecDocKwotaOdsetki) Then
          lDecKwotaOdsetki += lDecDocKwotaOdsetki
        End If

      End If

    End If

    Return lDecKwotaOdsetki

  End Function

  ''' <summary>
  ''' Only builds the interest document in memory; it is saved later together with the other BO
  ''' documents. It is dated on the first day of the BO period.
  ''' </summary>
  Private Function CreateDokOdsBoKontaPoza(ByVal lObjDstDb As CDb, ByVal lObjKonto As CKontoPozaksiegowe, ByVal lObjOkres As COkres, ByVal lDecKwotaOdsetek As Decimal) As CDokumentOdsetkowyPoza
    Dim lObjDokOds As CDokumentOdsetkowyPoza
    lObjDokOds = New CDokumentOdsetkowyPoza(lObjDstDb)
    lObjDokOds.DataDokumentu = lObjOkres.MinDate
    lObjDokOds.DataZdarzenia = lObjOkres.MinDate
    lObjDokOds.Konto = lObjKonto
    lObjDokOds.Kwota = lDecKwotaOdsetek
    ' For BO year 2024 this gives number "NO/BO 2024" and the text "Odsetki z 2023 roku".
    lObjDokOds.NrDokumentu = "NO/BO " & lObjOkres.Rok
    lObjDokOds.Okres = lObjOkres
    lObjDokOds.Tresc = "Odsetki z " & lObjOkres.Rok - 1 & " roku"

    Return lObjDokOds

  End Function

  ''' <summary>
  ''' Builds the BO documents for an off-balance settlement account from its open Wn and Ma
  ''' settlements in the source database. Nothing is built when the account is not found exactly
  ''' once or its Id is not positive.
  ''' </summary>
  Private Function CreateDokumentyBoKontaPozaRozr(lObjDstDb As CDb, lObjSrcDb As CDb, _
                                                  lObjKonto As CKontoPozaksiegowe, lObjOkresBo As COkres) As Collection
    Dim lObjDocs As New Collection
    Dim lDTbSQL As DataTable
    Dim lObjDRwSQL As DataRow
    Dim lIdKonta As Integer = 0
    Dim lIdPozSlownika As Integer = 0
    Dim lObjRozrachunki As CRozrachunkiKontaPoza
    Dim lObjRozrachunkiPart As CRozrachunkiKontaPoza
    Dim lStrSQL As String = ""
    Dim lIntYearMonthTo As Integer = 0
    Dim lDecKwotaRound As Decimal = 0
    Dim lDecKwotaRozrachunkow As Decimal = 0
    Dim lObjDocWn As CDokumentPozaksiegowy
    Dim lStrNrDokumentu As String = ""

    ' Same YYYYMM cutoff as in GetKwotaOdsetekKontaPoza, but taken from the BO period's year
    ' rather than from the target's current period.
    lIntYearMonthTo = (lObjOkresBo.Rok - 1) & "12"

    lDTbSQL = lObjSrcDb.GetDataTableBySql("SELECT Id, IdPozycjiSlownika FROM V_KONTA_POZA_ALL WHERE NrKonta = '" & Replace(lObjKonto.NrKonta, "'", "''") & "'")
    If lDTbSQL.Rows.Count = 1 Then
      lObjDRwSQL = lDTbSQL.Rows(0)
      If Not IsDBNull(lObjDRwSQL.Item("IdPozycjiSlownika")) Then
        lIdPozSlownika = lObjDRwSQL.Item("IdPozycjiSlownika")
      End If
      If Not IsDBNull(lObjDRwSQL.Item("Id")) Then
        lIdKonta = lObjDRwSQL.Item("Id")
      End If
      If lIdKonta > 0 Then

        ' The query text is built by the settlement object, but it is run against the source
        ' database.
        lObjRozrachunki = New CRozrachunkiKontaPoza(lObjDstDb, Nothing, Nothing, CApp.eTypRozrachunku.Wn, CApp.YesNo.No)
        lStrSQL = lObjRozrachunki.BuildSqlSelect(lIdKonta, lIdPozSlownika, CApp.eTypRozrachunku.Wn, CApp.YesNo.No, lIntYearMonthTo)
        lDTbSQL = lObjSrcDb.GetDataTableBySql(lStrSQL)
        lDecKwotaRozrachunkow = 0
        For Each lObjDRwSQL In lDTbSQL.Rows
          lObjDocWn = Nothing
          ' A Wn settlement due on or after the first day of the BO period gets its own document,
          ' carrying its original number and due date. Settlements with no due date or an earlier
          ' one are merged into one total.
          If Not IsDBNull(lObjDRwSQL.Item("TerminPlatnosci")) AndAlso CDate(lObjDRwSQL.Item("TerminPlatnosci")).Date >= lObjOkresBo.MinDate.Date Then
            lDecKwotaRound = 0
            ' The open amount is |Kwota| - KwotaRozliczona, and Wn amounts are stored negated.
            ' Kwota 100 with 30 settled gives a document of -70.
            lDecKwotaRound += System.Math.Abs(lObjDRwSQL.Item("Kwota")) - lObjDRwSQL.Item("KwotaRozliczona")

            ' The original document number is found by following the settlement to its entry and
            ' then to that entry's document in the source database.
            lStrNrDokumentu = lObjSrcDb.ExecuteScalar("SELECT tbDokumentyPozaksiegowe.NrDokumentu FROM tbRozrachunkiPoza INNER JOIN tbZapisyPozaksiegowe ON tbRozrachunkiPoza.IdZapisu = tbZapisyPozaksiegowe.Id INNER JOIN tbDokumentyPozaksiegowe ON tbZapisyPozaksiegowe.IdDokumentu = tbDokumentyPozaksiegowe.Id WHERE (tbRozrachunkiPoza.Id = " & lObjDRwSQL.Item("Id") & ")")
            lObjDocWn = CreateDokBoKontaPoza(lObjDstDb, lObjKonto, lObjOkresBo, lStrNrDokumentu, CDate(lObjDRwSQL.Item("TerminPlatnosci")), lDecKwotaRound * -1)
            If Not IsNothing(lObjDocWn) Then
              lObjDocs.Add(lObjDocWn)
            End If
          Else
            ' Example: two overdue rows of 50 and 20 open give 70, written as one "BO <year>"
            ' document of -70.
            lDecKwotaRozrachunkow += System.Math.Abs(lObjDRwSQL.Item("Kwota")) - lObjDRwSQL.Item("KwotaRozliczona")
          End If
        Next
        lObjDocWn = Nothing
        ' No merged document is written when the total is zero or negative.
        If lDecKwotaRozrachunkow > 0 Then
          lObjDocWn = CreateDokBoKontaPoza(lObjDstDb, lObjKonto, lObjOkresBo, "BO " & lObjOkresBo.Rok, lObjOkresBo.MinDate, lDecKwotaRozrachunkow * -1)
          If Not IsNothing(lObjDocWn) Then
            lObjDocs.Add(lObjDocWn)
          End If
        End If

        ' All open Ma settlements are merged into one document, with no split by due date, and
        ' their total keeps a positive sign.
        lObjRozrachunkiPart = New CRozrachunkiKontaPoza(Nothing, Nothing, Nothing, CApp.eTypRozrachunku.Ma, CApp.YesNo.No)
        lStrSQL = lObjRozrachunkiPart.BuildSqlSelect(lIdKonta, lIdPozSlownika, CApp.eTypRozrachunku.Ma, CApp.YesNo.No, lIntYearMonthTo)
        lDTbSQL = lObjSrcDb.GetDataTableBySql(lStrSQL)
        lDecKwotaRozrachunkow = 0
        For Each lObjDRwSQL In lDTbSQL.Rows
          lDecKwotaRozrachunkow += System.Math.Abs(lObjDRwSQL.Item("Kwota")) - lObjDRwSQL.Item("KwotaRozliczona")
        Next
        If lDecKwotaRozrachunkow > 0 Then
          lObjDocWn = Nothing
          lObjDocWn = CreateDokBoKontaPoza(lObjDstDb, lObjKonto, lObjOkresBo, "BO " & lObjOkresBo.Rok, lObjOkresBo.MinDate, lDecKwotaRozrachunkow)
          If Not IsNothing(lObjDocWn) Then
            lObjDocs.Add(lObjDocWn)
          End If
        End If

      End If

    End If

    Return lObjDocs

  End Function

  ''' <summary>
  ''' Builds one BO document with a single entry carrying the given amount. It returns Nothing,
  ''' after a message box, when no document type has the BO role; callers check for that and skip
  ''' the document.
  ''' </summary>
  Private Function CreateDokBoKontaPoza(ByVal lObjDstDb As CDb, ByVal lObjKonto As CKontoPozaksiegowe, ByVal lObjOkresBo As COkres, _
                                         ByVal lStrNrDokumentu As String, _
                                         ByVal lTerminPlatnosci As Date, ByVal lDecKwota As Decimal) As CDokumentPozaksiegowy
    Dim lObjDoc As New CDokumentPozaksiegowy(lObjDstDb)
    Dim lObjZapis As CZapisPozaksiegowy
    Dim lObjTypesDocBo As CTypyDokumentowPozaksiegowych

    ' The document type list is reloaded from the target database on every call, so the BO role
    ' check always sees the current setup.
    lObjTypesDocBo = New CTypyDokumentowPozaksiegowych(lObjDstDb)
    lObjTypesDocBo.FillCollection(True)

    If IsNothing(lObjTypesDocBo.GetItemByRole(CTypDokumentuPozaksiegowego.eRole.Bo)) Then
      MsgBox("Nie określono typu dokumentów dla bilansu otwarcia", MsgBoxStyle.OkOnly, Application.ProductName)
      Return Nothing
    End If

    ' The document date is always the start of the BO period. Only TerminPlatnosci keeps the
    ' settlement's own due date.
    lObjDoc.DataDokumentu = lObjOkresBo.MinDate
    lObjDoc.DataZdarzenia = lObjOkresBo.MinDate
    lObjDoc.NrDokumentu = lStrNrDokumentu
    lObjDoc.Okres = lObjOkresBo
    lObjDoc.TypDokumentu = New CTypDokumentuPozaksiegowego(lObjDstDb)
    lObjDoc.TypDokumentu.Fill(lObjTypesDocBo.GetItemByRole(CTypDokumentuPozaksiegowego.eRole.Bo).Id)
    lObjDoc.TerminPlatnosci = lTerminPlatnosci
    lObjDoc.Tresc = "Bilans otwarcia konta: " & lObjKonto.NrKonta

    lObjZapis = New CZapisPozaksiegowy(lObjDstDb)
    lObjZapis.Opis = "BO " & lObjOkresBo.Rok
    ' The entry points to the account with its dictionary item when the account is a dictionary
    ' item, otherwise with item 0.
    If lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
      lObjZapis.Konto = New CKontoPozaksiegowe(lObjDstDb)
      Call CType(lObjZapis.Konto, CKontoPozaksiegowe).FillIdKontaIdPozycjiSlownika(lObjKonto.Id, lObjKonto.PozycjaSlownika.Id)
    Else
      lObjZapis.Konto = New CKontoPozaksiegowe(lObjDstDb)
      Call CType(lObjZapis.Konto, CKontoPozaksiegowe).FillIdKontaIdPozycjiSlownika(lObjKonto.Id, 0)
    End If

    ' The sign decides the side: callers pass negative amounts for Wn settlements and positive
    ' ones for Ma settlements.
    lObjZapis.Kwota = lDecKwota

    lObjDoc.Zapisy.Add(lObjZapis)

    Return lObjDoc

  End Function

  ''' <summary>
  ''' Returns last year's net off-balance balance: the sum of every entry for the account's
  ''' NrKontaValue between month 00 and month 12 of the year before the source's current period.
  ''' </summary>
  Private Function GetSaldoKontaPoza(ByVal lObjSrcDb As CDb, ByVal lObjKonto As CKontoPozaksiegowe) As Decimal
    Dim lDTbSQL As DataTable
    Dim lObjDRwSQL As DataRow
    Dim lIntYearMonthFrom As Integer
    Dim lIntYearMonthTo As Integer
    Dim lDecSaldo As Decimal = 0

    ' Month 00 as the lower bound makes the range cover any period numbered below January as well.
    ' For 2024 the range is 202300 to 202312.
    lIntYearMonthFrom = (lObjSrcDb.Ewidencja.AktOkres.Rok - 1) & "00"
    lIntYearMonthTo = (lObjSrcDb.Ewidencja.AktOkres.Rok - 1) & "12"

    ' ISNULL makes the sum 0 when there are no entries, so the DBNull check below only guards the
    ' row shape.
    lDTbSQL = lObjSrcDb.GetDataTableBySql("SELECT ISNULL(SUM(Kwota), 0) AS Kwota FROM tbZapisyPozaksiegowe " & _
                                       "WHERE (NrKontaValue = '" & Replace(lObjKonto.NrKontaValue, "'", "''") & "') " & _
                                       "AND (RokMiesiac >= " & lIntYearMonthFrom & ") " & _
                                       "AND (RokMiesiac <= " & lIntYearMonthTo & ")")


    If lDTbSQL.Rows.Count = 1 Then
      lObjDRwSQL = lDTbSQL.Rows(0)
      If Not IsDBNull(lObjDRwSQL.Item("Kwota")) Then
        lDecSaldo = lObjDRwSQL.Item("Kwota")
      End If
    End If

    Return lDecSaldo
  End Function

  ''' <summary>
  ''' Saves the prepared off-balance BO documents in the target database. When both collections are
  ''' empty it opens no transaction and returns a new CRet.
  ''' </summary>
  Private Function KsiegujDokumentyBoPoza(ByVal lObjDstDb As CDb, _
                                         ByVal lObjDokumentyPozaksiegowe As Collection, ByVal lObjDokumentyOdsetkowe As Collection) As CRet
    Dim lObjRet As New CRet
    Dim lObjDokPoza As CDokumentPozaksiegowy
    Dim lObjDokOdsetkowy As CDokumentOdsetkowyPoza


    If lObjDokumentyPozaksiegowe.Count > 0 Or lObjDokumentyOdsetkowe.Count > 0 Then
      lObjDstDb.BeginTransaction()

      ' The loops run only while BResult is True, so a new CRet must start as successful for
      ' anything to be saved.
      If lObjRet.BResult = True Then
        ' Interest documents are saved before the other documents. After the first failed Save,
        ' the remaining documents are skipped but still counted in the loop.
        For Each lObjDokOdsetkowy In lObjDokumentyOdsetkowe
          If lObjRet.BResult = True Then
            lObjRet = lObjDokOdsetkowy.Save()
          End If
        Next
      End If

      If lObjRet.BResult = True Then
        For Each lObjDokPoza In lObjDokumentyPozaksiegowe
          If lObjRet.BResult = True Then
            lObjRet = lObjDokPoza.Save()
          End If
        Next
      End If
      ' One failure rolls back every document saved in this call, so an account never gets a
      ' partial BO.
      If lObjRet.BResult = True Then
        lObjDstDb.CommitTrans()
      Else
        lObjDstDb.RollbackTrans()
      End If
    End If

    Return lObjRet
  End Function


#End Region

#Region "Uaktualnianie Bilansu Otwarcia"

  ''' <summary>
  ''' Uaktualnianie kont księgowych
  ''' </summary>
  ''' <param name="lObjDstDb">Baza danych docelowa</param>
  ''' <param name="lObjSrcDb">Baza danych źródłowa</param>
  ''' <param name="lObjProblems">Lista problemów</param>
  ''' <param name="lBRozrachunkowe">Konta rozrachunkowe/nierozrachunkowe</param>
  ''' <param name="lBDokumentami">Aktualizacja z dokumentami/bez dokumentów</param>
  Private Function ImportBoEwKs(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjProblems As Collection, _
                                ByVal lBRozrachunkowe As Boolean, ByVal lBDokumentami As Boolean, _
                                Optional ByVal lStrNrKontaValue As String = "") As CRet
    ' The returned CRet is the posting result of the last account that reached posting.
    ' Per-account failures are reported through lObjProblems instead.
    Dim lObjRet As New CRet
    Dim lDTbSQL As DataTable
    Dim lObjDRwSQL As DataRow
    Dim lObjKonto As CKonto
    Dim lObjKontoSaldo As CWnMa
    Dim lObjOkresBo As COkres
    Dim lObjRetKonto As New CRet
    Dim lColDocs As Collection
    Dim lColDocsOds As Collection
    Dim lObjDok As CDokumentKsiegowy
    Dim lObjDocOdsetki As CDokumentOdsetkowyKs
    Dim DocKwotaOdsetki As Decimal
    Dim lIntCount As Integer = 0
    Dim lIntCountAll As Integer = 0
    Dim lStrAddWhere As String = ""
    Dim lObjRejestryDokumentow As CRejestryDokumentow
    Dim lObjOkresy As COkresy

    RaiseEvent Status(0, "Aktualizacja bilansu otwarcia ...")

    lObjRejestryDokumentow = New CRejestryDokumentow(lObjDstDb)
    lObjRejestryDokumentow.FillCollection(True)

    lObjOkresy = New COkresy(lObjDstDb)
    lObjOkresy.FillCollection(True)

    ' All new BO documents go into the target's BO period.
    lObjOkresBo = lObjOkresy.ItemBo

    RaiseEvent Status(1, "Przygotowywanie danych ...")

    ' The optional filter keeps accounts whose NrKontaValue starts with the given value. "201"
    ' becomes LEFT(V_KONTA_ALL.NrKontaValue,3) = '201'.
    If lStrNrKontaValue <> "" Then
      lStrAddWhere = " AND (LEFT(V_KONTA_ALL.NrKontaValue," & Len(lStrNrKontaValue) & ") = '" & Replace(lStrNrKontaValue, "'", "''") & "')"
      lDTbSQL = lObjDstDb.GetDataTableBySql("SELECT  * " & _
                                              "FROM V_KONTA_ALL LEFT OUTER " & _
                                              "JOIN V_KONTA_ALL V_KONTA_ALL_1 ON V_KONTA_ALL.Id  = V_KONTA_ALL_1.IdParent " & _
                                              "WHERE (V_KONTA_ALL_1.IdParent IS NULL) " & lStrAddWhere & _
                                              " ORDER BY V_KONTA_ALL.NrKontaValue ")
    Else
      ' The self-join keeps only accounts that are no other account's parent, that is, leaf
      ' accounts.
      lDTbSQL = lObjDstDb.GetDataTableBySql("SELECT  * " & _
                                              "FROM V_KONTA_ALL LEFT OUTER " & _
                                              "JOIN V_KONTA_ALL V_KONTA_ALL_1 ON V_KONTA_ALL.Id  = V_KONTA_ALL_1.IdParent " & _
                                              "WHERE (V_KONTA_ALL_1.IdParent IS NULL) ORDER BY V_KONTA_ALL.NrKontaValue")
    End If

    lIntCountAll = lDTbSQL.Rows.Count

    For Each lObjDRwSQL In lDTbSQL.Rows
      lIntCount += 1
      lObjRetKonto = New CRet
      If IsDBNull(lObjDRwSQL.Item("IdPozycjiSlownika")) Then
        lObjKonto = New CKonto(lObjDstDb)
        lObjKonto.FillIdKontaIdPozycjiSlownika(lObjDRwSQL.Item("Id"), 0)
      Else
        lObjKonto = New CKonto(lObjDstDb)
        lObjKonto.FillIdKontaIdPozycjiSlownika(lObjDRwSQL.Item("Id"), lObjDRwSQL.Item("IdPozycjiSlownika"))
      End If

      ' The progress percentage is rounded with Math.Round. Account 3 of 8 gives 37.5, which
      ' rounds to 38. The division never runs when the query returns no rows.
      RaiseEvent Status(System.Math.Round((lIntCount / lIntCountAll) * 100), "Konto: " & lObjKonto.NrKonta)

      ' Only analytic accounts with a positive Id are rebuilt, and only those whose settlement
      ' flag matches lBRozrachunkowe, so settlement and non-settlement accounts are handled in
      ' separate calls.
      If lObjKonto.Id > 0 And lObjKonto.Analityczne = True And lBRozrachunkowe = lObjKonto.Rozrachunkowe Then
        ' najpierw usuwamy dokumenty bo konta
        lColDocs = DokumentyBoKontaKs(lObjDstDb, lObjKonto, lObjOkresBo)
        lColDocsOds = DokumentyOdsetkoweBoKontaKs(lObjDstDb, lObjKonto, lObjOkresBo)
        ' Existing BO documents are removed first. On failure nothing new is built for the
        ' account, which prevents duplicate opening balances.
        lObjRetKonto = UsunDokumentyBoKs(lObjDstDb, lColDocs, lColDocsOds)

        If lObjRetKonto.BResult = True Then


          ' Fresh collections stop the documents just deleted from being posted again.
          lColDocs = New Collection
          lColDocsOds = New Collection

          ' dodajemy dokument otwarcia
          If lObjKonto.Rozrachunkowe = True Then

            ' Settlement accounts get an interest document only for a positive interest total,
            ' followed by their settlement documents.
            DocKwotaOdsetki = GetKwotaOdsetekKontaKs(lObjDstDb, lObjSrcDb, lObjKonto)
            If DocKwotaOdsetki > 0 Then
              lObjDocOdsetki = Nothing
              lObjDocOdsetki = CreateDokOdsBoKontaKs(lObjDstDb, lObjKonto, lObjOkresBo, DocKwotaOdsetki)
              lColDocsOds.Add(lObjDocOdsetki)
            End If

            lColDocs = CreateDokumentyBoKontaKsRozr(lObjDstDb, lObjSrcDb, lObjKonto, lObjOkresBo, lBDokumentami)
          Else
            ' Non-settlement accounts in groups 4 and 5 get no BO document. The others get a
            ' single document when either the Wn or the Ma balance is non-zero.
            If lObjKonto.Zespol <> 4 And lObjKonto.Zespol <> 5 Then
              lObjKontoSaldo = GetSaldoKontaKs(lObjDstDb, lObjSrcDb, lObjKonto)
              If lObjKontoSaldo.KwotaWn <> 0 Or lObjKontoSaldo.KwotaMa <> 0 Then
                lObjDok = CreateDokBoKontaKs(lObjDstDb, lObjKonto, lObjOkresBo, "BO " & lObjOkresBo.Rok, lObjOkresBo.MinDate, lObjKontoSaldo, True)
                If Not IsNothing(lObjDok) Then
                  lColDocs.Add(lObjDok)
                End If
              End If
            End If
          End If

          ' A failure is recorded as a problem and the loop goes on with the next account.
          lObjRet = KsiegujDokumentyBoKs(lObjDstDb, lColDocs, lColDocsOds)
          If lObjRet.BResult = False Then
            lObjProblems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Nie można wprowadzić bilansu otwarcia konta: " & lObjKonto.NrKonta))
          End If

        Else
          ' nie można usunąć dokumentów
          lObjProblems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Nie można usunąć istniejącego bilansu otwarcia konta: " & lObjKonto.NrKonta))
        End If


      End If
    Next

    Return lObjRet


  End Function

#End Region

End Class
