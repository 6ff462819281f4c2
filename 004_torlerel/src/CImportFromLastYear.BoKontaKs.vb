' Turns last year's data for one account in a source database into opening-balance documents in a
' destination database, and copies report-related rows while recording old-to-new id pairs. Open
' settlements are read per account and become either one document each or one pooled document per
' side, all built by a single document factory that leaves them unsaved. Separate routines save or
' delete a batch of accounting and interest documents inside one destination transaction, interest
' documents first. Helper queries sum last year's turnover and interest, or load the documents
' already present in a period. The import routines save one object per source row and stop at the
' first failed save.
Partial Public Class CImportFromLastYear

  ''' <summary>
  ''' Returns unsaved documents, one per settlement or one pooled per side. The collection stays
  ''' empty when the account number does not match exactly one row in V_KONTA_ALL or that row's Id
  ''' is not positive. Documents for which CreateDokBoKontaKs returns Nothing are left out.
  ''' </summary>
  Private Function CreateDokumentyBoKontaKsRozr(lObjDstDb As CDb, lObjSrcDb As CDb, lObjKonto As CKonto, lObjOkresBo As COkres, lBDokumentami As Boolean) As Collection

    Dim lCol As New Collection


    Dim lObjDbTable As DataTable
    Dim lObjDbRow As DataRow
    Dim lIntRozrachunekId As Integer = 0
    Dim lIntPozycjaSlownika As Integer = 0

    Dim lObjRozrachunkiKontaKs As CRozrachunkiKontaKs
    Dim lStrSql As String = ""
    Dim lIntOkresBiezacyId As Integer = 0
    Dim lObjWnMa As CWnMa
    Dim lObjWnMaSum As CWnMa
    Dim lObjDokumentKsiegowy As CDokumentKsiegowy

    Dim lStrNrDokumentu As String = ""
    Dim lBLiczOdsetki As Boolean = True

    ' Builds last December's year-month key by joining text rather than by arithmetic: for Rok
    ' 2000 it gives "1999" & "12" = 199912, the period bound passed to BuildSqlSelect.
    lIntOkresBiezacyId = CInt((lObjOkresBo.Rok - 1) & "12")

    ' Quotes in the account number are doubled so the value stays inside the SQL literal. Only an
    ' exact single match continues.
    lObjDbTable = lObjSrcDb.GetDataTableBySql("SELECT Id, IdPozycjiSlownika FROM V_KONTA_ALL WHERE NrKonta = " & "'" & Replace(lObjKonto.NrKonta, "'", "''") & "'")
    If lObjDbTable.Rows.Count = 1 Then
      lObjDbRow = lObjDbTable(0)
      ' A DBNull leaves the value at 0. A zero Id skips all settlement processing below.
      If Not IsDBNull(lObjDbRow.Item("IdPozycjiSlownika")) Then lIntPozycjaSlownika = CInt(lObjDbRow.Item("IdPozycjiSlownika"))
      If Not IsDBNull(lObjDbRow.Item("Id")) Then lIntRozrachunekId = CInt(lObjDbRow.Item("Id"))
      If lIntRozrachunekId > 0 Then
        ' The builder is created with Nothing for its first three arguments and is used here only
        ' to produce the SQL for Wn-type settlements.
        lObjRozrachunkiKontaKs = New CRozrachunkiKontaKs(Nothing, Nothing, Nothing, CApp.eTypRozrachunku.Wn, CApp.YesNo.No)
        lStrSql = lObjRozrachunkiKontaKs.BuildSqlSelect(lIntRozrachunekId, lIntPozycjaSlownika, CApp.eTypRozrachunku.Wn, CApp.YesNo.No, lIntOkresBiezacyId)
        lObjDbTable = lObjSrcDb.GetDataTableBySql(lStrSql)
        ' Collects the amounts of Wn rows that do not get a document of their own.
        lObjWnMaSum = New CWnMa()
        For Each lObjDbRow In lObjDbTable.Rows
          lObjDokumentKsiegowy = Nothing
          'jest wykonywany bilans otwarcia rozrachunku dobrany dokumentami
          'lub bilans rozrachunku dobrany kwotami 
          'nie interesują mnie rozrachunki, które są płatne w bieżącym okresie roboczym
          If lBDokumentami Or (Not IsDBNull(lObjDbRow.Item("TerminPlatnosci")) AndAlso CDate(lObjDbRow.Item("TerminPlatnosci")).Date >= lObjOkresBo.MinDate.Date) Then
            ' Each such row becomes its own document. The other rows are added to lObjWnMaSum, and
            ' a missing due date always sends a row there unless lBDokumentami is set.
            lObjWnMa = New CWnMa()
            ' Remaining amount is the absolute difference of the Wn and Ma columns minus the
            ' settled part. For example, Wn 500, Ma 100 and settled 150 give 250, always on the Wn
            ' side. A row settled beyond its difference gives a negative amount.
            lObjWnMa.KwotaWn += Math.Abs(lObjDbRow.Item("KwotaWn") - lObjDbRow.Item("KwotaMa")) - lObjDbRow.Item("KwotaRozliczona")

            ' Finds the number of the source document holding the settlement's entry by joining
            ' settlement, entry and document. The new document reuses that number.
            lStrNrDokumentu = CStr(lObjSrcDb.ExecuteScalar("SELECT tbDokumenty.NrDokumentu FROM tbRozrachunkiKs INNER JOIN tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id WHERE (tbRozrachunkiKs.Id = " & lObjDbRow.Item("Id") & ")"))
            ' The new entry computes interest only when the settlement row has an interest kind.
            If IsDBNull(lObjDbRow.Item("IdRodzajuOdsetek")) Then
              lBLiczOdsetki = False
            Else
              lBLiczOdsetki = True
            End If
            ' A settlement without a due date gets the first day of the BO period.
            lObjDokumentKsiegowy = CreateDokBoKontaKs(lObjDstDb, lObjKonto, lObjOkresBo, lStrNrDokumentu, If(IsDBNull(lObjDbRow.Item("TerminPlatnosci")), lObjOkresBo.MinDate, CDate(lObjDbRow.Item("TerminPlatnosci"))), lObjWnMa, lBLiczOdsetki)
            If Not IsNothing(lObjDokumentKsiegowy) Then
              lCol.Add(lObjDokumentKsiegowy)
            End If
          Else
            lObjWnMaSum.KwotaWn += Math.Abs(lObjDbRow.Item("KwotaWn") - lObjDbRow.Item("KwotaMa")) - lObjDbRow.Item("KwotaRozliczona")
          End If
        Next
        lObjDokumentKsiegowy = Nothing
        ' Only a positive pooled total yields a document. A zero or negative sum, for example from
        ' over-settled rows, yields none. The pooled document is numbered "BO " plus the year and
        ' always has interest turned on.
        If lObjWnMaSum.KwotaWn > 0 Then
          'trzeba obsłużyć rozrachunki, które mają termin płatności w bieżącym okresie. 
          'Będą dla nich rozdzielone odsetki
          lObjDokumentKsiegowy = CreateDokBoKontaKs(lObjDstDb, lObjKonto, lObjOkresBo, "BO " & lObjOkresBo.Rok, lObjOkresBo.MinDate, lObjWnMaSum, True)
          If Not IsNothing(lObjDokumentKsiegowy) Then
            lCol.Add(lObjDokumentKsiegowy)
          End If
        End If

        ' Second pass for Ma-type settlements. It has no due-date test, so without lBDokumentami
        ' every Ma row is pooled.
        lObjRozrachunkiKontaKs = New CRozrachunkiKontaKs(Nothing, Nothing, Nothing, CApp.eTypRozrachunku.Ma, CApp.YesNo.No)
        lStrSql = lObjRozrachunkiKontaKs.BuildSqlSelect(lIntRozrachunekId, lIntPozycjaSlownika, CApp.eTypRozrachunku.Ma, CApp.YesNo.No, lIntOkresBiezacyId)
        lObjDbTable = lObjSrcDb.GetDataTableBySql(lStrSql)
        lObjWnMaSum = New CWnMa()
        For Each lObjDbRow In lObjDbTable.Rows
          If lBDokumentami Then
            lObjWnMa = New CWnMa()
            ' Same remaining-amount formula as the Wn pass, but the amount is placed on the Ma
            ' side.
            lObjWnMa.KwotaMa += Math.Abs(lObjDbRow.Item("KwotaWn") - lObjDbRow.Item("KwotaMa")) - lObjDbRow.Item("KwotaRozliczona")
            lStrNrDokumentu = CStr(lObjSrcDb.ExecuteScalar("SELECT tbDokumenty.NrDokumentu FROM tbRozrachunkiKs INNER JOIN tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id WHERE (tbRozrachunkiKs.Id = " & lObjDbRow.Item("Id") & ")"))
            If IsDBNull(lObjDbRow.Item("IdRodzajuOdsetek")) Then
              lBLiczOdsetki = False
            Else
              lBLiczOdsetki = True
            End If
            lObjDokumentKsiegowy = CreateDokBoKontaKs(lObjDstDb, lObjKonto, lObjOkresBo, lStrNrDokumentu, If(IsDBNull(lObjDbRow.Item("TerminPlatnosci")), lObjOkresBo.MinDate, CDate(lObjDbRow.Item("TerminPlatnosci"))), lObjWnMa, lBLiczOdsetki)
            If Not IsNothing(lObjDokumentKsiegowy) Then
              lCol.Add(lObjDokumentKsiegowy)
            End If
          Else
            lObjWnMaSum.KwotaMa += Math.Abs(lObjDbRow.Item("KwotaWn") - lObjDbRow.Item("KwotaMa")) - lObjDbRow.Item("KwotaRozliczona")
          End If
        Next
        ' The pooled Ma document follows the same rule as the Wn one: it is made only for a
        ' positive total.
        If lObjWnMaSum.KwotaMa > 0 Then
          lObjDokumentKsiegowy = Nothing
          lObjDokumentKsiegowy = CreateDokBoKontaKs(lObjDstDb, lObjKonto, lObjOkresBo, "BO " & lObjOkresBo.Rok, lObjOkresBo.MinDate, lObjWnMaSum, True)
          If Not IsNothing(lObjDokumentKsiegowy) Then
            lCol.Add(lObjDokumentKsiegowy)
          End If
        End If

      End If
    End If

    Return lCol
  End Function

  ''' <summary>
  ''' Saves all interest documents, then all accounting documents, inside one destination
  ''' transaction. After the first failed Save, the remaining saves are skipped and the transaction
  ''' is rolled back instead of committed. The returned CRet is the one from the last Save run. When
  ''' both collections are empty, no transaction is opened and a new CRet is returned.
  ''' </summary>
  Private Function KsiegujDokumentyBoKs(lObjDstDb As CDb, lObjDokumentyKsiegowe As Collection, lObjDokumentyOdsetkowe As Collection) As CRet

    Dim lObjRet As New CRet
    Dim lObjDokumentKsiegowy As CDokumentKsiegowy
    Dim lObjDokOds As CDokumentOdsetkowyKs

    If lObjDokumentyKsiegowe.Count > 0 Or lObjDokumentyOdsetkowe.Count > 0 Then
      lObjDstDb.BeginTransaction()
      If lObjRet.BResult Then
        For Each lObjDokOds In lObjDokumentyOdsetkowe
          If lObjRet.BResult Then
            lObjRet = lObjDokOds.Save()
          End If
        Next
      End If

      If lObjRet.BResult Then
        For Each lObjDokumentKsiegowy In lObjDokumentyKsiegowe
          If lObjRet.BResult Then
            lObjRet = lObjDokumentKsiegowy.Save()
          End If
        Next
      End If

      If lObjRet.BResult Then
        lObjDstDb.CommitTrans()
      Else
        lObjDstDb.RollbackTrans()
      End If
    End If

    Return lObjRet
  End Function

  ''' <summary>
  ''' Builds an unsaved interest document dated on the period's first day and numbered "NO/BO " plus
  ''' the year. Its text names the previous year, so Rok 2000 gives "Odsetki z 1999 roku".
  ''' </summary>
  Private Function CreateDokOdsBoKontaKs(lObjDstDb As CDb, lObjKonto As CKonto, lObjOkres As COkres, lDecKwotaOdsetek As Decimal) As CDokumentOdsetkowyKs

    Dim lObjDokOds As New CDokumentOdsetkowyKs(lObjDstDb)

    lObjDokOds.DataDokumentu = lObjOkres.MinDate
    lObjDokOds.DataZdarzenia = lObjOkres.MinDate
    lObjDokOds.Konto = lObjKonto
    lObjDokOds.Kwota = lDecKwotaOdsetek
    lObjDokOds.NrDokumentu = "NO/BO " & lObjOkres.Rok
    lObjDokOds.Okres = lObjOkres
    lObjDokOds.Tresc = "Odsetki z " & (lObjOkres.Rok - 1) & " roku"

    Return lObjDokOds

  End Function

  ''' <summary>
  ''' Builds an unsaved document with exactly one position holding exactly one entry on the given
  ''' account. When no register has the Bo role, it shows a message box and returns Nothing, so
  ''' every caller must check for Nothing.
  ''' </summary>
  Private Function CreateDokBoKontaKs(lObjDstDb As CDb, lObjKonto As CKonto, lObjOkresBo As COkres, lStrNrDokumentu As String, lTerminPlatnosci As Date,
                                      lObjWnMa As CWnMa, Optional lBLiczOdsetki As Boolean = True) As CDokumentKsiegowy

    Dim lObjDokumentKsiegowy As New CDokumentKsiegowy(lObjDstDb)
    Dim lObjDokSp As CPozycjaDokumentu
    Dim lObjZapisKsiegowy As CZapisKsiegowy

    Dim lObjWnMaSaldo As CWnMa

    ' The register list is reloaded from the destination database on each call, which includes
    ' once for every settlement row.
    Dim lColRejDok As New CRejestryDokumentow(lObjDstDb)
    lColRejDok.FillCollection(True)

    'szukam rejestru dla bo
    If IsNothing(lColRejDok.GetItemByRole(CRejestrDokumentow.eRole.Bo)) Then
      MsgBox("Nie określono rejestru dokumentów dla bilansu otwarcia", vbOKOnly, Application.ProductName)
      Return Nothing
    End If


    ' All three dates are the first day of the BO period. The due date is the only date taken from
    ' the caller.
    lObjDokumentKsiegowy.DataDokumentu = lObjOkresBo.MinDate
    lObjDokumentKsiegowy.DataZdarzenia = lObjOkresBo.MinDate
    lObjDokumentKsiegowy.DataWprowadzenia = lObjOkresBo.MinDate
    lObjDokumentKsiegowy.NrDokumentu = lStrNrDokumentu
    lObjDokumentKsiegowy.Okres = lObjOkresBo
    ' The document gets a new register instance, filled by the Id of the Bo-role item found above.
    lObjDokumentKsiegowy.RejestrDokumentow = New CRejestrDokumentow(lObjDstDb)
    lObjDokumentKsiegowy.RejestrDokumentow.Fill(lColRejDok.GetItemByRole(CRejestrDokumentow.eRole.Bo).Id)
    lObjDokumentKsiegowy.TerminPlatnosci = lTerminPlatnosci
    lObjDokumentKsiegowy.Tresc = "Bilans otwarcia konta: " & lObjKonto.NrKonta
    ' DokumentyBoKontaKs sets NrKontaBo the same way, so built documents and loaded documents
    ' carry the same account number.
    lObjDokumentKsiegowy.NrKontaBo = lObjKonto.NrKonta

    lObjDokSp = New CPozycjaDokumentu(lObjDstDb)
    lObjDokSp.Opis = "BO " & lObjOkresBo.Rok
    lObjDokumentKsiegowy.Pozycje.Add(lObjDokSp)
    lObjZapisKsiegowy = New CZapisKsiegowy(lObjDstDb)
    lObjZapisKsiegowy.LiczOdsetki = lBLiczOdsetki
    ' For a dictionary-position account, the entry's account is resolved by both account id and
    ' position id. Otherwise 0 is passed as the position id.
    If lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
      lObjZapisKsiegowy.Konto = New CKonto(lObjDstDb)
      CType(lObjZapisKsiegowy.Konto, CKonto).FillIdKontaIdPozycjiSlownika(lObjKonto.Id, lObjKonto.PozycjaSlownika.Id)
    Else
      lObjZapisKsiegowy.Konto = New CKonto(lObjDstDb)
      CType(lObjZapisKsiegowy.Konto, CKonto).FillIdKontaIdPozycjiSlownika(lObjKonto.Id, 0)
    End If

    ' The entry takes the balance from Saldo with the default side. Wn wins when it is non-zero.
    ' When both sides are zero, the entry gets no amount at all.
    lObjWnMaSaldo = lObjWnMa.Saldo(CWnMa.eStrona.Default)
    If lObjWnMaSaldo.KwotaWn <> 0 Then
      lObjZapisKsiegowy.KwotaWn = lObjWnMaSaldo.KwotaWn
    ElseIf lObjWnMaSaldo.KwotaMa <> 0 Then
      lObjZapisKsiegowy.KwotaMa = lObjWnMaSaldo.KwotaMa
    End If

    ' Index 0 is the single position added above.
    CType(lObjDokumentKsiegowy.Pozycje(0), CPozycjaDokumentu).Zapisy.Add(lObjZapisKsiegowy)
    Return lObjDokumentKsiegowy
  End Function

  ''' <summary>
  ''' Sums the account's Wn and Ma turnover in the source database over last year and returns the
  ''' two sums without netting them. The year comes from the destination's current period, not from
  ''' a parameter.
  ''' </summary>
  Private Function GetSaldoKontaKs(lObjDstDb As CDb, lObjSrcDb As CDb, lObjKonto As CKonto) As CWnMa

    Dim lObjDbTable As DataTable
    Dim lObjDbRow As DataRow
    Dim lObjWnMa As New CWnMa()
    Dim lIntRokMiesiacOd As Integer
    Dim lIntRokMiesiacDo As Integer

    ' For AktOkres.Rok 2000, the range is 199900 to 199912, so rows keyed with month 00 are
    ' included as well.
    lIntRokMiesiacOd = CInt((lObjDstDb.Ewidencja.AktOkres.Rok - 1) & "00")
    lIntRokMiesiacDo = CInt((lObjDstDb.Ewidencja.AktOkres.Rok - 1) & "12")

    ' ISNULL makes an account with no entries return two zeros instead of nulls.
    lObjDbTable = lObjSrcDb.GetDataTableBySql("SELECT ISNULL(SUM(KwotaWn), 0) AS KwotaWn, ISNULL(SUM(KwotaMa), 0) AS KwotaMa FROM tbZapisy " &
                        "WHERE (NrKontaValue = '" & Replace(lObjKonto.NrKontaValue, "'", "''") & "') AND (RokMiesiac >= " & lIntRokMiesiacOd & ") AND (RokMiesiac <= " & lIntRokMiesiacDo & ")")
    If lObjDbTable.Rows.Count = 1 Then
      lObjDbRow = lObjDbTable(0)
      If Not IsDBNull(lObjDbRow.Item("KwotaWn")) Then lObjWnMa.KwotaWn = CDec(lObjDbRow.Item("KwotaWn"))
      If Not IsDBNull(lObjDbRow.Item("KwotaMa")) Then lObjWnMa.KwotaMa = CDec(lObjDbRow.Item("KwotaMa"))
    End If

    Return lObjWnMa
  End Function

  ''' <summary>
  ''' Adds the interest from V_ROZRACHUNKI_KS_ODSETKI up to last December to the interest documents
  ''' that are tied to neither a settlement position nor a document. The second part has no period
  ''' bound. The result is zero when the account is not found exactly once or its NrKontaValue is
  ''' empty.
  ''' </summary>
  Private Function GetKwotaOdsetekKontaKs(lObjDstDb As CDb, lObjSrcDb As CDb, lObjKonto As CKonto) As Decimal

    Dim lObjSqlCommand As New CSqlCommand()
    Dim lObjDbTable As DataTable
    Dim lObjDbRow As DataRow
    Dim lIntRokMiesiacDo As Integer
    Dim lObjDecSumOdsetki As Decimal
    Dim lObjDecSumOdsetki1 As Decimal
    Dim lStrNrKontaValue As String = ""
    Dim lIntIdKonta As Integer = 0
    Dim lIntIdKontaSlownik As Integer = 0

    lObjDecSumOdsetki = Decimal.Zero
    lObjDecSumOdsetki1 = Decimal.Zero

    ' Same key as elsewhere: for Rok 2000 the limit is 199912.
    lIntRokMiesiacDo = CInt((lObjDstDb.Ewidencja.AktOkres.Rok - 1) & "12")

    lObjDbTable = lObjSrcDb.GetDataTableBySql("SELECT Id, IdPozycjiSlownika, NrKontaValue FROM V_KONTA_ALL WHERE NrKonta = " & "'" & Replace(lObjKonto.NrKonta, "'", "''") & "'")
    If lObjDbTable.Rows.Count = 1 Then
      lObjDbRow = lObjDbTable(0)
      If Not IsDBNull(lObjDbRow.Item("NrKontaValue")) Then lStrNrKontaValue = CStr(lObjDbRow.Item("NrKontaValue"))
      If Not IsDBNull(lObjDbRow.Item("Id")) Then lIntIdKonta = CInt(lObjDbRow.Item("Id"))
      If Not IsDBNull(lObjDbRow.Item("IdPozycjiSlownika")) Then lIntIdKontaSlownik = CInt(lObjDbRow.Item("IdPozycjiSlownika"))
      If Len(lStrNrKontaValue) > 0 Then
        lObjDecSumOdsetki1 = CDec(lObjSrcDb.ExecuteScalar("SELECT SUM(KwotaOdsetek) AS Kwota FROM V_ROZRACHUNKI_KS_ODSETKI WHERE (NrKontaValue = '" & Replace(lStrNrKontaValue, "'", "''") & "') AND (RokMiesiac <= " & lIntRokMiesiacDo & ")"))
        If Not IsNothing(lObjDecSumOdsetki1) Then lObjDecSumOdsetki += lObjDecSumOdsetki1
        ' With a dictionary position, only that position's standalone interest documents count.
        ' Otherwise only rows whose position is NULL count, so the two kinds of account never
        ' share these rows.
        If lIntIdKontaSlownik > 0 Then
          lObjDecSumOdsetki1 = CDec(lObjSrcDb.ExecuteScalar("SELECT SUM(Kwota) AS Kwota FROM tbDokumentyOdsetkoweKs WHERE (IdPozycjiRozrachunku IS NULL) AND (IdDokumentu IS NULL) AND (IdKonta = " & lIntIdKonta & ") AND (IdPozycjiSlownika = " & lIntIdKontaSlownik & ")"))
        Else
          lObjDecSumOdsetki1 = CDec(lObjSrcDb.ExecuteScalar("SELECT SUM(Kwota) AS Kwota FROM tbDokumentyOdsetkoweKs WHERE (IdPozycjiRozrachunku IS NULL) AND (IdDokumentu IS NULL) AND (IdKonta = " & lIntIdKonta & ") AND (IdPozycjiSlownika IS NULL)"))
        End If

        If Not IsNothing(lObjDecSumOdsetki1) Then lObjDecSumOdsetki += lObjDecSumOdsetki1

      End If
    End If

    Return lObjDecSumOdsetki
  End Function

  ''' <summary>
  ''' Mirrors the save routine. It deletes the interest documents first, then the accounting
  ''' documents, in one transaction, stops at the first failure and rolls back.
  ''' </summary>
  Private Function UsunDokumentyBoKs(lObjDstDb As CDb, lObjDokumentyKsiegowe As Collection, lObjDokumentyOdsetkowe As Collection) As CRet

    Dim lObjRet As New CRet
    Dim lObjDokumentKsiegowy As CDokumentKsiegowy
    Dim lObjDokOds As CDokumentOdsetkowyKs

    If lObjDokumentyKsiegowe.Count > 0 Or lObjDokumentyOdsetkowe.Count > 0 Then
      lObjDstDb.BeginTransaction()
      If lObjRet.BResult Then
        For Each lObjDokOds In lObjDokumentyOdsetkowe
          If lObjRet.BResult Then
            lObjRet = lObjDokOds.Delete()
          End If
        Next
      End If

      If lObjRet.BResult Then
        For Each lObjDokumentKsiegowy In lObjDokumentyKsiegowe
          If lObjRet.BResult Then
            lObjRet = lObjDokumentKsiegowy.Delete()
          End If
        Next
      End If

      If lObjRet.BResult Then
        lObjDstDb.CommitTrans()
      Else
        lObjDstDb.RollbackTrans()
      End If
    End If

    Return lObjRet
  End Function

  ''' <summary>
  ''' Loads the destination documents of the period that have an entry on the account's
  ''' NrKontaValue. DISTINCT makes a document with several matching entries load once. A document is
  ''' kept only when Fill leaves it with a positive Id.
  ''' </summary>
  Private Function DokumentyBoKontaKs(lObjDstDb As CDb, lObjKonto As CKonto, lObjOkres As COkres) As Collection

    Dim lCol As New Collection
    Dim lObjSqlCommand As New CSqlCommand
    Dim lObjDbTable As DataTable
    Dim lObjDbRow As DataRow
    Dim lObjDokumentKsiegowy As CDokumentKsiegowy

    lObjSqlCommand.Command = "SELECT DISTINCT tbDokumenty.Id AS Id"
    lObjSqlCommand.From = " FROM tbDokumenty INNER JOIN tbZapisy ON tbDokumenty.Id = tbZapisy.IdDokumentu "
    lObjSqlCommand.OrderBy = "ORDER BY tbDokumenty.Id"
    lObjSqlCommand.WhereItems.Add("tbZapisy.NrKontaValue = '" & Replace(lObjKonto.NrKontaValue, "'", "''") & "'")
    ' Accounting documents are matched by RokMiesiac, while interest documents below are matched
    ' by IdOkresu.
    lObjSqlCommand.WhereItems.Add("tbDokumenty.RokMiesiac = " & lObjOkres.RokMiesiac)
    lObjDbTable = lObjDstDb.GetDataTable(lObjSqlCommand)

    For Each lObjDbRow In lObjDbTable.Rows
      lObjDokumentKsiegowy = Nothing
      lObjDokumentKsiegowy = New CDokumentKsiegowy(lObjDstDb)
      lObjDokumentKsiegowy.Fill(CInt(lObjDbRow.Item("Id")))
      lObjDokumentKsiegowy.NrKontaBo = lObjKonto.NrKonta
      If lObjDokumentKsiegowy.Id > 0 Then
        lCol.Add(lObjDokumentKsiegowy)
      End If
    Next

    Return lCol
  End Function

  ''' <summary>
  ''' Loads the period's interest documents for the account. For an account flagged
  ''' SlownikowePozycja, the match is narrowed to its dictionary position. Otherwise any position
  ''' under the same IdKonta matches.
  ''' </summary>
  Private Function DokumentyOdsetkoweBoKontaKs(lObjDstDb As CDb, lObjKonto As CKonto, lObjOkres As COkres) As Collection

    Dim lCol As New Collection
    Dim lObjSqlCommand As New CSqlCommand
    Dim lObjDbTable As DataTable
    Dim lObjDbRow As DataRow
    Dim lObjDokumentOdsetkowy As CDokumentOdsetkowyKs

    lObjSqlCommand.Command = "SELECT Id "
    lObjSqlCommand.From = " FROM tbDokumentyOdsetkoweKs "
    If lObjKonto.SlownikowePozycja Then
      lObjSqlCommand.WhereItems.Add("IdKonta = " & lObjKonto.Id & "")
      lObjSqlCommand.WhereItems.Add("IdPozycjiSlownika = " & lObjKonto.PozycjaSlownika.Id & "")
    Else
      lObjSqlCommand.WhereItems.Add("IdKonta = " & lObjKonto.Id & "")
    End If
    lObjSqlCommand.WhereItems.Add("IdOkresu = " & lObjOkres.Id)
    lObjDbTable = lObjDstDb.GetDataTable(lObjSqlCommand)
    For Each lObjDbRow In lObjDbTable.Rows
      lObjDokumentOdsetkowy = Nothing
      lObjDokumentOdsetkowy = New CDokumentOdsetkowyKs(lObjDstDb)
      lObjDokumentOdsetkowy.Fill(CInt(lObjDbRow.Item("Id")))
      If lObjDokumentOdsetkowy.Id > 0 Then
        lCol.Add(lObjDokumentOdsetkowy)
      End If
    Next

    Return lCol
  End Function

  ''' <summary>
  ''' Creates one register link per source row. Its parent comes from the new id mapped to the row's
  ''' old CPozycjaRaportuKs id, and the register id is used unchanged. Each successful save records
  ''' the old and new ids under "CRejestrPozycjiRaportuKs". The first failed save ends the loop, and
  ''' its CRet is returned. An empty table returns a new CRet.
  ''' </summary>
  Private Function ImportRejestryPozycjiRaportowKs(lObjDstDb As CDb, lObjDataTable As DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet

    Dim lObjRet As New CRet
    Dim lObjRejestrPozycjiRaportuKs As CRejestrPozycjiRaportuKs
    Dim lObjOldNewItem As COldNewItem
    Dim lObjDbRow As DataRow

    For Each lObjDbRow In lObjDataTable.Rows
      lObjRejestrPozycjiRaportuKs = Nothing
      lObjRejestrPozycjiRaportuKs = New CRejestrPozycjiRaportuKs(lObjDstDb)

      ' The parent lookup needs a CPozycjaRaportuKs pair for this old id to be recorded
      ' beforehand.
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CPozycjaRaportuKs", CInt(lObjDbRow.Item("IdPozycji")))
      lObjRejestrPozycjiRaportuKs.Parent = New CPozycjaRaportuKs(lObjDstDb)
      lObjRejestrPozycjiRaportuKs.Parent.Fill(lObjOldNewItem.NewId)
      lObjRejestrPozycjiRaportuKs.RejestrDokumentow = New CRejestrDokumentow(lObjDstDb)
      lObjRejestrPozycjiRaportuKs.RejestrDokumentow.Fill(CInt(lObjDbRow.Item("IdRejestruDokumentow")))
      lObjRet = lObjRejestrPozycjiRaportuKs.Save()
      If lObjRet.BResult Then
        lObjOldNewItems.AddItem("CRejestrPozycjiRaportuKs", CInt(lObjDbRow.Item("Id")), lObjRejestrPozycjiRaportuKs.Id)
      Else
        Exit For
      End If
    Next

    Return lObjRet
  End Function

  ''' <summary>
  ''' Copies report amounts row by row. The parent position is remapped through old-to-new ids, and
  ''' the account is resolved in the destination by NrKontaValue rather than by id. Mnoznik and
  ''' TypKwoty are copied unchanged. As in the other import routines, a failed save stops the loop
  ''' and its CRet is returned.
  ''' </summary>
  Private Function ImportKwotyRaportowKs(lObjDstDb As CDb, lObjDataTable As DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet

    Dim lObjRet As New CRet
    Dim lObjKwotaRaportu As CKwotaRaportuKs
    Dim lObjOldNewItem As COldNewItem
    Dim lObjDbRow As DataRow

    For Each lObjDbRow In lObjDataTable.Rows
      lObjKwotaRaportu = Nothing
      lObjKwotaRaportu = New CKwotaRaportuKs(lObjDstDb)

      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CPozycjaRaportuKs", CInt(lObjDbRow.Item("IdPozycji")))
      lObjKwotaRaportu.Parent = New CPozycjaRaportuKs(lObjDstDb)
      lObjKwotaRaportu.Parent.Fill(lObjOldNewItem.NewId)
      lObjKwotaRaportu.Konto = New CKonto(lObjDstDb)
      ' An account number that does not exist in the destination still reaches Save with whatever
      ' FillNrKontaValue leaves in the account.
      CType(lObjKwotaRaportu.Konto, CKonto).FillNrKontaValue(lObjDstDb, CStr(lObjDbRow.Item("NrKontaValue")))
      lObjKwotaRaportu.Mnoznik = CDec(lObjDbRow.Item("Mnoznik"))
      lObjKwotaRaportu.TypKwoty = CInt(lObjDbRow.Item("TypKwoty"))
      lObjRet = lObjKwotaRaportu.Save()
      If lObjRet.BResult Then
        lObjOldNewItems.AddItem("CKwotaRaportuKs", CInt(lObjDbRow.Item("Id")), lObjKwotaRaportu.Id)
      Else
        Exit For
      End If
    Next

    Return lObjRet
  End Function

  ''' <summary>
  ''' Copies attachment register links. The parent is remapped from its old CZalacznikRaportuKs id,
  ''' and the register is found in the destination by its Symbol rather than by id. Successful saves
  ''' are recorded under "CRejestrZalacznikaRaportuKs", and the first failure ends the loop.
  ''' </summary>
  Private Function ImportRejestryZalacznikowRaportowKs(lObjDstDb As CDb, lObjDataTable As DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet

    Dim lObjRet As New CRet
    Dim lObjRejestrZalacznikaRaportu As CRejestrZalacznikaRaportuKs
    Dim lObjOldNewItem As COldNewItem
    Dim lObjDbRow As DataRow

    For Each lObjDbRow In lObjDataTable.Rows
      lObjRejestrZalacznikaRaportu = Nothing
      lObjRejestrZalacznikaRaportu = New CRejestrZalacznikaRaportuKs(lObjDstDb)

      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CZalacznikRaportuKs", CInt(lObjDbRow.Item("IdZalacznika")))
      lObjRejestrZalacznikaRaportu.Parent = New CZalacznikRaportuKs(lObjDstDb)
      lObjRejestrZalacznikaRaportu.Parent.Fill(lObjOldNewItem.NewId)
      lObjRejestrZalacznikaRaportu.RejestrDokumentow = New CRejestrDokumentow(lObjDstDb)
      lObjRejestrZalacznikaRaportu.RejestrDokumentow.FillByField("Symbol", lObjDbRow.Item("SymbolRejestru"))
      lObjRet = lObjRejestrZalacznikaRaportu.Save()
      If lObjRet.BResult Then
        lObjOldNewItems.AddItem("CRejestrZalacznikaRaportuKs", CInt(lObjDbRow.Item("Id")), lObjRejestrZalacznikaRaportu.Id)
      Else
        Exit For
      End If
    Next

    Return lObjRet
  End Function


End Class
