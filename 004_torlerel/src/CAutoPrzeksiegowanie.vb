' Moves the balance of each analytic account under KontoSrc onto the matching analytic account
' under KontoDest, creating one document per pair. Validate checks the period, the document data
' and both accounts. It also checks that the two analytic lists match position by position, which
' Ksieguj relies on because it pairs them by index without checking again. CreateDokKs fills a
' document with one position holding two entries of equal amount. Ksieguj then saves each
' non-empty document in its own transaction. InProgress reports progress to the caller throughout.
Imports torlerel.CApp

Public Class CAutoPrzeksiegowanie

    ''' <summary>
    ''' Chooses which balance CreateDokKs reads from each source analytic account; WnMa takes
    ''' whichever side of the default balance is positive.
    ''' </summary>
    Friend KontoSrcStrona As eStrona = eStrona.WnMa
    Friend KontoSrc As New CKonto
    Friend KontoDest As New CKonto
    Friend Okres As New COkres
    Friend RejestrDokumentow As New CRejestrDokumentow
    Friend NrDokumentu As String = ""
    Friend Tresc As String = ""
    ''' <summary>
    ''' Both dates default to the application's DataSystemowa at the moment the object is created.
    ''' </summary>
    Friend DataDokumentu As Date = MdlMain.ObjApp.DataSystemowa
    Friend TerminPlatnosci As Date = MdlMain.ObjApp.DataSystemowa

    Public Event InProgress(ByVal lObjProgress As CProgress)

    ''' <summary>
    ''' Expects Validate to have passed first. Without it, a shorter KontoDest list makes Item fail,
    ''' and nothing here catches the exception. Each pair gets its own document and transaction, so
    ''' a failed save rolls back only that pair and the loop continues.
    ''' </summary>
    Friend Function Ksieguj(ByVal lObjDb As CDb) As CRet
        Dim lIntItem As Int32
        Dim lObjDokument As CDokumentKsiegowy
        Dim lObjRet As New CRet
        Dim lObjRetSave As New CRet
        Dim lObjKontoAnal As CKonto
        Dim lObjKontoAnalDest As CKonto
        Dim lColAnalSrc As New Collection
        Dim lColAnalDest As New Collection
        lObjKontoAnal = Nothing
        lObjKontoAnalDest = Nothing
        lColAnalSrc = KontoSrc.GetAllAnal
        lColAnalDest = KontoDest.GetAllAnal
        For lIntItem = 1 To lColAnalSrc.Count
            lObjKontoAnal = lColAnalSrc.Item(lIntItem)
            lObjKontoAnalDest = lColAnalDest.Item(lIntItem)
            lObjDokument = Nothing
            lObjDokument = New CDokumentKsiegowy(lObjDb)
            ' The percent uses floating division. For example, with three analytic accounts the
            ' events report about 33.3, 66.7 and 100.
            RaiseEvent InProgress(New CProgress((lIntItem / lColAnalSrc.Count) * 100, "Z konta: " & lObjKontoAnal.NrKonta & " na konto: " & lObjKontoAnalDest.NrKonta, "Automatyczne przeksięgowywanie sald"))
            lObjRet = CreateDokKs(lObjDokument, lObjKontoAnal, lObjKontoAnalDest, KontoSrcStrona)
            ' A zero balance leaves the document without positions, so nothing is saved for that
            ' pair.
            If lObjRet.BResult And lObjDokument.Pozycje.Count > 0 Then
                lObjDokument.BeginTrans()
                lObjRetSave = lObjDokument.Save
                If lObjRetSave.BResult Then
                    lObjDokument.CommitTrans()
                Else
                    lObjDokument.RollbackTrans()
                End If
            End If
        Next
        ' Returns the CreateDokKs result of the last pair, or a new CRet when there are no
        ' analytic accounts. The save outcome only decides between commit and rollback.
        Ksieguj = lObjRet
    End Function

    ''' <summary>
    ''' Returns on the first failed check with its message. If every check passes, it returns the
    ''' default CRet.
    ''' </summary>
    Friend Function Validate() As CRet
        Dim lObjRet As New CRet
        Dim lObjKontoAnal As CKonto
        Dim lObjKontoAnalDest As CKonto
        Dim lColAnalSrc As New Collection
        Dim lColAnalDest As New Collection
        Dim lIntItem As Int32

        Try
            RaiseEvent InProgress(New CProgress(0, "Trwa weryfikacjakont. Proszę czekać ...", "Automatyczne przeksięgowywanie sald"))

            If Okres.Id <= 0 Then
                Return New CRet(False, "Nie wybrano okresu księgowego!")
            End If

            If Okres.Status = COkres.StatusOkresu.Zamkniety Then
                Return New CRet(False, "Wybrany okres księgowy jest zamknięty!")
            End If

            If Trim(NrDokumentu) = "" Then
                Return New CRet(False, "Brak numeru dokumentu!")
            End If

            If Trim(Tresc) = "" Then
                Return New CRet(False, "Brak treści dokumentu!")
            End If

            ' The range is inclusive: a date equal to MinDate or MaxDate is accepted.
            If DataDokumentu < Okres.MinDate Or DataDokumentu > Okres.MaxDate Then
                Return New CRet(False, "Data dokumentu nie należy do wybranego okresu księgowego!")
            End If

            If KontoSrc.Id <= 0 Then
                Return New CRet(False, "Nie wybrano źródłowego konta księgowego!")
            End If

            If KontoDest.Id <= 0 Then
                Return New CRet(False, "Nie wybrano docelowego konta księgowego!")
            End If

            If KontoSrc.Analityczne Then
                Return New CRet(False, "Wybrane źródłowe konto księgowe jest kontem analitycznym!")
            End If

            If KontoDest.Analityczne Then
                Return New CRet(False, "Wybrane docelowe konto księgowe jest kontem analitycznym!")
            End If

            lColAnalSrc = KontoSrc.GetAllAnal
            lColAnalDest = KontoDest.GetAllAnal

            If lColAnalSrc.Count = 0 Or lColAnalDest.Count = 0 Then
                Return New CRet(False, "Wybrane konta księgowe nie posiadają analityk!")
            End If

            If lColAnalSrc.Count <> lColAnalDest.Count Then
                Return New CRet(False, "Wybrane konta księgowe posiadają różną ilość kont analitycznych!")
            End If

            For lIntItem = 1 To lColAnalSrc.Count
                lObjKontoAnal = lColAnalSrc.Item(lIntItem)
                lObjKontoAnalDest = lColAnalDest.Item(lIntItem)
                ' Pairs must agree on the last five characters of NrKontaValue and on TypKonta.
                ' This is what makes the index pairing in Ksieguj line up matching analytic
                ' accounts.
                If Right(lObjKontoAnal.NrKontaValue, 5) <> Right(lObjKontoAnalDest.NrKontaValue, 5) Or lObjKontoAnal.TypKonta <> lObjKontoAnalDest.TypKonta Then
                    Return New CRet(False, "Analityki wybranych kont księgowych są różne!")
                End If
            Next lIntItem
        Catch ex As Exception
            ' Any exception is turned into a failed CRet that carries its message.
            lObjRet = New CRet(False, ex.Message)
        End Try

        Validate = lObjRet
    End Function

    ''' <summary>
    ''' Posts only when the chosen balance is nonzero. The returned CRet is always the new default
    ''' one, so callers see whether anything was posted through Pozycje.Count.
    ''' </summary>
    Private Function CreateDokKs(ByRef lObjDokumentKsiegowy As CDokumentKsiegowy, ByVal lObjSrcKontoAnal As CKonto, ByVal lObjDestKontoAnal As CKonto, ByVal lStrona As eStrona) As CRet
        CreateDokKs = New CRet
        Dim lInfoKonta As CInfoKonta
        Dim lWnMaAumKonto As CWnMa
        Dim lKwotaSaldo As Decimal = 0
        Dim lStronaSaldoKontaSrc As WnMa
        Dim lStronaSaldoKontaDest As WnMa
        lObjDokumentKsiegowy.RejestrDokumentow = RejestrDokumentow
        lObjDokumentKsiegowy.Okres = Okres
        lObjDokumentKsiegowy.NrDokumentu = NrDokumentu
        lObjDokumentKsiegowy.Tresc = Tresc
        lObjDokumentKsiegowy.DataDokumentu = DataDokumentu
        lObjDokumentKsiegowy.DataZdarzenia = DataDokumentu
        lObjDokumentKsiegowy.TerminPlatnosci = TerminPlatnosci
        lInfoKonta = New CInfoKonta(lObjSrcKontoAnal, MdlMain.ObjApp.Okresy.ItemBo, Okres)
        lWnMaAumKonto = lInfoKonta.Obroty(True)
        ' Example: with KontoSrcStrona Wn and a Wn balance of 150, the amount is -150, the source
        ' gets KwotaWn -150 and the destination KwotaMa -150. With WnMa and a default KwotaWn of
        ' 150, the source gets KwotaMa 150 and the destination KwotaWn 150.
        Select Case lStrona
            Case eStrona.Wn
                lKwotaSaldo = lWnMaAumKonto.Saldo(CWnMa.eStrona.Wn).KwotaWn * -1
                lStronaSaldoKontaSrc = CApp.WnMa.Wn
                lStronaSaldoKontaDest = CApp.WnMa.Ma
            Case eStrona.Ma
                lKwotaSaldo = lWnMaAumKonto.Saldo(CWnMa.eStrona.Ma).KwotaMa * -1
                lStronaSaldoKontaSrc = CApp.WnMa.Ma
                lStronaSaldoKontaDest = CApp.WnMa.Wn
            ' When both sides of the default balance are zero, the amount stays 0 and the sides
            ' stay unset, but the check below skips them.
            Case eStrona.WnMa
                If lWnMaAumKonto.Saldo(CWnMa.eStrona.Default).KwotaWn > 0 Then
                    lKwotaSaldo = lWnMaAumKonto.Saldo(CWnMa.eStrona.Default).KwotaWn
                    lStronaSaldoKontaSrc = CApp.WnMa.Ma
                    lStronaSaldoKontaDest = CApp.WnMa.Wn
                ElseIf lWnMaAumKonto.Saldo(CWnMa.eStrona.Default).KwotaMa > 0 Then
                    lKwotaSaldo = lWnMaAumKonto.Saldo(CWnMa.eStrona.Default).KwotaMa
                    lStronaSaldoKontaSrc = CApp.WnMa.Wn
                    lStronaSaldoKontaDest = CApp.WnMa.Ma
                End If
        End Select
        If lKwotaSaldo <> 0 Then
            ' On a Rozrachunkowe destination, the due date becomes the document date only for a
            ' positive amount on Ma or a negative amount on Wn. Otherwise it keeps the
            ' TerminPlatnosci field value copied above.
            If lObjDestKontoAnal.Rozrachunkowe Then
                If lKwotaSaldo > 0 And lStronaSaldoKontaDest = CApp.WnMa.Ma Then
                    lObjDokumentKsiegowy.TerminPlatnosci = DataDokumentu
                ElseIf lKwotaSaldo < 0 And lStronaSaldoKontaDest = CApp.WnMa.Wn Then
                    lObjDokumentKsiegowy.TerminPlatnosci = DataDokumentu
                End If
            Else
                lObjDokumentKsiegowy.TerminPlatnosci = DataDokumentu
            End If
            Dim lObjPozycjaDokumentu As New CPozycjaDokumentu(lObjDokumentKsiegowy)
            lObjPozycjaDokumentu.Opis = Tresc
            ' The destination entry is added before the source entry. Both carry the same amount
            ' on opposite sides, so the position balances.
            Dim lObjZapisDocelowy As New CZapisKsiegowy
            lObjZapisDocelowy.Konto = lObjDestKontoAnal
            Select Case lStronaSaldoKontaDest
                Case CApp.WnMa.Wn
                    lObjZapisDocelowy.KwotaWn = lKwotaSaldo
                Case CApp.WnMa.Ma
                    lObjZapisDocelowy.KwotaMa = lKwotaSaldo
            End Select
            lObjPozycjaDokumentu.Zapisy.Add(lObjZapisDocelowy)
            Dim lObjZapisZrodlowy As New CZapisKsiegowy
            lObjZapisZrodlowy.Konto = lObjSrcKontoAnal
            Select Case lStronaSaldoKontaSrc
                Case CApp.WnMa.Wn
                    lObjZapisZrodlowy.KwotaWn = lKwotaSaldo
                Case CApp.WnMa.Ma
                    lObjZapisZrodlowy.KwotaMa = lKwotaSaldo
            End Select
            lObjPozycjaDokumentu.Zapisy.Add(lObjZapisZrodlowy)
            lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)
        End If
    End Function

    ''' <summary>
    ''' Wn and Ma read that side of the balance and negate it. WnMa reads the default balance
    ''' without negating it.
    ''' </summary>
    Public Enum eStrona
        Wn = 0
        Ma = 1
        WnMa = 2
    End Enum
End Class
