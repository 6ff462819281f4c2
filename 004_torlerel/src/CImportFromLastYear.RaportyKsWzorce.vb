' Copies last year's CPozycjaRaportuKs items, CZalacznikRaportuKs attachments and their accounts,
' CWzorzecPoza and CZapisWzorcaPoza rows, CZapisWzorcaKs entries, global settings and meter
' opening readings into the destination database. Each importer walks source rows and builds a new
' destination object. It resolves foreign keys by looking the old id up in lObjOldNewAllItems,
' saves the object, and records its old-to-new id pair in the passed collection so later importers
' can resolve it. Report items are copied depth-first, fetching each item's children from the
' source database. Each loop stops at the first failed save and returns that result.
Partial Public Class CImportFromLastYear

#Region "Events"

#End Region

#Region "Private Members"

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Recreates CKontoZalacznikaRaportuKs rows under their already imported CZalacznikRaportuKs
    ''' parent. The parent is resolved through the CZalacznikRaportuKs mappings, so
    ''' ImportZalacznikiRaportowKs results must be recorded before this runs. An empty table returns
    ''' the fresh CRet unchanged.
    ''' </summary>
    Private Function ImportKontaZalacznikowRaportowKs(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, _
                                                ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjKontoZalacznikaRaportuKs As CKontoZalacznikaRaportuKs
        Dim lObjOldNewItem As COldNewItem
        Dim lObjDataRow As DataRow

        For Each lObjDataRow In lObjDataTable.Rows

            lObjKontoZalacznikaRaportuKs = Nothing
            ' A new object is built for each row, so nothing set while saving the previous row is
            ' carried into the next one.
            lObjKontoZalacznikaRaportuKs = New CKontoZalacznikaRaportuKs(lObjDstDb)

            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CZalacznikRaportuKs", lObjDataRow("IdZalacznika"))
            lObjKontoZalacznikaRaportuKs.Parent = New CZalacznikRaportuKs(lObjDstDb)
            lObjKontoZalacznikaRaportuKs.Parent.Fill(lObjOldNewItem.NewId)

            lObjKontoZalacznikaRaportuKs.Konto = New CKonto(lObjDstDb)
            ' The account is matched by its number instead of an old-to-new id mapping, so this
            ' relies on the same NrKonta existing in the destination database.
            lObjKontoZalacznikaRaportuKs.Konto.FillNrKonta(lObjDataRow("NrKonta"))

            lRet = lObjKontoZalacznikaRaportuKs.Save()

            If lRet.BResult = True Then
                ' The old source Id is paired with the new Id under the class name key, which is
                ' the key that later lookups use.
                lObjOldNewItems.AddItem("CKontoZalacznikaRaportuKs", lObjDataRow("Id"), lObjKontoZalacznikaRaportuKs.Id)
            Else
                ' Rows saved before a failure are not undone here; the failing CRet goes back to
                ' the caller.
                Exit For
            End If
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Recreates CZalacznikRaportuKs rows, copying their settings and RTF texts verbatim. The new
    ''' Id is recorded under CZalacznikRaportuKs for ImportKontaZalacznikowRaportowKs, so this
    ''' importer has to run before that one.
    ''' </summary>
    Private Function ImportZalacznikiRaportowKs(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, _
                                                ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjZalacznikRaportuKs As CZalacznikRaportuKs
        Dim lObjOldNewItem As COldNewItem
        Dim lObjDataRow As DataRow

        ' Raised once per call before the loop, so the status shows even when the table is empty.
        RaiseEvent Status(0, "Załączniki raportów księgowych ...")
        For Each lObjDataRow In lObjDataTable.Rows

            lObjZalacznikRaportuKs = Nothing
            lObjZalacznikRaportuKs = New CZalacznikRaportuKs(lObjDstDb)

            ' The old IdRaportuKs is looked up under the CPozycjaRaportuKs key, and the resulting
            ' new id is loaded into a CRaportKs parent. Report items must therefore already be
            ' imported.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CPozycjaRaportuKs", lObjDataRow("IdRaportuKs"))
            lObjZalacznikRaportuKs.Parent = New CRaportKs(lObjDstDb)
            lObjZalacznikRaportuKs.Parent.Fill(lObjOldNewItem.NewId)
            ' These columns are assigned without DBNull checks, so each of them is expected to
            ' hold a value in the source row.
            lObjZalacznikRaportuKs.Nazwa = lObjDataRow("Nazwa")
            lObjZalacznikRaportuKs.Sort = lObjDataRow("Sort")
            lObjZalacznikRaportuKs.Rodzaj = lObjDataRow("Rodzaj")
            lObjZalacznikRaportuKs.Podzial = lObjDataRow("Podzial")
            lObjZalacznikRaportuKs.TypKwoty = lObjDataRow("TypKwoty")
            lObjZalacznikRaportuKs.NazwaKwoty = lObjDataRow("NazwaKwoty")
            lObjZalacznikRaportuKs.SumaKwoty = lObjDataRow("SumaKwoty")
            lObjZalacznikRaportuKs.TekstRtf = lObjDataRow("TekstRtf")
            lObjZalacznikRaportuKs.TekstStopkiRtf = lObjDataRow("TekstStopkiRtf")
            lObjZalacznikRaportuKs.Aktywny = lObjDataRow("Aktywny")
            lObjZalacznikRaportuKs.NowaStrona = lObjDataRow("NowaStrona")
            lObjZalacznikRaportuKs.UkryjDataWydruku = lObjDataRow("UkryjDataWydruku")
            lObjZalacznikRaportuKs.UkryjNrStrony = lObjDataRow("UkryjNrStrony")
            lObjZalacznikRaportuKs.RejestryAkcja = lObjDataRow("RejestryAkcja")

            lRet = lObjZalacznikRaportuKs.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CZalacznikRaportuKs", lObjDataRow("Id"), lObjZalacznikRaportuKs.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Imports each row of the given table as a CPozycjaRaportuKs together with its whole subtree.
    ''' Children are not taken from this table but are fetched from lObjSrcDb by
    ''' ImportPozycjaRaportuKs. An empty table returns the fresh CRet.
    ''' </summary>
    Private Function ImportRaportyKs(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjDataTable As DataTable, _
                                     ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjDataRowPoz As DataRow

        For Each lObjDataRowPoz In lObjDataTable.Rows
            ' This stops at the first top-level row that fails, and its failing result is returned.
            lRet = ImportPozycjaRaportuKs(lObjDstDb, lObjSrcDb, lObjDataRowPoz, lObjOldNewItems)
            If lRet.BResult = False Then
                Exit For
            End If
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Saves one item, then recurses into its children, so the tree is copied depth-first with each
    ''' parent saved and mapped before any child looks up its IdParent. For example, item 10 with
    ''' children 11 and 12 saves 10, then 11 and its whole subtree, then 12.
    ''' </summary>
    Private Function ImportPozycjaRaportuKs(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjDataRowPoz As DataRow, _
                                            ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjPozycjaRaportuKs As CPozycjaRaportuKs
        Dim lObjOldNewItem As COldNewItem
        Dim lObjPozycjaDataTable As DataTable
        Dim lObjSubPozDataRow As DataRow

        ' Raised on every recursive call, so the same status text is sent once for each item
        ' imported.
        RaiseEvent Status(0, "Pozycje raportów księgowych ...")

        lObjPozycjaRaportuKs = Nothing
        lObjPozycjaRaportuKs = New CPozycjaRaportuKs(lObjDstDb)

        ' A null IdParent means the item gets no Parent. Otherwise the parent's new id comes from
        ' the mapping added when the parent was saved earlier in this recursion.
        If IsDBNull(lObjDataRowPoz("IdParent")) = False Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CPozycjaRaportuKs", lObjDataRowPoz("IdParent"))
            lObjPozycjaRaportuKs.Parent = New CPozycjaRaportuKs(lObjDstDb)
            lObjPozycjaRaportuKs.Parent.Fill(lObjOldNewItem.NewId)
        End If

        lObjPozycjaRaportuKs.Nazwa = lObjDataRowPoz("Nazwa")
        lObjPozycjaRaportuKs.Opis = lObjDataRowPoz("Opis")
        lObjPozycjaRaportuKs.Sort = lObjDataRowPoz("Sort")
        lObjPozycjaRaportuKs.TypSumowania = lObjDataRowPoz("TypSumowania")
        lObjPozycjaRaportuKs.Ukryj = lObjDataRowPoz("Ukryj")
        lObjPozycjaRaportuKs.NewPage = lObjDataRowPoz("NewPage")
        lObjPozycjaRaportuKs.Mnoznik = lObjDataRowPoz("Mnoznik")
        lObjPozycjaRaportuKs.Symbol = lObjDataRowPoz("Symbol")
        lObjPozycjaRaportuKs.Formula = lObjDataRowPoz("Formula")
        lObjPozycjaRaportuKs.SumRejestry = lObjDataRowPoz("SumRejestry")
        lObjPozycjaRaportuKs.FormatKwoty = lObjDataRowPoz("FormatKwoty")
        lObjPozycjaRaportuKs.NewSection = lObjDataRowPoz("NewSection")
        lObjPozycjaRaportuKs.ForeColorR = lObjDataRowPoz("ForeColorR")
        lObjPozycjaRaportuKs.ForeColorG = lObjDataRowPoz("ForeColorG")
        lObjPozycjaRaportuKs.ForeColorB = lObjDataRowPoz("ForeColorB")
        lObjPozycjaRaportuKs.BackColorR = lObjDataRowPoz("BackColorR")
        lObjPozycjaRaportuKs.BackColorG = lObjDataRowPoz("BackColorG")
        lObjPozycjaRaportuKs.BackColorB = lObjDataRowPoz("BackColorB")
        lObjPozycjaRaportuKs.UkryjDataWydruku = lObjDataRowPoz("UkryjDataWydruku")
        lObjPozycjaRaportuKs.UkryjNrStrony = lObjDataRowPoz("UkryjNrStrony")
        lObjPozycjaRaportuKs.UkryjKryteria = lObjDataRowPoz("UkryjKryteria")

        ' OpisDod may be null in the source; in that case the property keeps whatever value the
        ' new object starts with.
        If IsDBNull(lObjDataRowPoz("OpisDod")) = False Then
            lObjPozycjaRaportuKs.OpisDod = lObjDataRowPoz("OpisDod")
        End If

        ' Both text links are optional, but a present IdTekstu or IdTekstuStopki must already be
        ' mapped under CTekst. Texts therefore have to be imported before report items.
        If IsDBNull(lObjDataRowPoz("IdTekstu")) = False Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTekst", lObjDataRowPoz("IdTekstu"))
            lObjPozycjaRaportuKs.Tekst = New CTekst(lObjDstDb)
            lObjPozycjaRaportuKs.Tekst.Fill(lObjOldNewItem.NewId)
        End If

        If IsDBNull(lObjDataRowPoz("IdTekstuStopki")) = False Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTekst", lObjDataRowPoz("IdTekstuStopki"))
            lObjPozycjaRaportuKs.TekstStopki = New CTekst(lObjDstDb)
            lObjPozycjaRaportuKs.TekstStopki.Fill(lObjOldNewItem.NewId)
        End If

        lRet = lObjPozycjaRaportuKs.Save()

        ' Children are fetched only when the parent saved. On failure the parent's result is
        ' returned and its subtree is never read.
        If lRet.BResult = True Then
            ' This pair must be added before the children are read, because each child's IdParent
            ' lookup depends on it.
            lObjOldNewItems.AddItem("CPozycjaRaportuKs", lObjDataRowPoz("Id"), lObjPozycjaRaportuKs.Id)
            ' Sub-items are read from the source database and ordered by PozValue and then Sort,
            ' so siblings are saved in that order. This stops at the first sibling that fails,
            ' and its failing result is returned.
            lObjPozycjaDataTable = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRaportyKs WHERE IdParent = " & lObjDataRowPoz("Id") & " ORDER BY PozValue, Sort")
            ' A failing child ends this loop, and its result propagates up through every level of
            ' the recursion. It also ends the top-level loop in ImportRaportyKs.
            For Each lObjSubPozDataRow In lObjPozycjaDataTable.Rows
                lRet = ImportPozycjaRaportuKs(lObjDstDb, lObjSrcDb, lObjSubPozDataRow, lObjOldNewItems)
                If lRet.BResult = False Then
                    Exit For
                End If
            Next
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Sets each destination meter's opening reading from last year's closing reading in the
    ''' source. Meters are visited in Id order. Only those with a LastYearId above zero whose type
    ''' has StanPoprzedni set to Yes are changed and saved; the others are skipped without touching
    ''' lRet.
    ''' </summary>
    Private Function ImportBoMiernikow(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb) As CRet
        Dim lRet As New CRet
        Dim lObjMiernik As CMiernik
        Dim lObjMiernikDataTable As DataTable
        Dim lObjAktualnie As DataTable
        Dim lObjMiernikDataRow As DataRow
        Dim lObjStan As Decimal = 0
        Dim lObjRozDataOd As Date


        RaiseEvent Status(0, "Aktualizacja stanów początkowych mierników ...")
        ' Meters are read from the destination database, and LastYearId links each one back to its
        ' row in the source database.
        lObjMiernikDataTable = lObjDstDb.GetDataTableBySql("SELECT * FROM tbMierniki ORDER BY Id")

        For Each lObjMiernikDataRow In lObjMiernikDataTable.Rows
            lObjMiernik = Nothing
            lObjMiernik = New CMiernik(lObjDstDb)
            lObjMiernik.Fill(lObjMiernikDataRow("Id"))

            ' Reset for each meter so that a value found for the previous meter never carries
            ' over.
            lObjStan = 0
            If lObjMiernik.LastYearId > 0 And lObjMiernik.TypMiernika.StanPoprzedni = CApp.YesNo.Yes Then
                ' The string is converted to a Date. For Rok 2024 it becomes 1 January 2024,
                ' formatted below as 20240101, so only settlement documents ending before that day
                ' count.
                lObjRozDataOd = lObjDstDb.Ewidencja.AktOkres.Rok & "-01-01" 'rozliczenie od 1-go stycznia roku
                ' Takes the single newest reading tied to a settlement document. The latest DataDo
                ' comes first; a higher IdOkresu and then a higher NrKolejny break ties between
                ' documents ending on the same day.
                lObjAktualnie = lObjSrcDb.GetDataTableBySql("SELECT TOP (1) tbWskazaniaMiernikow.StanAktualny AS Stan " & _
                  "FROM  tbWskazaniaMiernikow INNER JOIN " & _
                  "tbDokumentyRozliczen ON tbWskazaniaMiernikow.IdDokumentuRozliczenia = tbDokumentyRozliczen.Id " & _
                  "WHERE tbWskazaniaMiernikow.IdMiernika = " & lObjMiernik.LastYearId & _
                  " AND (tbDokumentyRozliczen.DataDo < '" & Format(lObjRozDataOd, "yyyyMMdd") & "') " & _
                  "ORDER BY tbDokumentyRozliczen.DataDo DESC, " & _
                    "tbDokumentyRozliczen.IdOkresu DESC, " & _
                    "tbDokumentyRozliczen.NrKolejny DESC")
                If lObjAktualnie.Rows.Count > 0 Then
                    ' Only a positive reading is accepted. Zero or a negative value leaves
                    ' lObjStan at 0, which triggers the fallback below.
                    If lObjAktualnie.Rows(0).Item("Stan") > 0 Then
                        lObjStan = lObjAktualnie.Rows(0).Item("Stan")
                    End If
                End If
                ' The fallback reads readings with no settlement document. No ORDER BY is given,
                ' so the first row returned is used, and again only if it is positive.
                If lObjStan = 0 Then
                    lObjAktualnie = lObjSrcDb.GetDataTableBySql("SELECT tbWskazaniaMiernikow.StanAktualny AS Stan " & _
                                                                "FROM tbWskazaniaMiernikow " & _
                                                                "WHERE tbWskazaniaMiernikow.IdMiernika = " & lObjMiernik.LastYearId & _
                                                                " AND IdDokumentuRozliczenia IS NULL")
                    If lObjAktualnie.Rows.Count > 0 Then
                        If lObjAktualnie.Rows(0).Item("Stan") > 0 Then
                            lObjStan = lObjAktualnie.Rows(0).Item("Stan")
                        End If
                    End If
                End If

                ' The new year starts with no previous reading. The current one is the found
                ' value, or 0 when nothing qualified.
                lObjMiernik.StanPoczatkowy.StanPoprzedni = 0
                lObjMiernik.StanPoczatkowy.StanAktualny = lObjStan

                lRet = lObjMiernik.Save()
                ' A failed save stops the loop. Meters saved before it keep their new opening
                ' values, and the failing result is returned.
                If lRet.BResult = False Then
                    Exit For
                End If
            End If
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Copies each global settings row into a new CGlobalConfig, including DbVersion taken from the
    ''' source. The VAT type link is optional and resolved through the CTypVat mappings, so VAT
    ''' types must be imported first. Every other column is copied as is, without DBNull checks.
    ''' </summary>
    Private Function ImportGlobalConfig(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, _
                                        ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjGlobalConfig As CGlobalConfig
        Dim lObjDataRow As DataRow
        Dim lObjOldNewItem As COldNewItem

        For Each lObjDataRow In lObjDataTable.Rows
            lObjGlobalConfig = Nothing
            lObjGlobalConfig = New CGlobalConfig(lObjDstDb)

            If IsDBNull(lObjDataRow("IdTypuVatDokumentowCzynszowych")) = False Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTypVat", lObjDataRow("IdTypuVatDokumentowCzynszowych"))
                lObjGlobalConfig.TypVatDokumentowCzynszowych = New CTypVat(lObjDstDb)
                lObjGlobalConfig.TypVatDokumentowCzynszowych.Fill(lObjOldNewItem.NewId)
            End If

            lObjGlobalConfig.Auto45 = lObjDataRow("Auto45")
            lObjGlobalConfig.DbVersion = lObjDataRow("DbVersion")
            lObjGlobalConfig.NazwaPowierzchni = lObjDataRow("NazwaPowierzchni")
            lObjGlobalConfig.NazwaPowierzchniDod = lObjDataRow("NazwaPowierzchniDod")
            lObjGlobalConfig.NazwaPowierzchniDod2 = lObjDataRow("NazwaPowierzchniDod2")
            lObjGlobalConfig.FirmaNazwa = lObjDataRow("FirmaNazwa")
            lObjGlobalConfig.FirmaNip = lObjDataRow("FirmaNip")
            lObjGlobalConfig.FirmaRegon = lObjDataRow("FirmaRegon")
            lObjGlobalConfig.FirmaKrs = lObjDataRow("FirmaKrs")
            lObjGlobalConfig.FirmaPkd = lObjDataRow("FirmaPkd")
            lObjGlobalConfig.FirmaKraj = lObjDataRow("FirmaKraj")
            lObjGlobalConfig.FirmaWojewodztwo = lObjDataRow("FirmaWojewodztwo")
            lObjGlobalConfig.FirmaPowiat = lObjDataRow("FirmaPowiat")
            lObjGlobalConfig.FirmaGmina = lObjDataRow("FirmaGmina")
            lObjGlobalConfig.FirmaUlica = lObjDataRow("FirmaUlica")
            lObjGlobalConfig.FirmaNrDomu = lObjDataRow("FirmaNrDomu")
            lObjGlobalConfig.FirmaNrLokalu = lObjDataRow("FirmaNrLokalu")
            lObjGlobalConfig.FirmaMiejscowosc = lObjDataRow("FirmaMiejscowosc")
            lObjGlobalConfig.FirmaKodPocztowy = lObjDataRow("FirmaKodPocztowy")
            lObjGlobalConfig.FirmaPoczta = lObjDataRow("FirmaPoczta")
            lObjGlobalConfig.FirmaTelefon = lObjDataRow("FirmaTelefon")
            lObjGlobalConfig.FirmaTelefonPod = lObjDataRow("FirmaTelefonPod")
            lObjGlobalConfig.FirmaEMail = lObjDataRow("FirmaEMail")
            lObjGlobalConfig.FirmaWww = lObjDataRow("FirmaWww")
            lObjGlobalConfig.FirmaUrzadSkarbowy = lObjDataRow("FirmaUrzadSkarbowy")
            lObjGlobalConfig.FirmaUrzadSkarbowyKod = lObjDataRow("FirmaUrzadSkarbowyKod")
            lObjGlobalConfig.FirmaVat = lObjDataRow("FirmaVat")
            lObjGlobalConfig.FirmaVatTypOkresu = lObjDataRow("FirmaVatTypOkresu")
            lObjGlobalConfig.EmailToSmsAdresBramki = lObjDataRow("EmailToSmsAdresBramki")
            lObjGlobalConfig.EmailToSmsUserName = lObjDataRow("EmailToSmsUserName")
            lObjGlobalConfig.EmailToSmsUserPwd = lObjDataRow("EmailToSmsUserPwd")
            lObjGlobalConfig.EmailToSmsParams = lObjDataRow("EmailToSmsParams")
            lObjGlobalConfig.EmailToSmsOperator = lObjDataRow("EmailToSmsOperator")
            lObjGlobalConfig.NrKonta2XXEksport = lObjDataRow("NrKonta2XXEksport")
            lObjGlobalConfig.PowierzchniaLokalu = lObjDataRow("PowierzchniaLokalu")
            lObjGlobalConfig.FirmaPrefiksPodatnika = lObjDataRow("FirmaPrefiksPodatnika")
            lObjGlobalConfig.FirmaNrEORI = lObjDataRow("FirmaNrEORI")
            lObjGlobalConfig.FirmaKodKraju = lObjDataRow("FirmaKodKraju")
            lObjGlobalConfig.FirmaStatusPodatnika = lObjDataRow("FirmaStatusPodatnika")
            lObjGlobalConfig.DokCzPowZbDokPodzialNaBudynki = lObjDataRow("DokCzPowZbDokPodzialNaBudynki")
            lObjGlobalConfig.QrCodeShow = lObjDataRow("QrCodeShow")
            lObjGlobalConfig.QrCodeTrescWezwPotw = lObjDataRow("QrCodeTrescWezwPotw")
            lObjGlobalConfig.QrCodeTrescDokCzPowZbDok = lObjDataRow("QrCodeTrescDokCzPowZbDok")
            lObjGlobalConfig.QrCodeOpis = lObjDataRow("QrCodeOpis")
            lObjGlobalConfig.DokCzPowZbDokTytul = lObjDataRow("DokCzPowZbDokTytul")
            lObjGlobalConfig.DokCzPowZbDokOpisKwotyRazemPokaz = lObjDataRow("DokCzPowZbDokOpisKwotyRazemPokaz")
            lObjGlobalConfig.DokCzPowZbDokOpisKwotyRazemUjemna = lObjDataRow("DokCzPowZbDokOpisKwotyRazemUjemna")
            lObjGlobalConfig.DokCzPowZbDokOpisKwotyRazemDodatnia = lObjDataRow("DokCzPowZbDokOpisKwotyRazemDodatnia")
            lObjGlobalConfig.GlosEmailDaty = lObjDataRow("GlosEmailDaty")
            lObjGlobalConfig.GlosEmailTekst = lObjDataRow("GlosEmailTekst")
            lObjGlobalConfig.Ksef = lObjDataRow("Ksef")
            ' The KSeF service is rebuilt from its separate name and URL columns instead of being
            ' copied as a single value.
            lObjGlobalConfig.KsefService = New CKsefService(lObjDataRow("KsefServiceName"), lObjDataRow("KsefServiceUrl"))
            lObjGlobalConfig.KsefApp = lObjDataRow("KsefApp")
            lObjGlobalConfig.KsefSend = lObjDataRow("KsefSend")
            lObjGlobalConfig.Zwolnienie = lObjDataRow("Zwolnienie")
            lObjGlobalConfig.ZwolnieniePrzepis = lObjDataRow("ZwolnieniePrzepis")

            lRet = lObjGlobalConfig.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CGlobalConfig", lObjDataRow("Id"), lObjGlobalConfig.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Recreates CZapisWzorcaPoza entries under their CWzorzecPoza parent. The parent's new id
    ''' comes from the mappings that ImportWzorcePoza records, so that importer has to run first.
    ''' </summary>
    Private Function ImportZapisyWzorcowPoza(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, _
                                             ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjZapisWzorcaPoza As CZapisWzorcaPoza
        Dim lObjOldNewItem As COldNewItem
        Dim lObjDataRow As DataRow

        For Each lObjDataRow In lObjDataTable.Rows
            lObjZapisWzorcaPoza = Nothing
            lObjZapisWzorcaPoza = New CZapisWzorcaPoza(lObjDstDb)

            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CWzorzecPoza", lObjDataRow("IdWzorca"))
            lObjZapisWzorcaPoza.Parent = New CWzorzecPoza(lObjDstDb)
            lObjZapisWzorcaPoza.Parent.Fill(lObjOldNewItem.NewId)
            lObjZapisWzorcaPoza.Sort = lObjDataRow("Sort")
            lObjZapisWzorcaPoza.NrKonta = lObjDataRow("NrKonta")
            lObjZapisWzorcaPoza.Wskaznik = lObjDataRow("Wskaznik")
            lObjZapisWzorcaPoza.Opis = lObjDataRow("Opis")

            lRet = lObjZapisWzorcaPoza.Save()

            ' Each saved entry is mapped under CZapisWzorcaPoza; a failed save ends the loop with
            ' that result.
            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CZapisWzorcaPoza", lObjDataRow("Id"), lObjZapisWzorcaPoza.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Creates CWzorzecPoza rows, which have no foreign keys, so this importer depends on no
    ''' earlier import. The old-to-new pairs it records are what ImportZapisyWzorcowPoza resolves
    ''' IdWzorca against.
    ''' </summary>
    Private Function ImportWzorcePoza(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, _
                                      ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjWzorzecPoza As CWzorzecPoza
        Dim lObjDataRow As DataRow

        For Each lObjDataRow In lObjDataTable.Rows
            lObjWzorzecPoza = Nothing
            lObjWzorzecPoza = New CWzorzecPoza(lObjDstDb)

            lObjWzorzecPoza.Nazwa = lObjDataRow("Nazwa")
            lObjWzorzecPoza.Opis = lObjDataRow("Opis")
            lObjWzorzecPoza.NazwaKwoty = lObjDataRow("NazwaKwoty")

            lRet = lObjWzorzecPoza.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CWzorzecPoza", lObjDataRow("Id"), lObjWzorzecPoza.Id)
            Else
                Exit For
            End If
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Recreates CZapisWzorcaKs entries under CPozycjaWzorcaKs parents, found by IdPozycjiWzorca
    ''' through the CPozycjaWzorcaKs mappings, which must already be recorded. Strona and Kwota are
    ''' copied unchanged.
    ''' </summary>
    Private Function ImportZapisyWzorcowKs(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, _
                                           ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjZapisWzorcaKs As CZapisWzorcaKs
        Dim lObjOldNewItem As COldNewItem
        Dim lObjDataRow As DataRow

        For Each lObjDataRow In lObjDataTable.Rows
            lObjZapisWzorcaKs = Nothing
            lObjZapisWzorcaKs = New CZapisWzorcaKs(lObjDstDb)

            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CPozycjaWzorcaKs", lObjDataRow("IdPozycjiWzorca"))
            lObjZapisWzorcaKs.Parent = New CPozycjaWzorcaKs(lObjDstDb)
            lObjZapisWzorcaKs.Parent.Fill(lObjOldNewItem.NewId)
            lObjZapisWzorcaKs.Sort = lObjDataRow("Sort")
            lObjZapisWzorcaKs.NrKonta = lObjDataRow("NrKonta")
            lObjZapisWzorcaKs.Wskaznik = lObjDataRow("Wskaznik")
            lObjZapisWzorcaKs.Strona = lObjDataRow("Strona")
            lObjZapisWzorcaKs.Kwota = lObjDataRow("Kwota")

            lRet = lObjZapisWzorcaKs.Save()

            ' The new entry is mapped under CZapisWzorcaKs. As in the other importers, rows saved
            ' before a failure stay as they are and the failing result is returned.
            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CZapisWzorcaKs", lObjDataRow("Id"), lObjZapisWzorcaKs.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function


#End Region

#Region "Public Functions"


#End Region

End Class
