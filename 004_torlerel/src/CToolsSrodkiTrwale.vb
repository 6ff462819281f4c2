''' <summary>
''' Fixed-asset helpers for one application: a lazily cached code-to-text list read from a
''' semicolon-separated resource, generation of depreciation documents for active assets, bulk
''' reassignment of an accounting scheme to selected assets, and two ways of turning a batch of
''' fixed-asset documents into entries on an accounting document. The two generators that touch the
''' database load each asset, save it or a new document in its own transaction, stop at the first
''' failure and report progress through the ProgressCallback delegate. GenerujPKSchematProsty posts
''' fixed account pairs taken from scheme fields and can merge equal positions through
''' AddOrUpdatePozycja and AddOrUpdatePozycjaIsIdentical. GenerujPKSchematRozsz walks the entries a
''' scheme defines and sums them in nested private collections before copying them into the
''' accounting document. Both PK generators only fill the passed accounting document in memory and
''' only handle documents whose kind is posted as ZbiorczePk.
''' </summary>
Public Class CToolsSrodkiTrwale

    ''' <summary>
    ''' Application object supplied by the constructor; in this class it is used only to read the
    ''' Kst.csv resource.
    ''' </summary>
    Private App As CApp

    ''' <summary>
    ''' Cache for SymboleKST; stays Nothing until the first call and is then reused for the lifetime
    ''' of this instance.
    ''' </summary>
    Private mvarSymboleKST As System.Collections.Specialized.NameValueCollection

    Public Sub New(ByVal lApp As CApp)
        App = lApp
    End Sub

    ''' <summary>
    ''' Builds the cache on first use and returns the same collection afterwards. Each non-empty
    ''' line becomes one entry, with the text before the first semicolon as key and the text after
    ''' it as value. Because the field is assigned before the lines are parsed, an exception partway
    ''' through leaves a partly filled collection cached, and later calls return it without
    ''' reloading. NameValueCollection keeps repeated keys, so a key listed twice yields both values
    ''' joined by a comma from Get.
    ''' </summary>
    Public Function SymboleKST() As System.Collections.Specialized.NameValueCollection

        If IsNothing(mvarSymboleKST) Then

            mvarSymboleKST = New System.Collections.Specialized.NameValueCollection

            Dim Buf As String

            Buf = App.LoadResourceFile("Kst.csv")

            ' Lines must be separated by CR+LF; a file using bare LF would arrive as a single line
            ' and only its first key/value pair would be read.
            Dim list As String() = Split(Buf, vbCrLf)

            Dim sText As String()
            For Each item As String In list
                ' Skips empty pieces, such as the one produced after a trailing line break at the
                ' end of the file.
                If item = "" Then Continue For

                ' Every non-empty line needs at least one semicolon, since sText(1) is read
                ' unconditionally; fields after the second are ignored.
                sText = item.Split(";")
                mvarSymboleKST.Add(sText(0), sText(1))

            Next

        End If

        Return mvarSymboleKST

    End Function

    ''' <summary>
    ''' Looks up one value in the cached list. An exception while loading or reading gives an empty
    ''' string, while a key that is simply absent makes Get return Nothing, which is passed back
    ''' unchanged.
    ''' </summary>
    Public Function SymboleKSTValue(ByVal lName As String) As String
        Try
            Return SymboleKST().Get(lName)
        Catch ex As Exception
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Creates one depreciation document per qualifying asset whose computed amount for
    ''' lDataDokumentu is positive, and counts the saved ones in lIloscDokumentow. Ret stays the
    ''' freshly constructed CRet unless a fill or save fails, in which case it is replaced by a
    ''' failed CRet carrying the first message of the failing result and the loop ends. Documents
    ''' committed before the failure stay saved, because each one has its own transaction.
    ''' </summary>
    Public Function GenerujDokumentyAMPod(ByVal lOkres As COkres, ByVal lDataDokumentu As Date, ByVal lRodzajDokumentuST As CRodzajDokumentuST, ByVal lDb As CDb, ByRef lIloscDokumentow As Integer, ByVal lProgressCallback As ProgressCallback) As CRet
        Dim Ret As New CRet

        Dim ReturnRet As New CRet
        Dim SrodekTrwaly As CSrodekTrwaly = Nothing
        Dim Dokument As CDokumentST = Nothing

        ' One progress object is created here and mutated for every asset, so the callback
        ' receives the same instance each time.
        Dim Progress As New CProgress(0, "Weryfikowanie", "Naliczanie amortyzacji")

        lIloscDokumentow = 0
        ' The first report goes out before the query runs, so the caller sees the start state even
        ' when no asset qualifies.
        lProgressCallback.Invoke(Progress)

        Dim dt As DataTable

        Dim Sql As New CSqlCommand
        With Sql
            ' Only asset ids are read here; each asset is fully loaded later through Fill.
            .Command = "SELECT ST.Id"
            ' The inner join drops any asset with no matching depreciation method row, so those
            ' assets are never considered.
            .From = "FROM tbSrodkiTrwale ST INNER JOIN tbMetodyAmortyzacjiST MAST ON MAST.Id = ST.IdMetodyAmortyzacji"
            ' Documents are created in order of the date the asset was put into use.
            .OrderBy = "ORDER BY DataPrzDoUzytk"

            ' The three conditions keep active assets only, and exclude those whose frequency is
            ' Brak or whose depreciation method role is Brak.
            .WhereItems.Add("ST.Aktywny = @Aktywny")
            .WhereItems.Add("ST.Czestotliwosc <> @Czestotliwosc")
            .WhereItems.Add("MAST.Rola <> @RolaMetodyAmortyzacji")

            .Parameters.Add(New CSqlCommand.CSqlParameter("@Aktywny", CApp.YesNo.Yes))
            .Parameters.Add(New CSqlCommand.CSqlParameter("@Czestotliwosc", CSrodekTrwaly.ECzestotliwosc.Brak))
            .Parameters.Add(New CSqlCommand.CSqlParameter("@RolaMetodyAmortyzacji", CMetodaAmortyzacjiST.ERola.Brak))

        End With

        ' The table is disposed after the loop, and a failure exits the loop first, so the
        ' disposal is still reached.
        dt = lDb.GetDataTable(Sql)
        ' One-based position of the current row, used for the percentage; it starts at 1 so that
        ' the last row reports 100.
        Dim iIter As Integer = 1
        For Each dw As DataRow In dt.Rows
            ' A fresh asset object per row, bound to the same database object that later saves the
            ' document.
            SrodekTrwaly = New CSrodekTrwaly(lDb)
            ReturnRet = SrodekTrwaly.Fill(dw("Id"))
            If ReturnRet.BResult Then

                Progress.StatusText = SrodekTrwaly.Nazwa
                ' VB's / operator divides as floating point, so the 3rd of 8 rows gives 3 / 8 *
                ' 100 = 37.5 before it is assigned to Percent.
                Progress.Percent = iIter / dt.Rows.Count * 100
                lProgressCallback.Invoke(Progress)

                ' The amount is computed for the document date rather than the period; zero or
                ' negative results create no document and are not reported as errors.
                Dim WrNaliczona As Decimal = SrodekTrwaly.NaliczWrAmortyzacjiPod(lDataDokumentu)

                ' Skipped assets still advance iIter, so the percentage keeps tracking rows read,
                ' not documents created.
                If WrNaliczona > 0 Then
                    Dim NewDok As New CDokumentST(lDb)
                    NewDok.RodzajDokumentuST = lRodzajDokumentuST
                    NewDok.Okres = lOkres
                    NewDok.DataDokumentu = lDataDokumentu
                    ' Event date and payment due date are both set to the document date, so all
                    ' three dates on a generated document match.
                    NewDok.DataZdarzenia = lDataDokumentu
                    NewDok.WrAmortPod = WrNaliczona
                    NewDok.SrodekTrwaly = SrodekTrwaly
                    NewDok.TerminPlatnosci = lDataDokumentu
                    ' The text embeds the period name, so every document of one run has the same
                    ' description.
                    NewDok.Tresc = "Naliczenie amortyzacji za " & lOkres.Nazwa

                    ' The transaction covers only this one document; it is committed or rolled
                    ' back before the next asset is read.
                    NewDok.BeginTrans()
                    ReturnRet = NewDok.Save()
                    If ReturnRet.BResult Then
                        NewDok.CommitTrans()
                        lIloscDokumentow += 1
                    Else
                        NewDok.RollbackTrans()
                        ' The rolled-back document is not counted, so lIloscDokumentow holds only
                        ' the committed documents.
                        Ret = New CRet(False, ReturnRet(0))
                        Exit For
                    End If
                End If
            Else
                ' A failure to load one asset stops the whole run; the remaining rows are not
                ' processed.
                Ret = New CRet(False, ReturnRet(0))
                Exit For
            End If
            iIter += 1
        Next

        dt.Dispose()
        Return Ret
    End Function


    ''' <summary>
    ''' Progress notification used by both database-driven generators; a Nothing callback would fail
    ''' at the first Invoke.
    ''' </summary>
    Public Delegate Sub ProgressCallback(ByVal lProgress As CProgress)

    ''' <summary>
    ''' Assigns the scheme held by lZmianaSchematuKs to every asset whose id it lists, saving each
    ''' asset in its own transaction. The result is the CRet of the last Fill or Save; an empty list
    ''' returns the fresh CRet created here. The first failure stops the loop, and assets already
    ''' committed keep the new scheme.
    ''' </summary>
    Public Function ZmianaSchematuKsST(ByVal lZmianaSchematuKs As CZmianaSchematuKs, ByVal lDb As CDb, ByRef lIlosc As Integer, ByVal lProgressCallback As ProgressCallback) As CRet

        Dim Ret As New CRet

        Dim SrodekTrwaly As CSrodekTrwaly = Nothing

        ' Counts committed assets and also drives the percentage: after 2 of 4 assets, 2 / 4 * 100
        ' gives 50.
        lIlosc = 0

        For Each Id As Integer In lZmianaSchematuKs.SrodkiTrwale
            SrodekTrwaly = New CSrodekTrwaly(lDb)
            ' Ret is overwritten at every step, so a Fill failure is itself what the method
            ' returns.
            Ret = SrodekTrwaly.Fill(Id)
            If Ret.BResult Then
                SrodekTrwaly.SchematKs = lZmianaSchematuKs.SchematKs
                SrodekTrwaly.BeginTrans()
                Ret = SrodekTrwaly.Save()
                If Ret.BResult Then
                    SrodekTrwaly.CommitTrans()
                    lIlosc += 1
                    ' Progress is reported only after a successful commit, so a failed asset
                    ' produces no report.
                    lProgressCallback.Invoke(New CProgress(lIlosc / lZmianaSchematuKs.SrodkiTrwale.Count * 100, SrodekTrwaly.Nazwa))
                Else
                    ' Only the failing asset is rolled back; Ret already holds the failed Save
                    ' result that is returned.
                    SrodekTrwaly.RollbackTrans()
                    Exit For
                End If
            Else
                Exit For
            End If
        Next

        Return Ret
    End Function

#Region "Generowanie Pk sch. pods. + bez Am"


    ''' <summary>
    ''' Adds positions to lDokumentKsiegowy for each ZbiorczePk document, using fixed account fields
    ''' of the chosen scheme. With lWspolneDekrety the position description is the document kind's
    ''' symbol and name, and equal positions are merged by summing amounts; without it the
    ''' description is the document number and every position is appended. Documents with no scheme,
    ''' or with a role that has no case below, add nothing. Ret is never changed, so the method
    ''' always returns the fresh CRet.
    ''' </summary>
    Public Function GenerujPKSchematProsty(ByVal lDokumentyST As List(Of CDokumentST), ByRef lDokumentKsiegowy As CDokumentKsiegowy, ByVal lWspolneDekrety As Boolean) As CRet
        Dim Ret As New CRet

        Dim SrodekTrwaly As CSrodekTrwaly = Nothing

        Dim NewPozycja As CPozycjaDokumentu = Nothing
        Dim NewZapisWn As CZapisKsiegowy = Nothing
        Dim NewZapisMa As CZapisKsiegowy = Nothing

        Dim mvarWartPoczPod As Decimal = 0
        Dim SchematKs As CSchematKsST = Nothing

        For Each Dokument As CDokumentST In lDokumentyST

            ' Documents whose kind is posted in another way are skipped entirely.
            If Dokument.RodzajDokumentuST.SposobKsiegowania = CRodzajDokumentuST.ESposobKsiegowania.ZbiorczePk Then

                ' Reset for each document so that a scheme found for the previous document is
                ' never reused.
                SchematKs = Nothing

                ' Depreciation roles prefer the asset's own scheme and fall back to the document
                ' kind's scheme. MT, OT and LT use only the kind's scheme, and any other role
                ' leaves SchematKs Nothing. AM_RACH and K_AM_RACH pass this lookup, but the role
                ' switch below has no posting case for them.
                Select Case Dokument.RodzajDokumentuST.Rola
                    Case CRodzajDokumentuST.ERola.AM_POD, CRodzajDokumentuST.ERola.AM_RACH, CRodzajDokumentuST.ERola.K_AM_POD, CRodzajDokumentuST.ERola.K_AM_RACH

                        ' These roles read Dokument.SrodekTrwaly directly, so the document must
                        ' carry its asset.
                        If Not IsNothing(Dokument.SrodekTrwaly.SchematKs) Then
                            ' Dla danego środka trwałego weź raczej schemat księgowy środka, jeżeli jest dostępny
                            SchematKs = Dokument.SrodekTrwaly.SchematKs

                        ElseIf Not IsNothing(Dokument.RodzajDokumentuST.SchematKsST) Then
                            ' Jeżeli środek nie ma dostępny schematu to wezmiemy ogólny schemat księgowy dokumentu
                            SchematKs = Dokument.RodzajDokumentuST.SchematKsST

                        End If

                    Case CRodzajDokumentuST.ERola.MT, CRodzajDokumentuST.ERola.OT, CRodzajDokumentuST.ERola.LT
                        If Not IsNothing(Dokument.RodzajDokumentuST.SchematKsST) Then
                            SchematKs = Dokument.RodzajDokumentuST.SchematKsST
                        End If
                End Select

                If Not IsNothing(SchematKs) Then
                    Dim OpisPozycji As String = ""
                    ' Selects which cost accounts the depreciation entries use. With 4XX set and
                    ' either 5XX or 490 missing the choice is "4", so 4XX and 5XX without 490
                    ' still gives "4". "5" is reached only when 4XX is missing and 5XX is set, and
                    ' "45" needs all three. When neither 4XX nor 5XX is set the value stays empty
                    ' and depreciation documents post nothing.
                    If Not IsNothing(SchematKs.KontoKoszty4XX) And (IsNothing(SchematKs.KontoKoszty5XX) Or IsNothing(SchematKs.KontoKoszty490)) Then
                        ' Konto 4
                        OpisPozycji = "4"

                    ElseIf Not IsNothing(SchematKs.KontoKoszty5XX) And (IsNothing(SchematKs.KontoKoszty4XX) Or IsNothing(SchematKs.KontoKoszty490)) Then
                        ' Konto 5
                        OpisPozycji = "5"
                    ElseIf Not IsNothing(SchematKs.KontoKoszty4XX) And Not IsNothing(SchematKs.KontoKoszty490) And Not IsNothing(SchematKs.KontoKoszty5XX) Then
                        ' Konto 4 i 5
                        OpisPozycji = "45"
                    End If

                    ' The entry order inside each position is fixed per role, and
                    ' AddOrUpdatePozycjaIsIdentical relies on it because it pairs entries by
                    ' index.
                    Select Case Dokument.RodzajDokumentuST.Rola
                        Case CRodzajDokumentuST.ERola.OT


                            ' Środek trwały
                            NewPozycja = New CPozycjaDokumentu(lDokumentKsiegowy)
                            If lWspolneDekrety Then
                                NewPozycja.Opis = Dokument.RodzajDokumentuST.Symbol & " - " & Dokument.RodzajDokumentuST.Nazwa
                            Else
                                NewPozycja.Opis = Dokument.NrDokumentu
                            End If
                            NewZapisWn = New CZapisKsiegowy(NewPozycja)
                            If Not IsNothing(SchematKs.KontoST) Then
                                NewZapisWn.Konto = SchematKs.KontoST
                            Else
                                ' A missing scheme account is replaced by an empty CKonto, so the
                                ' entry is still created and the position stays balanced.
                                NewZapisWn.Konto = New CKonto(lDokumentKsiegowy.Db)
                            End If
                            NewZapisWn.KwotaWn = Dokument.WrPoczPod
                            NewPozycja.Zapisy.Add(NewZapisWn)

                            ' Rozrachunek zakupu
                            NewZapisMa = New CZapisKsiegowy(NewPozycja)
                            If Not IsNothing(SchematKs.KontoRozlZakupu) Then
                                NewZapisMa.Konto = SchematKs.KontoRozlZakupu
                            Else
                                NewZapisMa.Konto = New CKonto(lDokumentKsiegowy.Db)
                            End If
                            NewZapisMa.KwotaMa = Dokument.WrPoczPod
                            NewPozycja.Zapisy.Add(NewZapisMa)
                            If lWspolneDekrety Then
                                AddOrUpdatePozycja(lDokumentKsiegowy, NewPozycja)
                            Else
                                lDokumentKsiegowy.Pozycje.Add(NewPozycja)
                            End If
                        ' Same account pair as OT, but with the value taken from WrPoczPodWrAkt.
                        Case CRodzajDokumentuST.ERola.MT
                            ' Środek trwały
                            NewPozycja = New CPozycjaDokumentu(lDokumentKsiegowy)
                            If lWspolneDekrety Then
                                NewPozycja.Opis = Dokument.RodzajDokumentuST.Symbol & " - " & Dokument.RodzajDokumentuST.Nazwa
                            Else
                                NewPozycja.Opis = Dokument.NrDokumentu
                            End If
                            NewZapisWn = New CZapisKsiegowy(NewPozycja)
                            If Not IsNothing(SchematKs.KontoST) Then
                                NewZapisWn.Konto = SchematKs.KontoST
                            Else
                                NewZapisWn.Konto = New CKonto(lDokumentKsiegowy.Db)
                            End If
                            NewZapisWn.KwotaWn = Dokument.WrPoczPodWrAkt
                            NewPozycja.Zapisy.Add(NewZapisWn)

                            ' Rozrachunek zakupu
                            NewZapisMa = New CZapisKsiegowy(NewPozycja)
                            If Not IsNothing(SchematKs.KontoRozlZakupu) Then
                                NewZapisMa.Konto = SchematKs.KontoRozlZakupu
                            Else
                                NewZapisMa.Konto = New CKonto(lDokumentKsiegowy.Db)
                            End If
                            NewZapisMa.KwotaMa = Dokument.WrPoczPodWrAkt
                            NewPozycja.Zapisy.Add(NewZapisMa)

                            If lWspolneDekrety Then
                                AddOrUpdatePozycja(lDokumentKsiegowy, NewPozycja)
                            Else
                                lDokumentKsiegowy.Pozycje.Add(NewPozycja)
                            End If

                        ' AM_POD posts WrAmortPod and K_AM_POD posts WrAmortPodWrAkt; each nested
                        ' switch below picks the amount the same way for both sides.
                        Case CRodzajDokumentuST.ERola.AM_POD, CRodzajDokumentuST.ERola.K_AM_POD

                            ' Kwota dekretu - zależnie czy to amortyzacja początkowa czy korygująca

                            Select Case OpisPozycji

                                ' One position: debit cost account 4XX, credit the accumulated
                                ' depreciation account.
                                Case "4"

                                    ' Konto 4
                                    NewPozycja = New CPozycjaDokumentu(lDokumentKsiegowy)
                                    If lWspolneDekrety Then
                                        NewPozycja.Opis = Dokument.RodzajDokumentuST.Symbol & " - " & Dokument.RodzajDokumentuST.Nazwa
                                    Else
                                        NewPozycja.Opis = Dokument.NrDokumentu
                                    End If
                                    NewZapisWn = New CZapisKsiegowy(NewPozycja)
                                    If Not IsNothing(SchematKs.KontoKoszty4XX) Then
                                        NewZapisWn.Konto = SchematKs.KontoKoszty4XX
                                    Else
                                        NewZapisWn.Konto = New CKonto(lDokumentKsiegowy.Db)
                                    End If
                                    Select Case Dokument.RodzajDokumentuST.Rola
                                        Case CRodzajDokumentuST.ERola.AM_POD
                                            NewZapisWn.KwotaWn = Dokument.WrAmortPod
                                        Case CRodzajDokumentuST.ERola.K_AM_POD
                                            NewZapisWn.KwotaWn = Dokument.WrAmortPodWrAkt
                                    End Select
                                    NewPozycja.Zapisy.Add(NewZapisWn)

                                    NewZapisMa = New CZapisKsiegowy(NewPozycja)
                                    If Not IsNothing(SchematKs.KontoUmorzenia) Then
                                        NewZapisMa.Konto = SchematKs.KontoUmorzenia
                                    Else
                                        NewZapisMa.Konto = New CKonto(lDokumentKsiegowy.Db)
                                    End If
                                    Select Case Dokument.RodzajDokumentuST.Rola
                                        Case CRodzajDokumentuST.ERola.AM_POD
                                            NewZapisMa.KwotaMa = Dokument.WrAmortPod
                                        Case CRodzajDokumentuST.ERola.K_AM_POD
                                            NewZapisMa.KwotaMa = Dokument.WrAmortPodWrAkt
                                    End Select
                                    NewPozycja.Zapisy.Add(NewZapisMa)

                                    If lWspolneDekrety Then
                                        AddOrUpdatePozycja(lDokumentKsiegowy, NewPozycja)
                                    Else
                                        lDokumentKsiegowy.Pozycje.Add(NewPozycja)
                                    End If

                                ' One position: debit cost account 5XX, credit the accumulated
                                ' depreciation account.
                                Case "5"

                                    ' Konto 5
                                    NewPozycja = New CPozycjaDokumentu(lDokumentKsiegowy)
                                    If lWspolneDekrety Then
                                        NewPozycja.Opis = Dokument.RodzajDokumentuST.Symbol & " - " & Dokument.RodzajDokumentuST.Nazwa
                                    Else
                                        NewPozycja.Opis = Dokument.NrDokumentu
                                    End If
                                    NewZapisWn = New CZapisKsiegowy(NewPozycja)
                                    If Not IsNothing(SchematKs.KontoKoszty5XX) Then
                                        NewZapisWn.Konto = SchematKs.KontoKoszty5XX
                                    Else
                                        NewZapisWn.Konto = New CKonto(lDokumentKsiegowy.Db)
                                    End If
                                    Select Case Dokument.RodzajDokumentuST.Rola
                                        Case CRodzajDokumentuST.ERola.AM_POD
                                            NewZapisWn.KwotaWn = Dokument.WrAmortPod
                                        Case CRodzajDokumentuST.ERola.K_AM_POD
                                            NewZapisWn.KwotaWn = Dokument.WrAmortPodWrAkt
                                    End Select
                                    NewPozycja.Zapisy.Add(NewZapisWn)

                                    NewZapisMa = New CZapisKsiegowy(NewPozycja)
                                    If Not IsNothing(SchematKs.KontoUmorzenia) Then
                                        NewZapisMa.Konto = SchematKs.KontoUmorzenia
                                    Else
                                        NewZapisMa.Konto = New CKonto(lDokumentKsiegowy.Db)
                                    End If
                                    Select Case Dokument.RodzajDokumentuST.Rola
                                        Case CRodzajDokumentuST.ERola.AM_POD
                                            NewZapisMa.KwotaMa = Dokument.WrAmortPod
                                        Case CRodzajDokumentuST.ERola.K_AM_POD
                                            NewZapisMa.KwotaMa = Dokument.WrAmortPodWrAkt
                                    End Select
                                    NewPozycja.Zapisy.Add(NewZapisMa)

                                    If lWspolneDekrety Then
                                        AddOrUpdatePozycja(lDokumentKsiegowy, NewPozycja)
                                    Else
                                        lDokumentKsiegowy.Pozycje.Add(NewPozycja)
                                    End If

                                ' Two positions with the same amount: 4XX against accumulated
                                ' depreciation, then 5XX against 490. Both have the same
                                ' description, but their accounts differ, so merging never
                                ' combines one with the other.
                                Case "45"

                                    ' Konto 4
                                    NewPozycja = New CPozycjaDokumentu(lDokumentKsiegowy)
                                    If lWspolneDekrety Then
                                        NewPozycja.Opis = Dokument.RodzajDokumentuST.Symbol & " - " & Dokument.RodzajDokumentuST.Nazwa
                                    Else
                                        NewPozycja.Opis = Dokument.NrDokumentu
                                    End If
                                    NewZapisWn = New CZapisKsiegowy(NewPozycja)
                                    If Not IsNothing(SchematKs.KontoKoszty4XX) Then
                                        NewZapisWn.Konto = SchematKs.KontoKoszty4XX
                                    Else
                                        NewZapisWn.Konto = New CKonto(lDokumentKsiegowy.Db)
                                    End If
                                    Select Case Dokument.RodzajDokumentuST.Rola
                                        Case CRodzajDokumentuST.ERola.AM_POD
                                            NewZapisWn.KwotaWn = Dokument.WrAmortPod
                                        Case CRodzajDokumentuST.ERola.K_AM_POD
                                            NewZapisWn.KwotaWn = Dokument.WrAmortPodWrAkt
                                    End Select
                                    NewPozycja.Zapisy.Add(NewZapisWn)

                                    NewZapisMa = New CZapisKsiegowy(NewPozycja)
                                    If Not IsNothing(SchematKs.KontoUmorzenia) Then
                                        NewZapisMa.Konto = SchematKs.KontoUmorzenia
                                    Else
                                        NewZapisMa.Konto = New CKonto(lDokumentKsiegowy.Db)
                                    End If
                                    Select Case Dokument.RodzajDokumentuST.Rola
                                        Case CRodzajDokumentuST.ERola.AM_POD
                                            NewZapisMa.KwotaMa = Dokument.WrAmortPod
                                        Case CRodzajDokumentuST.ERola.K_AM_POD
                                            NewZapisMa.KwotaMa = Dokument.WrAmortPodWrAkt
                                    End Select
                                    NewPozycja.Zapisy.Add(NewZapisMa)

                                    If lWspolneDekrety Then
                                        AddOrUpdatePozycja(lDokumentKsiegowy, NewPozycja)
                                    Else
                                        lDokumentKsiegowy.Pozycje.Add(NewPozycja)
                                    End If

                                    ' Konto 5
                                    NewPozycja = New CPozycjaDokumentu(lDokumentKsiegowy)
                                    If lWspolneDekrety Then
                                        NewPozycja.Opis = Dokument.RodzajDokumentuST.Symbol & " - " & Dokument.RodzajDokumentuST.Nazwa
                                    Else
                                        NewPozycja.Opis = Dokument.NrDokumentu
                                    End If
                                    NewZapisWn = New CZapisKsiegowy(NewPozycja)
                                    If Not IsNothing(SchematKs.KontoKoszty5XX) Then
                                        NewZapisWn.Konto = SchematKs.KontoKoszty5XX
                                    Else
                                        NewZapisWn.Konto = New CKonto(lDokumentKsiegowy.Db)
                                    End If
                                    Select Case Dokument.RodzajDokumentuST.Rola
                                        Case CRodzajDokumentuST.ERola.AM_POD
                                            NewZapisWn.KwotaWn = Dokument.WrAmortPod
                                        Case CRodzajDokumentuST.ERola.K_AM_POD
                                            NewZapisWn.KwotaWn = Dokument.WrAmortPodWrAkt
                                    End Select
                                    NewPozycja.Zapisy.Add(NewZapisWn)

                                    NewZapisMa = New CZapisKsiegowy(NewPozycja)
                                    If Not IsNothing(SchematKs.KontoKoszty490) Then
                                        NewZapisMa.Konto = SchematKs.KontoKoszty490
                                    Else
                                        NewZapisMa.Konto = New CKonto(lDokumentKsiegowy.Db)
                                    End If
                                    Select Case Dokument.RodzajDokumentuST.Rola
                                        Case CRodzajDokumentuST.ERola.AM_POD
                                            NewZapisMa.KwotaMa = Dokument.WrAmortPod
                                        Case CRodzajDokumentuST.ERola.K_AM_POD
                                            NewZapisMa.KwotaMa = Dokument.WrAmortPodWrAkt
                                    End Select
                                    NewPozycja.Zapisy.Add(NewZapisMa)

                                    If lWspolneDekrety Then
                                        AddOrUpdatePozycja(lDokumentKsiegowy, NewPozycja)
                                    Else
                                        lDokumentKsiegowy.Pozycje.Add(NewPozycja)
                                    End If

                            End Select

                        ' Removal posts the asset's gross value, including modernisation, on the
                        ' credit side and its depreciation to date on the debit side, with any
                        ' difference charged to other operating costs. For example, 10000 gross
                        ' and 7500 depreciated gives Ma 10000, Wn 7500 and Wn 2500. If
                        ' depreciation exceeds the gross value, such as 10500, the third entry is
                        ' a debit of -500.
                        Case CRodzajDokumentuST.ERola.LT

                            Dim WPMinusZmWP As Decimal = Dokument.SrodekTrwaly.WrPoczatkowaPodZModern(Dokument.DataDokumentu)
                            Dim MpodMinusAmSTVChange As Decimal = Dokument.SrodekTrwaly.WrAmortyzacjiPod(Dokument.DataDokumentu)

                            NewPozycja = New CPozycjaDokumentu(lDokumentKsiegowy)
                            If lWspolneDekrety Then
                                NewPozycja.Opis = Dokument.RodzajDokumentuST.Symbol & " - " & Dokument.RodzajDokumentuST.Nazwa
                            Else
                                NewPozycja.Opis = Dokument.NrDokumentu
                            End If
                            NewZapisMa = New CZapisKsiegowy(NewPozycja)
                            If Not IsNothing(SchematKs.KontoST) Then
                                NewZapisMa.Konto = SchematKs.KontoST
                            Else
                                NewZapisMa.Konto = New CKonto(lDokumentKsiegowy.Db)
                            End If
                            NewZapisMa.KwotaMa = WPMinusZmWP
                            NewPozycja.Zapisy.Add(NewZapisMa)

                            NewZapisWn = New CZapisKsiegowy(NewPozycja)
                            If Not IsNothing(SchematKs.KontoUmorzenia) Then
                                NewZapisWn.Konto = SchematKs.KontoUmorzenia
                            Else
                                NewZapisWn.Konto = New CKonto(lDokumentKsiegowy.Db)
                            End If
                            NewZapisWn.KwotaWn = MpodMinusAmSTVChange
                            NewPozycja.Zapisy.Add(NewZapisWn)

                            ' The third entry exists only when the two values differ, so LT
                            ' positions have two or three entries, and positions with different
                            ' entry counts are never merged.
                            If WPMinusZmWP <> MpodMinusAmSTVChange Then

                                NewZapisWn = New CZapisKsiegowy(NewPozycja)
                                If Not IsNothing(SchematKs.KontoPozKosztyOper) Then
                                    NewZapisWn.Konto = SchematKs.KontoPozKosztyOper
                                Else
                                    NewZapisWn.Konto = New CKonto(lDokumentKsiegowy.Db)
                                End If
                                NewZapisWn.KwotaWn = WPMinusZmWP - MpodMinusAmSTVChange
                                NewPozycja.Zapisy.Add(NewZapisWn)

                            End If

                            If lWspolneDekrety Then
                                AddOrUpdatePozycja(lDokumentKsiegowy, NewPozycja)
                            Else
                                lDokumentKsiegowy.Pozycje.Add(NewPozycja)
                            End If

                        ' Roles with no posting rule here add no position.
                        Case Else
                            mvarWartPoczPod = 0
                    End Select

                End If

            End If

        Next


        Return Ret
    End Function

    ''' <summary>
    ''' Merges NewPozycjaDokumentu into the first existing position that
    ''' AddOrUpdatePozycjaIsIdentical accepts, by adding Wn and Ma amounts entry by entry. For
    ''' example, an existing OT position of Wn 1000 / Ma 1000 and a new one of Wn 500 / Ma 500
    ''' become Wn 1500 / Ma 1500. If no position matches, or the list is empty, the new position is
    ''' appended as is.
    ''' </summary>
    Private Sub AddOrUpdatePozycja(ByVal lDokumentKs As CDokumentKsiegowy, ByVal NewPozycjaDokumentu As CPozycjaDokumentu)

        If lDokumentKs.Pozycje.Count > 0 Then

            For iP As Integer = 0 To lDokumentKs.Pozycje.Count - 1

                Dim mvarOrgPozycjaDokumentu As CPozycjaDokumentu = lDokumentKs.Pozycje(iP)

                If AddOrUpdatePozycjaIsIdentical(mvarOrgPozycjaDokumentu, NewPozycjaDokumentu) Then

                    ' Entries are paired by index, which is valid because the identity check
                    ' already required equal counts and the same account at each index.
                    For iZ As Integer = 0 To mvarOrgPozycjaDokumentu.Zapisy.Count - 1

                        Dim mvarOrgZapisKsiegowy As CZapisKsiegowy = mvarOrgPozycjaDokumentu.Zapisy(iZ)
                        Dim mvarNewZapisKsiegowy As CZapisKsiegowy = NewPozycjaDokumentu.Zapisy(iZ)

                        mvarOrgZapisKsiegowy.KwotaWn += mvarNewZapisKsiegowy.KwotaWn
                        mvarOrgZapisKsiegowy.KwotaMa += mvarNewZapisKsiegowy.KwotaMa

                    Next

                    ' Only the first matching position is updated, so the new position is never
                    ' added twice.
                    Exit For
                Else

                    ' The append happens only after the last existing position has been compared;
                    ' the VB For bound is fixed at loop start, so the added item is not visited.
                    If iP = lDokumentKs.Pozycje.Count - 1 Then
                        ' Ok, mamy Pozycja Dokumentu
                        lDokumentKs.Pozycje.Add(NewPozycjaDokumentu)
                    End If

                End If

            Next
        Else
            lDokumentKs.Pozycje.Add(NewPozycjaDokumentu)
        End If

    End Sub

    ''' <summary>
    ''' Treats two positions as mergeable when they have the same description, the same number of
    ''' entries, and the same account number at each index. An entry side that is zero in the
    ''' existing position must also be zero in the new one. For example, an existing debit of 0
    ''' against a new debit of 300 returns False, while an existing 300 against a new 0 still
    ''' returns True. Both positions' entries need a non-Nothing Konto.
    ''' </summary>
    Public Function AddOrUpdatePozycjaIsIdentical(ByVal OrgPozycja As CPozycjaDokumentu, ByVal NewPozycja As CPozycjaDokumentu) As Boolean

        If OrgPozycja.Opis <> NewPozycja.Opis Then Return False
        If OrgPozycja.Zapisy.Count <> NewPozycja.Zapisy.Count Then Return False

        For iZapis As Integer = 0 To OrgPozycja.Zapisy.Count - 1

            Dim OrgZapis As CZapisKsiegowy = OrgPozycja.Zapisy(iZapis)
            Dim NewZapis As CZapisKsiegowy = NewPozycja.Zapisy(iZapis)

            If OrgZapis.Konto.NrKonta <> NewZapis.Konto.NrKonta Then Return False

            If OrgZapis.KwotaWn = 0 And NewZapis.KwotaWn <> 0 Then Return False
            If OrgZapis.KwotaMa = 0 And NewZapis.KwotaMa <> 0 Then Return False

        Next

        Return True
    End Function
#End Region

#Region "Generowanie Pk. sch. rozsz. + bez Am"

    ''' <summary>
    ''' Builds accounting positions from the entries the scheme itself defines, instead of fixed
    ''' account fields. A first pass sums amounts for every ZbiorczePk document into OpisyPozycjiKs,
    ''' keyed by scheme position and entry; a second pass copies the sums into lDokumentKsiegowy.
    ''' Ret is never changed, so the method returns the fresh CRet.
    ''' </summary>
    Public Function GenerujPKSchematRozsz(ByVal lDokumentyST As List(Of CDokumentST), ByRef lDokumentKsiegowy As CDokumentKsiegowy) As CRet
        Dim Ret As New CRet

        Dim SrodekTrwaly As CSrodekTrwaly = Nothing

        Dim NewPozycja As CPozycjaDokumentu = Nothing
        Dim NewZapis As CZapisKsiegowy = Nothing
        Dim WartPod As Decimal = 0
        Dim SchematKs As CSchematKsST = Nothing

        Dim OpisyPozycjiKs As New CToolsSTPozycjeDokumentuKs

        ' Przegnamy i wyszykamy elementy schematu ksiegowego dla każdego Dokumentu i 1 środka
        For Each Dokument As CDokumentST In lDokumentyST

            If Dokument.RodzajDokumentuST.SposobKsiegowania = CRodzajDokumentuST.ESposobKsiegowania.ZbiorczePk Then

                ' Reset for each document so that a missing scheme skips the document instead of
                ' reusing the previous one.
                SchematKs = Nothing

                ' Same scheme choice as in GenerujPKSchematProsty: the asset's scheme for
                ' depreciation roles, otherwise the kind's scheme for MT, OT and LT.
                Select Case Dokument.RodzajDokumentuST.Rola
                    Case CRodzajDokumentuST.ERola.AM_POD, CRodzajDokumentuST.ERola.AM_RACH, CRodzajDokumentuST.ERola.K_AM_POD, CRodzajDokumentuST.ERola.K_AM_RACH

                        If Not IsNothing(Dokument.SrodekTrwaly.SchematKs) Then
                            ' Dla danego środka trwałego weź raczej schemat księgowy środka, jeżeli jest dostępny
                            SchematKs = Dokument.SrodekTrwaly.SchematKs

                        ElseIf Not IsNothing(Dokument.RodzajDokumentuST.SchematKsST) Then
                            ' Jeżeli środek nie ma dostępny schematu to wezmiemy ogólny schemat księgowy dokumentu
                            SchematKs = Dokument.RodzajDokumentuST.SchematKsST

                        End If

                    Case CRodzajDokumentuST.ERola.MT, CRodzajDokumentuST.ERola.OT, CRodzajDokumentuST.ERola.LT
                        If Not IsNothing(Dokument.RodzajDokumentuST.SchematKsST) Then
                            SchematKs = Dokument.RodzajDokumentuST.SchematKsST
                        End If
                End Select

                If Not IsNothing(SchematKs) Then

                    ' Every position and entry of the scheme is recorded, even when its amount
                    ' comes out as zero, so the output always has the scheme's full layout.
                    For Each Pok As CPozycjaSchematuKsST In SchematKs.Pozycje

                        For Each Zap As CZapisPozycjiSchematuKsST In Pok.Zapisy

                            ' Reset for each entry, so kinds of amount other than WrDokumentu
                            ' contribute 0.
                            WartPod = 0
                            Select Case Zap.RodzajKwoty

                                Case CZapisPozycjiSchematuKsST.ERodzajKwoty.WrDokumentu
                                    ' Only these roles give a document value; LT, AM_RACH and
                                    ' K_AM_RACH documents add 0 to every entry.
                                    Select Case Dokument.RodzajDokumentuST.Rola
                                        Case CRodzajDokumentuST.ERola.MT, CRodzajDokumentuST.ERola.OT
                                            WartPod = Dokument.WrPoczPod
                                        Case CRodzajDokumentuST.ERola.K_WP_POD
                                            WartPod = Dokument.WrPoczPodWrAkt
                                        Case CRodzajDokumentuST.ERola.AM_POD
                                            WartPod = Dokument.WrAmortPod
                                        Case CRodzajDokumentuST.ERola.K_AM_POD
                                            WartPod = Dokument.WrAmortPodWrAkt
                                        Case Else
                                            WartPod = 0
                                    End Select
                            End Select
                            ' Positions merge on scheme position id plus name, and entries on
                            ' account number, side and entry id. Two AM_POD documents of 200 and
                            ' 300 on the same scheme entry therefore yield a single entry of 500.
                            OpisyPozycjiKs.AddOrUpdatePozycja(Pok.Id, Zap.Id, Zap.Konto, WartPod, Zap.Strona, Pok.Nazwa)

                        Next

                    Next

                End If

            End If

        Next

        ' Output order follows the order in which positions and entries were first seen, which
        ' follows the document list and the scheme's order.
        For Each PMg As CToolsSTPozycjaDokumentuKs In OpisyPozycjiKs.Items

            NewPozycja = New CPozycjaDokumentu(lDokumentKsiegowy)
            NewPozycja.Opis = PMg.Opis

            For Each Zap As CToolsSTZapisKs In PMg.Zapisy.Items

                NewZapis = New CZapisKsiegowy(NewPozycja)
                NewZapis.Konto = Zap.Konto
                ' The side stored in the scheme decides which amount is filled; the other amount
                ' is left unset.
                Select Case Zap.Strona
                    Case CApp.WnMa.Wn
                        NewZapis.KwotaWn = Zap.Kwota
                    Case CApp.WnMa.Ma
                        NewZapis.KwotaMa = Zap.Kwota
                End Select
                NewPozycja.Zapisy.Add(NewZapis)

            Next
            ' Positions are appended without comparing them to positions already on
            ' lDokumentKsiegowy.
            lDokumentKsiegowy.Pozycje.Add(NewPozycja)

        Next

        Return Ret
    End Function

    ''' <summary>
    ''' Ordered collection of summed positions, identified by the pair of tag and description.
    ''' </summary>
    Private Class CToolsSTPozycjeDokumentuKs

        Public mvarItems As List(Of CToolsSTPozycjaDokumentuKs)

        Public Sub New()
            mvarItems = New List(Of CToolsSTPozycjaDokumentuKs)
        End Sub

        ''' <summary>
        ''' Finds the position with this tag and description or creates it, then adds the amount to
        ''' the matching entry inside it. A new position is stored only after its first entry has
        ''' been added.
        ''' </summary>
        Public Sub AddOrUpdatePozycja(ByVal lTagPozycji As String, ByVal lTagZapisu As String, ByVal lKonto As CKonto, ByVal lKwota As Decimal, ByVal lStrona As CApp.WnMa, ByVal lOpis As String)
            ' Uses the two-string default property, which searches the list linearly.
            Dim mvarPozycja As CToolsSTPozycjaDokumentuKs = Me(lTagPozycji, lOpis)
            If IsNothing(mvarPozycja) Then
                mvarPozycja = New CToolsSTPozycjaDokumentuKs
                mvarPozycja.Tag = lTagPozycji
                mvarPozycja.Opis = lOpis
                mvarPozycja.Zapisy.AddOrUpdateZapis(lKonto, lKwota, lStrona, lTagZapisu)
                mvarItems.Add(mvarPozycja)

            Else

                mvarPozycja.Zapisy.AddOrUpdateZapis(lKonto, lKwota, lStrona, lTagZapisu)

            End If

        End Sub

        Public ReadOnly Property Items() As List(Of CToolsSTPozycjaDokumentuKs)
            Get
                Return mvarItems
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing for an index past the end; a negative index still reaches List.Item and
        ''' throws.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As CToolsSTPozycjaDokumentuKs
            Get

                If mvarItems.Count - 1 >= index Then
                    Return mvarItems.Item(index)
                End If

                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Both tag and description must match, so the same tag with a different name gives a
        ''' separate position.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal lTag As String, ByVal lOpis As String) As CToolsSTPozycjaDokumentuKs
            Get

                For Each Pozycja As CToolsSTPozycjaDokumentuKs In mvarItems
                    If Pozycja.Opis = lOpis And Pozycja.Tag = lTag Then
                        Return Pozycja
                    End If
                Next

                Return Nothing
            End Get
        End Property

    End Class

    ''' <summary>
    ''' One summed position; Zapisy is created inline, so it is ready as soon as the object exists.
    ''' </summary>
    Private Class CToolsSTPozycjaDokumentuKs

        Public Zapisy As New CToolsSTZapisyPozycjiDokumentuKs

        Public Tag As String = ""
        Public Opis As String = ""

    End Class

    ''' <summary>
    ''' Ordered collection of summed entries within one position.
    ''' </summary>
    Private Class CToolsSTZapisyPozycjiDokumentuKs

        Public mvarItems As List(Of CToolsSTZapisKs)

        Public Tag As String = ""
        Public Opis As String = ""

        Public Sub New()
            mvarItems = New List(Of CToolsSTZapisKs)
        End Sub

        ''' <summary>
        ''' Adds lKwota to the entry with the same account number, side and tag, creating that entry
        ''' on first use.
        ''' </summary>
        Public Sub AddOrUpdateZapis(ByVal lKonto As CKonto, ByVal lKwota As Decimal, ByVal lStrona As CApp.WnMa, ByVal lTag As String)
            Dim mvarZapis As CToolsSTZapisKs = Me(lKonto, lStrona, lTag)
            If IsNothing(mvarZapis) Then
                mvarZapis = New CToolsSTZapisKs
                mvarZapis.Tag = lTag
                mvarZapis.Konto = lKonto
                mvarZapis.Strona = lStrona
                ' The first amount is added to the initial 0 and later ones accumulate in the Else branch below. For
                ' example, 120 and 80 on the same key give 200.
                mvarZapis.Kwota += lKwota
                mvarItems.Add(mvarZapis)
            Else
                mvarZapis.Kwota += lKwota
            End If

        End Sub

        Public ReadOnly Property Items() As List(Of CToolsSTZapisKs)
            Get
                Return mvarItems
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As CToolsSTZapisKs
            Get

                ' Same bounds rule as the position collection: an index past the end gives
                ' Nothing.
                If mvarItems.Count - 1 >= index Then
                    Return mvarItems.Item(index)
                End If

                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Matches by account number rather than object identity, so two CKonto instances with the
        ''' same number resolve to one entry; both the stored and the given account must be
        ''' non-Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal lKonto As CKonto, ByVal lStrona As CApp.WnMa, ByVal lTag As String) As CToolsSTZapisKs
            Get

                For Each Zapis As CToolsSTZapisKs In mvarItems
                    If Zapis.Konto.NrKonta = lKonto.NrKonta And Zapis.Strona = lStrona And Zapis.Tag = lTag Then
                        Return Zapis
                    End If
                Next

                Return Nothing
            End Get
        End Property

    End Class

    ''' <summary>
    ''' One summed entry: account, side and the running total in Kwota, which starts at 0.
    ''' </summary>
    Private Class CToolsSTZapisKs
        Public Tag As String = ""
        Public Opis As String = ""
        Public Konto As CKonto
        Public Strona As CApp.WnMa
        Public Kwota As Decimal = 0

    End Class

#End Region

End Class
