' Copies rows from DataTables into business objects saved in lObjDstDb, and rebuilds
' opening-balance documents for off-book accounts. Each Import method works the same way. It
' creates one object per row and resolves each foreign key by looking up the old id in
' lObjOldNewAllItems, then filling a fresh object with the new id. It then saves the object and
' records the old-to-new id pair in the collection it was given. The lookups only succeed for
' entities whose mapping was registered earlier, so referenced tables must be imported before the
' rows that point to them. For each matching account, ImportBoEwPoza finds and deletes the
' existing opening documents through DokumentyBoKontaPoza, DokumentyOdsetkoweBoKontaPoza and
' UsunDokumentyBoPoza, then creates and posts new ones.
Partial Public Class CImportFromLastYear

    ''' <summary>
    ''' Copies each row into a new CWzorzecDokKsef; this type has no foreign keys, so no lookups are
    ''' needed. The first failed Save stops the loop and its CRet is returned, and rows saved before
    ''' it stay saved. An empty table returns the initial CRet untouched.
    ''' </summary>
    Private Function ImportWzorceDokKsef(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjWzorzecDokKsef As CWzorzecDokKsef = Nothing
        Dim lObjRow As DataRow
        For Each lObjRow In lObjDataTable.Rows
            lObjWzorzecDokKsef = Nothing
            lObjWzorzecDokKsef = New CWzorzecDokKsef(lObjDstDb)
            ' CInt and CStr throw on a DBNull value, so every column read this way must hold a
            ' value in each source row.
            lObjWzorzecDokKsef.Sort = CInt(lObjRow("Sort"))
            lObjWzorzecDokKsef.Nazwa = CStr(lObjRow("Nazwa"))
            lObjWzorzecDokKsef.Nip = CStr(lObjRow("Nip"))
            lObjWzorzecDokKsef.NrKonta2XX = CStr(lObjRow("NrKonta2XX"))
            lObjWzorzecDokKsef.NrKonta4XX = CStr(lObjRow("NrKonta4XX"))
            lORet = lObjWzorzecDokKsef.Save()
            If lORet.BResult Then
                ' Registers source Id to new Id under the class-name key so that later imports can
                ' translate references to this row.
                lObjOldNewItems.AddItem("CWzorzecDokKsef", CInt(lObjRow("Id")), lObjWzorzecDokKsef.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Every row looks up CBudynek, CTypRemontu and CPozycjaSlownika unconditionally, so all three
    ''' mappings must exist. The lookups read lObjOldNewAllItems, while the new mapping is added to
    ''' the lObjOldNewItems argument.
    ''' </summary>
    Private Function ImportRemonty(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjRemontBudynku As CRemontBudynku = Nothing
        Dim lObjRow As DataRow
        Dim lObjOldNewItem As COldNewItem
        For Each lObjRow In lObjDataTable.Rows
            lObjRemontBudynku = Nothing
            ' Translates the source building id into the destination id; the filled building
            ' becomes Parent before any other field is set.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CBudynek", CInt(lObjRow("IdBudynku")))
            Dim lObjBudynek As New CBudynek(lObjDstDb)
            lObjBudynek.Fill(lObjOldNewItem.NewId)
            lObjRemontBudynku = New CRemontBudynku(lObjDstDb)
            lObjRemontBudynku.Parent = lObjBudynek
            lObjRemontBudynku.DataOd = CDate(lObjRow("DataOd"))
            lObjRemontBudynku.DataDo = CDate(lObjRow("DataDo"))
            lObjRemontBudynku.Nazwa = CStr(lObjRow("Nazwa"))
            lObjRemontBudynku.Opis = CStr(lObjRow("Opis"))
            lObjRemontBudynku.Status = CInt(lObjRow("Status"))
            lObjRemontBudynku.WrPlan = CDec(lObjRow("WrPlan"))
            ' TypRemontu and Wykonawca are new objects filled by the mapped id, not objects taken
            ' over from the source.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTypRemontu", CInt(lObjRow("IdTypuRemontu")))
            lObjRemontBudynku.TypRemontu = New CTypRemontu(lObjDstDb)
            lObjRemontBudynku.TypRemontu.Fill(lObjOldNewItem.NewId)
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CPozycjaSlownika", CInt(lObjRow("IdWykonawcy")))
            lObjRemontBudynku.Wykonawca = New CPozycjaSlownika(lObjDstDb)
            lObjRemontBudynku.Wykonawca.Fill(lObjOldNewItem.NewId)
            lORet = lObjRemontBudynku.Save()
            If lORet.BResult Then
                lObjOldNewItems.AddItem("CRemontBudynku", CInt(lObjRow("Id")), lObjRemontBudynku.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Lokal, Budynek and Wprowadzil are optional: a DBNull key skips the lookup and leaves the
    ''' property as the constructor set it. TypUsterki and Wykonawca are always looked up, so their
    ''' mappings must exist.
    ''' </summary>
    Private Function ImportUsterki(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjUsterka As CUsterka = Nothing
        Dim lObjRow As DataRow
        Dim lObjOldNewItem As COldNewItem
        For Each lObjRow In lObjDataTable.Rows
            lObjUsterka = Nothing
            lObjUsterka = New CUsterka(lObjDstDb)
            If Not IsDBNull(lObjRow("IdLokalu")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CLokal", CInt(lObjRow("IdLokalu")))
                lObjUsterka.Lokal = New CLokal(lObjDstDb)
                lObjUsterka.Lokal.Fill(lObjOldNewItem.NewId)
            End If
            If Not IsDBNull(lObjRow("IdBudynku")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CBudynek", CInt(lObjRow("IdBudynku")))
                lObjUsterka.Budynek = New CBudynek(lObjDstDb)
                lObjUsterka.Budynek.Fill(lObjOldNewItem.NewId)
            End If
            ' Both dates are converted with CDate without a null check, so DataUsun and DataZgl
            ' must hold values in every row.
            lObjUsterka.DataUsun = CDate(lObjRow("DataUsun"))
            lObjUsterka.DataZgl = CDate(lObjRow("DataZgl"))
            lObjUsterka.IloscGodzin = CDec(lObjRow("IloscGodzin"))
            lObjUsterka.Status = CInt(lObjRow("Status"))
            lObjUsterka.OpisUsun = CStr(lObjRow("OpisUsun"))
            lObjUsterka.OpisZgl = CStr(lObjRow("OpisZgl"))
            lObjUsterka.OsobaZgl = CStr(lObjRow("OsobaZgl"))
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTypUsterki", CInt(lObjRow("IdTypuUsterki")))
            lObjUsterka.TypUsterki = New CTypUsterki(lObjDstDb)
            lObjUsterka.TypUsterki.Fill(lObjOldNewItem.NewId)
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CPozycjaSlownika", CInt(lObjRow("IdWykonawcy")))
            lObjUsterka.Wykonawca = New CPozycjaSlownika(lObjDstDb)
            lObjUsterka.Wykonawca.Fill(lObjOldNewItem.NewId)
            If Not IsDBNull(lObjRow("IdWprowadzil")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CUser", CInt(lObjRow("IdWprowadzil")))
                lObjUsterka.Wprowadzil = New CUser(lObjDstDb)
                lObjUsterka.Wprowadzil.Fill(lObjOldNewItem.NewId)
            End If
            lORet = lObjUsterka.Save()
            If lORet.BResult Then
                lObjOldNewItems.AddItem("CUsterka", CInt(lObjRow("Id")), lObjUsterka.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' A null Budynek, Nieruchomosc or Osiedle key explicitly sets that property to Nothing, so an
    ''' installation may carry any combination of the three, including none. TypInstalacji is always
    ''' required.
    ''' </summary>
    Private Function ImportInstalacje(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjInstalacja As CInstalacja = Nothing
        Dim lObjRow As DataRow
        Dim lObjOldNewItem As COldNewItem
        For Each lObjRow In lObjDataTable.Rows
            lObjInstalacja = Nothing
            lObjInstalacja = New CInstalacja(lObjDstDb)
            lObjInstalacja.Nazwa = CStr(lObjRow("Nazwa"))
            lObjInstalacja.Opis = CStr(lObjRow("Opis"))
            If Not IsDBNull(lObjRow("IdBudynku")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CBudynek", CInt(lObjRow("IdBudynku")))
                lObjInstalacja.Budynek = New CBudynek(lObjDstDb)
                lObjInstalacja.Budynek.Fill(lObjOldNewItem.NewId)
            Else
                lObjInstalacja.Budynek = Nothing
            End If
            lObjInstalacja.DataOddania = CDate(lObjRow("DataOddania"))
            lObjInstalacja.DataPrzegladu = CDate(lObjRow("DataPrzegladu"))
            If Not IsDBNull(lObjRow("IdNieruchomosci")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CNieruchomosc", CInt(lObjRow("IdNieruchomosci")))
                lObjInstalacja.Nieruchomosc = New CNieruchomosc(lObjDstDb)
                lObjInstalacja.Nieruchomosc.Fill(lObjOldNewItem.NewId)
            Else
                lObjInstalacja.Nieruchomosc = Nothing
            End If
            lObjInstalacja.NrInstalacji = CStr(lObjRow("NrInstalacji"))
            If Not IsDBNull(lObjRow("IdOsiedla")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("COsiedle", CInt(lObjRow("IdOsiedla")))
                lObjInstalacja.Osiedle = New COsiedle(lObjDstDb)
                lObjInstalacja.Osiedle.Fill(lObjOldNewItem.NewId)
            Else
                lObjInstalacja.Osiedle = Nothing
            End If
            lObjInstalacja.Status = CInt(lObjRow("Status"))
            ' The type lookup is unconditional, so CTypInstalacji mappings must already be
            ' registered before this runs.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTypInstalacji", CInt(lObjRow("IdTypuInstalacji")))
            lObjInstalacja.TypInstalacji = New CTypInstalacji(lObjDstDb)
            lObjInstalacja.TypInstalacji.Fill(lObjOldNewItem.NewId)
            lORet = lObjInstalacja.Save()
            If lORet.BResult Then
                lObjOldNewItems.AddItem("CInstalacja", CInt(lObjRow("Id")), lObjInstalacja.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Copies Nazwa, Opis and Sort and registers the mapping under CTypRemontu, which is the key
    ''' ImportRemonty looks up for IdTypuRemontu.
    ''' </summary>
    Private Function ImportTypyRemontow(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjTypRemontu As CTypRemontu = Nothing
        Dim lObjRow As DataRow
        For Each lObjRow In lObjDataTable.Rows
            lObjTypRemontu = Nothing
            lObjTypRemontu = New CTypRemontu(lObjDstDb)
            lObjTypRemontu.Nazwa = CStr(lObjRow("Nazwa"))
            lObjTypRemontu.Opis = CStr(lObjRow("Opis"))
            lObjTypRemontu.Sort = CInt(lObjRow("Sort"))
            lORet = lObjTypRemontu.Save()
            If lORet.BResult Then
                lObjOldNewItems.AddItem("CTypRemontu", CInt(lObjRow("Id")), lObjTypRemontu.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Same shape as ImportTypyRemontow; the CTypUsterki key it registers is what ImportUsterki
    ''' resolves IdTypuUsterki against.
    ''' </summary>
    Private Function ImportTypyUsterek(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjTypUsterki As CTypUsterki = Nothing
        Dim lObjRow As DataRow
        For Each lObjRow In lObjDataTable.Rows
            lObjTypUsterki = Nothing
            lObjTypUsterki = New CTypUsterki(lObjDstDb)
            lObjTypUsterki.Nazwa = CStr(lObjRow("Nazwa"))
            lObjTypUsterki.Opis = CStr(lObjRow("Opis"))
            lObjTypUsterki.Sort = CInt(lObjRow("Sort"))
            lORet = lObjTypUsterki.Save()
            If lORet.BResult Then
                lObjOldNewItems.AddItem("CTypUsterki", CInt(lObjRow("Id")), lObjTypUsterki.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Same shape again; its CTypInstalacji entries feed the unconditional type lookup in
    ''' ImportInstalacji.
    ''' </summary>
    Private Function ImportTypyInstalacji(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjTypInstalacji As CTypInstalacji = Nothing
        Dim lObjRow As DataRow
        For Each lObjRow In lObjDataTable.Rows
            lObjTypInstalacji = Nothing
            lObjTypInstalacji = New CTypInstalacji(lObjDstDb)
            lObjTypInstalacji.Nazwa = CStr(lObjRow("Nazwa"))
            lObjTypInstalacji.Opis = CStr(lObjRow("Opis"))
            lObjTypInstalacji.Sort = CInt(lObjRow("Sort"))
            lORet = lObjTypInstalacji.Save()
            If lORet.BResult Then
                lObjOldNewItems.AddItem("CTypInstalacji", CInt(lObjRow("Id")), lObjTypInstalacji.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Reuses one filled CTypDokumentuKasowego across rows. The lookup and Fill run only when the
    ''' row's IdTypuDokumentuKasowego differs from the OldId of the last looked-up item. Example:
    ''' consecutive rows with type ids 5, 5, 7 reuse the object on the second row and reload it on
    ''' the third.
    ''' </summary>
    Private Function ImportWzorceDokumentowKasowych(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjWzorzecDokumentuKasowego As CWzorzecDokumentuKasowego
        Dim lObjRow As DataRow
        Dim lObjTypDokumentuKasowego As New CTypDokumentuKasowego(lObjDstDb)
        Dim lObjOldItem As New COldNewItem()
        For Each lObjRow In lObjDataTable.Rows
            lObjWzorzecDokumentuKasowego = Nothing
            If lObjOldItem.OldId <> lObjRow("IdTypuDokumentuKasowego") Then
                lObjOldItem = lObjOldNewAllItems.GetItemByOldId("CTypDokumentuKasowego", CInt(lObjRow("IdTypuDokumentuKasowego")))
                lObjTypDokumentuKasowego = New CTypDokumentuKasowego(lObjDstDb)
                lObjTypDokumentuKasowego.Fill(lObjOldItem.NewId)
            End If
            ' The template is constructed from its type object rather than from lObjDstDb, so
            ' consecutive rows of one type share the same type instance.
            lObjWzorzecDokumentuKasowego = New CWzorzecDokumentuKasowego(lObjTypDokumentuKasowego)

            lObjWzorzecDokumentuKasowego.Nazwa = CStr(lObjRow("Nazwa"))
            lObjWzorzecDokumentuKasowego.Opis = CStr(lObjRow("Opis"))
            lObjWzorzecDokumentuKasowego.Sort = CInt(lObjRow("Sort"))
            lObjWzorzecDokumentuKasowego.Tresc = CStr(lObjRow("Tresc"))
            lObjWzorzecDokumentuKasowego.NrKontaOd = CStr(lObjRow("NrKontaOd"))
            lObjWzorzecDokumentuKasowego.NrKontaDo = CStr(lObjRow("NrKontaDo"))
            lORet = lObjWzorzecDokumentuKasowego.Save()
            If lORet.BResult Then
                lObjOldNewItems.AddItem("CWzorzecDokumentuKasowego", CInt(lObjRow("Id")), lObjWzorzecDokumentuKasowego.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Registers each type under CTypDokumentuKasowego, the key ImportWzorceDokumentowKasowych
    ''' later resolves.
    ''' </summary>
    Private Function ImportTypyDokumentowKasowych(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjTypDokumentuKasowego As CTypDokumentuKasowego
        Dim lObjRow As DataRow
        For Each lObjRow In lObjDataTable.Rows
            lObjTypDokumentuKasowego = Nothing
            lObjTypDokumentuKasowego = New CTypDokumentuKasowego(lObjDstDb)
            lObjTypDokumentuKasowego.Nazwa = CStr(lObjRow("Nazwa"))
            lObjTypDokumentuKasowego.Opis = CStr(lObjRow("Opis"))
            lObjTypDokumentuKasowego.Symbol = CStr(lObjRow("Symbol"))
            lObjTypDokumentuKasowego.Sort = CInt(lObjRow("Sort"))
            ' IdTypuKpw is stored as its raw integer and is not translated through the old/new
            ' mapping, unlike the other id columns.
            lObjTypDokumentuKasowego.TypKpw = CInt(lObjRow("IdTypuKpw"))
            lORet = lObjTypDokumentuKasowego.Save()
            If lORet.BResult Then
                lObjOldNewItems.AddItem("CTypDokumentuKasowego", CInt(lObjRow("Id")), lObjTypDokumentuKasowego.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Each CKasa requires mappings for CRejestrDokumentow, taken from IdRejestruDokumentow, and
    ''' for CUser, taken from UserId; neither column is null-checked.
    ''' </summary>
    Private Function ImportKasy(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lORet As New CRet
        Dim lObjKasa As CKasa
        Dim lObjRow As DataRow
        Dim lObjOldNewItem As COldNewItem
        For Each lObjRow In lObjDataTable.Rows
            lObjKasa = Nothing

            lObjKasa = New CKasa(lObjDstDb)
            lObjKasa.Nazwa = CStr(lObjRow("Nazwa"))
            lObjKasa.Opis = CStr(lObjRow("Opis"))
            lObjKasa.NrKonta = CStr(lObjRow("NrKonta"))
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRejestrDokumentow", CInt(lObjRow("IdRejestruDokumentow")))
            lObjKasa.RejestrDokumentow = New CRejestrDokumentow(lObjDstDb)
            lObjKasa.RejestrDokumentow.Fill(lObjOldNewItem.NewId)
            lObjKasa.Symbol = CStr(lObjRow("Symbol"))
            lObjKasa.Sort = CInt(lObjRow("Sort"))
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CUser", CInt(lObjRow("UserId")))
            lObjKasa.User = New CUser(lObjDstDb)
            lObjKasa.User.Fill(lObjOldNewItem.NewId)
            lORet = lObjKasa.Save()

            If lORet.BResult Then
                lObjOldNewItems.AddItem("CKasa", CInt(lObjRow("Id")), lObjKasa.Id)
            Else
                Exit For
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Processes only accounts whose Rozrachunkowe flag equals lBRozrachunkowe. Per-account
    ''' failures go to lObjProblems as Info items and the loop carries on.
    ''' </summary>
    Private Function ImportBoEwPoza(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjProblems As Collection, ByVal lBRozrachunkowe As Boolean) As CRet
        Dim lORet As New CRet
        Dim lObjDataTable As DataTable
        Dim lObjRow As DataRow
        Dim lObjKonto As CKontoPozaksiegowe
        Dim lCurKwota As Decimal = 0
        Dim lObjOkres As COkres
        Dim lObjRet As New CRet
        Dim lObjDokumentyBoKsiegi As Collection
        Dim lObjDokumentyOdsetkoweBo As Collection
        Dim lObjDokumentBo As CDokumentPozaksiegowy
        Dim lObjDokumentOdsetkowyBo As CDokumentOdsetkowyPoza
        Dim lCurKwotaOdsetki As Decimal
        Dim lCurIlKont As Integer = 0
        Dim lCurPozycja As Integer = 0
        Dim lObjTypyDokumentowPozaksiegowych As CTypyDokumentowPozaksiegowych
        Dim lObjOkresy As COkresy
        ' Progress is reported as a value from 0 to 100 with a message, first for setup and then
        ' once per account.
        RaiseEvent Status(0, "Aktualizacja bilansu otwarcia ...")
        lObjTypyDokumentowPozaksiegowych = New CTypyDokumentowPozaksiegowych(lObjDstDb)
        lObjTypyDokumentowPozaksiegowych.FillCollection(True)
        lObjOkresy = New COkresy(lObjDstDb)
        lObjOkresy.FillCollection(True)
        ' ItemBo supplies the period in which opening documents are searched, deleted and created.
        lObjOkres = lObjOkresy.ItemBo
        RaiseEvent Status(1, "Przygotowywanie danych ...")
        ' Accounts are read from the destination database; lObjSrcDb is used only for balances,
        ' interest and settlement documents.
        lObjDataTable = lObjDstDb.GetDataTableBySql("SELECT  * FROM V_KONTA_POZA_ALL ORDER BY V_KONTA_POZA_ALL.NrKontaValue")
        lCurIlKont = lObjDataTable.Rows.Count
        For Each lObjRow In lObjDataTable.Rows
            lCurPozycja = lCurPozycja + 1
            lObjRet = New CRet
            ' A null IdPozycjiSlownika is passed as 0, so a plain account and an account with a
            ' dictionary item each yield one CKontoPozaksiegowe.
            If IsDBNull(lObjRow("IdPozycjiSlownika")) Then
                lObjKonto = New CKontoPozaksiegowe(lObjDstDb)
                lObjKonto.FillIdKontaIdPozycjiSlownika(CInt(lObjRow("Id")), 0)
            Else
                lObjKonto = New CKontoPozaksiegowe(lObjDstDb)
                lObjKonto.FillIdKontaIdPozycjiSlownika(CInt(lObjRow("Id")), CInt(lObjRow("IdPozycjiSlownika")))
            End If
            ' Example: account 3 of 12 gives 3 / 12 * 100 = 25, and CShort rounds the double. With
            ' zero rows the loop never runs, so the division never sees a zero count.
            RaiseEvent Status(CShort(CDbl(lCurPozycja) / CDbl(lCurIlKont) * 100), "Konto: " & lObjKonto.NrKonta)
            ' Skips accounts that were not found (Id not above 0) and accounts that are not
            ' Analityczne. The Rozrachunkowe comparison lets one call handle just one of the two
            ' account kinds.
            If (lObjKonto.Id > 0) And (lObjKonto.Analityczne) And (lBRozrachunkowe = lObjKonto.Rozrachunkowe) Then
                lObjDokumentyBoKsiegi = DokumentyBoKontaPoza(lObjDstDb, lObjKonto, lObjOkres)
                lObjDokumentyOdsetkoweBo = DokumentyOdsetkoweBoKontaPoza(lObjDstDb, lObjKonto, lObjOkres)
                ' Existing opening documents are removed first. If deletion fails, nothing new is
                ' created for that account and a problem entry is recorded instead.
                lObjRet = UsunDokumentyBoPoza(lObjDstDb, lObjDokumentyBoKsiegi, lObjDokumentyOdsetkoweBo)
                If lObjRet.BResult Then
                    ' Fresh collections replace the deleted documents, so KsiegujDokumentyBoPoza
                    ' receives only newly created ones.
                    lObjDokumentyBoKsiegi = New Collection
                    lObjDokumentyOdsetkoweBo = New Collection
                    If lObjKonto.Rozrachunkowe Then
                        ' For settlement accounts, an interest document is added only when the
                        ' interest amount is above zero. The regular opening documents come from
                        ' CreateDokumentyBoKontaPozaRozr.
                        lCurKwotaOdsetki = GetKwotaOdsetekKontaPoza(lObjDstDb, lObjSrcDb, lObjKonto)
                        If lCurKwotaOdsetki > 0 Then
                            lObjDokumentOdsetkowyBo = Nothing
                            lObjDokumentOdsetkowyBo = CreateDokOdsBoKontaPoza(lObjDstDb, lObjKonto, lObjOkres, lCurKwotaOdsetki)
                            lObjDokumentyOdsetkoweBo.Add(lObjDokumentOdsetkowyBo)
                        End If
                        lObjDokumentyBoKsiegi = CreateDokumentyBoKontaPozaRozr(lObjDstDb, lObjSrcDb, lObjKonto, lObjOkres)
                    Else
                        ' Other accounts get at most one document, holding the source balance and
                        ' dated at the period's MinDate; a zero balance or a Nothing result adds
                        ' nothing.
                        lCurKwota = 0
                        lCurKwota = GetSaldoKontaPoza(lObjSrcDb, lObjKonto)
                        If lCurKwota <> 0 Then
                            lObjDokumentBo = CreateDokBoKontaPoza(lObjDstDb, lObjKonto, lObjOkres, "BO " & CStr(lObjOkres.Rok), lObjOkres.MinDate, lCurKwota)
                            If Not IsNothing(lObjDokumentBo) Then
                                lObjDokumentyBoKsiegi.Add(lObjDokumentBo)
                            End If
                        End If
                    End If
                    ' lORet is overwritten for each processed account, so the returned CRet
                    ' reflects only the last posting. If no account qualifies, the initial CRet is
                    ' returned.
                    lORet = KsiegujDokumentyBoPoza(lObjDstDb, lObjDokumentyBoKsiegi, lObjDokumentyOdsetkoweBo)
                    If Not lORet.BResult Then
                        lObjProblems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Nie można wprowadzić bilansu otwarcia konta: " & lObjKonto.NrKonta))
                    End If
                Else
                    lObjProblems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Nie można usunąć istniejącego bilansu otwarcia konta: " & lObjKonto.NrKonta))
                End If
            End If
        Next
        Return lORet
    End Function
    ''' <summary>
    ''' Lists the distinct documents with entries on the account in the period, because GROUP BY
    ''' IdDokumentu collapses several entries of one document to one id. The account value has its
    ''' single quotes doubled, so A'B is embedded as 'A''B'. Ids whose Fill leaves Id at 0 or below
    ''' are dropped.
    ''' </summary>
    Private Function DokumentyBoKontaPoza(ByVal lObjDstDb As CDb, ByVal lObjKonto As CKontoPozaksiegowe, ByVal lObjOkres As COkres) As Collection
        Dim lCol As New Collection
        Dim lobjSqlCommand As New CSqlCommand
        lobjSqlCommand.Command = "SELECT IdDokumentu AS Id "
        lobjSqlCommand.From = " FROM V_DOKUMENTY_POZAKSIEGOWE_ZAPISY "
        lobjSqlCommand.GroupBy = "GROUP BY IdDokumentu "
        lobjSqlCommand.OrderBy = "ORDER BY IdDokumentu"
        lobjSqlCommand.WhereItems.Add("NrKontaValue = '" & Replace(lObjKonto.NrKontaValue, "'", "''") & "'")
        ' Matches the period by RokMiesiac, whereas DokumentyOdsetkoweBoKontaPoza matches by the
        ' period Id.
        lobjSqlCommand.WhereItems.Add("RokMiesiac = " & CStr(lObjOkres.RokMiesiac))
        Dim lObjDataTable As DataTable = lObjDstDb.GetDataTable(lobjSqlCommand)
        Dim lObjDataRow As DataRow
        Dim lObjDokumentPozaksiegowy As CDokumentPozaksiegowy
        For Each lObjDataRow In lObjDataTable.Rows
            lObjDokumentPozaksiegowy = Nothing
            lObjDokumentPozaksiegowy = New CDokumentPozaksiegowy(lObjDstDb)
            lObjDokumentPozaksiegowy.Fill(CInt(lObjDataRow("Id")))
            If lObjDokumentPozaksiegowy.Id > 0 Then
                lCol.Add(lObjDokumentPozaksiegowy)
            End If
        Next
        Return lCol
    End Function
    ''' <summary>
    ''' Interest documents are read straight from tbDokumentyOdsetkowePoza by account Id and period
    ''' Id. Only an account that is SlownikowePozycja is narrowed to its dictionary item; otherwise
    ''' every interest document of the account in that period is returned.
    ''' </summary>
    Private Function DokumentyOdsetkoweBoKontaPoza(ByVal lObjDstDb As CDb, ByVal lObjKonto As CKontoPozaksiegowe, ByVal lObjOkres As COkres) As Collection
        Dim lCol As New Collection
        Dim lobjSqlCommand As New CSqlCommand
        lobjSqlCommand.Command = "SELECT Id "
        lobjSqlCommand.From = " FROM tbDokumentyOdsetkowePoza "
        If lObjKonto.SlownikowePozycja Then
            lobjSqlCommand.WhereItems.Add("IdKonta = " & CStr(lObjKonto.Id) & "")
            lobjSqlCommand.WhereItems.Add("IdPozycjiSlownika = " & CStr(lObjKonto.PozycjaSlownika.Id) & "")
        Else
            lobjSqlCommand.WhereItems.Add("IdKonta = " & CStr(lObjKonto.Id) & "")
        End If

        lobjSqlCommand.WhereItems.Add("IdOkresu = " & CStr(lObjOkres.Id))
        Dim lObjDataTable As DataTable = lObjDstDb.GetDataTable(lobjSqlCommand)
        Dim lObjDataRow As DataRow
        Dim lObjDokumentPozaksiegowy As CDokumentOdsetkowyPoza
        For Each lObjDataRow In lObjDataTable.Rows
            lObjDokumentPozaksiegowy = Nothing
            lObjDokumentPozaksiegowy = New CDokumentOdsetkowyPoza(lObjDstDb)
            lObjDokumentPozaksiegowy.Fill(CInt(lObjDataRow("Id")))
            ' Keeps only documents whose Fill produced an Id above 0, the same filter as
            ' DokumentyBoKontaPoza.
            If lObjDokumentPozaksiegowy.Id > 0 Then
                lCol.Add(lObjDokumentPozaksiegowy)
            End If
        Next
        Return lCol
    End Function
    ''' <summary>
    ''' Deletes inside one transaction, interest documents first and then regular ones. After the
    ''' first failed Delete the remaining items are skipped, the transaction is rolled back and the
    ''' failing CRet is returned. When both collections are empty, no transaction is opened and the
    ''' initial CRet is returned.
    ''' </summary>
    Private Function UsunDokumentyBoPoza(ByVal lObjDstDb As CDb, ByVal lObjDokumentyPozaksiegowe As Collection, ByVal lObjDokumentyOdsetkowe As Collection) As CRet
        Dim lObjRet As New CRet
        Dim lObjDokumentPozaksiegowy As CDokumentPozaksiegowy
        Dim lObjDokumentOdsetkowy As CDokumentOdsetkowyPoza
        If (lObjDokumentyPozaksiegowe.Count > 0) Or (lObjDokumentyOdsetkowe.Count > 0) Then
            lObjDstDb.BeginTransaction()
            If lObjRet.BResult Then
                ' The loop keeps iterating after a failure, but the inner check skips every
                ' further Delete.
                For Each lObjDokumentOdsetkowy In lObjDokumentyOdsetkowe
                    If lObjRet.BResult Then
                        lObjRet = lObjDokumentOdsetkowy.Delete()
                    End If
                Next
            End If
            If lObjRet.BResult Then
                For Each lObjDokumentPozaksiegowy In lObjDokumentyPozaksiegowe
                    If lObjRet.BResult Then
                        lObjRet = lObjDokumentPozaksiegowy.Delete()
                    End If
                Next
            End If
            ' Commit happens only if every Delete in both collections succeeded; otherwise all
            ' deletions made in this call are rolled back together.
            If lObjRet.BResult Then
                lObjDstDb.CommitTrans()
            Else
                lObjDstDb.RollbackTrans()
            End If
        End If
        Return lObjRet
    End Function
End Class
