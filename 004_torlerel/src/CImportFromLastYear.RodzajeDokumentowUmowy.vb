' Copies last year's dictionary, register, contract and report records into a destination
' database, one DataTable row at a time, by building a new business object per row and saving it.
' Foreign keys in a row are old identifiers. Each one is translated with
' lObjOldNewAllItems.GetItemByOldId(className, oldId).NewId, and the referenced object is then
' loaded from the destination with Fill, so the referenced types must already be imported and
' mapped. After a successful Save, most functions record the old Id and new Id pair in the passed
' lObjOldNewItems under the class name, which later imports can look up. Each function stops at
' the first failed Save and returns that CRet, and rows saved before it stay saved.
Option Strict Off
Option Explicit On

Imports SP.DatabaseAccessLayer

Partial Public Class CImportFromLastYear

#Region "Private Functions"

    ''' <summary>
    ''' Creates one sales document type per row. RejestrVat, RejestrDokumentow and TypVat are
    ''' optional and set to Nothing when their source column is DBNull. RodzajDokumentuMagazynowego
    ''' and SposobZaplaty are always looked up, so every row's ids for those two types need mappings
    ''' before this runs. With Option Strict Off, each lObj.Item value is converted implicitly to
    ''' the property's type at run time.
    ''' </summary>
    Private Function ImportRodzajeDokumentowSprzedazy(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                                             , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        ' Returned unchanged when the table has no rows; otherwise it holds the result of the last
        ' Save attempted.
        Dim lRet As New CRet

        Dim lObjRodzajDok As CRodzajDokumentuSprzedazy
        Dim lObj As DataRow
        Dim lObjOldNewItem As New COldNewItem
        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjRodzajDok = Nothing
            lObjRodzajDok = New CRodzajDokumentuSprzedazy(lObjDstDb)
            ' Marks objects created by this import; several functions below use the same literal,
            ' and some set no Tag at all.
            lObjRodzajDok.Tag = "IMPORT_FROM_LAST_YEAR"
            'importujemy wartosci
            lObjRodzajDok.Nazwa = lObj.Item("Nazwa")
            lObjRodzajDok.DniTerminuPlatnosci = lObj.Item("DniTerminuPlatnosci")
            lObjRodzajDok.NrKontaBrutto = lObj.Item("NrKontaBrutto")
            lObjRodzajDok.NrKontaNetto = lObj.Item("NrKontaNetto")
            lObjRodzajDok.NrKontaVat = lObj.Item("NrKontaVat")
            ' Copied straight from the IdTypu column with no mapping lookup, unlike the other Id
            ' columns.
            lObjRodzajDok.Typ = lObj.Item("IdTypu")
            If Not IsDBNull(lObj.Item("IdRejestruVat")) Then
                ' Old key to new object: the mapping is found by class name plus the source id,
                ' and its NewId is passed to Fill so the property points at the destination
                ' record.
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRejestrVat", lObj.Item("IdRejestruVat"))
                lObjRodzajDok.RejestrVat = New CRejestrVat(lObjDstDb)
                lObjRodzajDok.RejestrVat.Fill(lObjOldNewItem.NewId)
            Else
                lObjRodzajDok.RejestrVat = Nothing
            End If
            ' This reference has no DBNull check, so a row without a warehouse document type, or
            ' without a mapping for it, cannot go through this path.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRodzajDokumentuMagazynowego", lObj.Item("IdRodzajuDokumentuMagazynowego"))
            lObjRodzajDok.RodzajDokumentuMagazynowego = New CRodzajDokumentuMagazynowego(lObjDstDb)
            lObjRodzajDok.RodzajDokumentuMagazynowego.Fill(lObjOldNewItem.NewId)
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CSposobZaplaty", lObj.Item("IdSposobuZaplaty"))
            lObjRodzajDok.SposobZaplaty = New CSposobZaplaty(lObjDstDb)
            lObjRodzajDok.SposobZaplaty.Fill(lObjOldNewItem.NewId)
            lObjRodzajDok.VatTerminPlatnosci = lObj.Item("VatTerminPlatnosci")
            lObjRodzajDok.Opis = lObj.Item("Opis")
            If Not IsDBNull(lObj.Item("IdRejestruDokumentow")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRejestrDokumentow", lObj.Item("IdRejestruDokumentow"))
                lObjRodzajDok.RejestrDokumentow = New CRejestrDokumentow(lObjDstDb)
                lObjRodzajDok.RejestrDokumentow.Fill(lObjOldNewItem.NewId)
            Else
                lObjRodzajDok.RejestrDokumentow = Nothing
            End If

            lObjRodzajDok.Sort = lObj.Item("Sort")
            lObjRodzajDok.Symbol = lObj.Item("Symbol")
            lObjRodzajDok.UniId = lObj.Item("UniId")
            lObjRodzajDok.VatOd = lObj.Item("VatOd")
            If Not IsDBNull(lObj.Item("IdTypuVat")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTypVat", lObj.Item("IdTypuVat"))
                lObjRodzajDok.TypVat = New CTypVat(lObjDstDb)
                lObjRodzajDok.TypVat.Fill(lObjOldNewItem.NewId)
            Else
                lObjRodzajDok.TypVat = Nothing
            End If
            lObjRodzajDok.VatOkres = lObj.Item("VatOkres")
            lObjRodzajDok.JPK_TypDokumentu = lObj.Item("JPK_TypDokumentu")
            lObjRodzajDok.ZnacznikKsef = lObj.Item("ZnacznikKsef")
            lObjRodzajDok.Ksef = lObj.Item("Ksef")
            ' The Id read after a successful Save is the one recorded as the new side of the
            ' old/new pair.
            lRet = lObjRodzajDok.Save()
            If lRet.BResult Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CRodzajDokumentuSprzedazy", lObj.Item("Id"), lObjRodzajDok.Id)
            Else
                ' Ends the whole import at the first failure: later rows are not tried, earlier
                ' ones remain saved, and the caller gets the failing CRet.
                Exit For
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Creates warehouse document types. Only RejestrDokumentow is remapped, and only when not
    ''' DBNull. Pairs are recorded under "CRodzajDokumentuMagazynowego", the key that
    ''' ImportRodzajeDokumentowSprzedazy looks up, so this import has to precede that one.
    ''' </summary>
    Private Function ImportRodzajeDokumentowMagazynowych(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                                             , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjRodzajDok As CRodzajDokumentuMagazynowego
        Dim lObj As DataRow
        Dim lObjOldNewItem As New COldNewItem
        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjRodzajDok = Nothing
            lObjRodzajDok = New CRodzajDokumentuMagazynowego(lObjDstDb)
            lObjRodzajDok.Tag = "IMPORT_FROM_LAST_YEAR"
            'importujemy wartosci
            lObjRodzajDok.Nazwa = lObj.Item("Nazwa")
            lObjRodzajDok.NrKontaMatTow = lObj.Item("NrKontaMatTow")
            lObjRodzajDok.NrKontaPrzeciw = lObj.Item("NrKontaPrzeciw")
            lObjRodzajDok.Opis = lObj.Item("Opis")
            If Not IsDBNull(lObj.Item("IdRejestruDokumentow")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRejestrDokumentow", lObj.Item("IdRejestruDokumentow"))
                lObjRodzajDok.RejestrDokumentow = New CRejestrDokumentow(lObjDstDb)
                lObjRodzajDok.RejestrDokumentow.Fill(lObjOldNewItem.NewId)
            Else
                lObjRodzajDok.RejestrDokumentow = Nothing
            End If

            ' These kind and account-kind values are copied as stored, without translation.
            lObjRodzajDok.RodzajDok = lObj.Item("RodzajDok")
            lObjRodzajDok.RodzajKontaMatTow = lObj.Item("RodzajKontaMatTow")
            lObjRodzajDok.RodzajKontaPrzeciw = lObj.Item("RodzajKontaPrzeciw")
            lObjRodzajDok.Sort = lObj.Item("Sort")
            lObjRodzajDok.Symbol = lObj.Item("Symbol")
            lObjRodzajDok.UniId = lObj.Item("UniId")
            lObjRodzajDok.VatOd = lObj.Item("VatOd")
            ' Same stop-on-failure pattern as the sales document types: record the pair on
            ' success, otherwise leave the loop.
            lRet = lObjRodzajDok.Save()
            If lRet.BResult Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CRodzajDokumentuMagazynowego", lObj.Item("Id"), lObjRodzajDok.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function


    ''' <summary>
    ''' Copies registers with no references to other objects, so it needs no prior mappings; pairs
    ''' go under "CRejestrSpraw".
    ''' </summary>
    Private Function ImportRejestrySpraw(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                             , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjRejestrSpraw As CRejestrSpraw = Nothing
        Dim lObj As DataRow
        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjRejestrSpraw = Nothing
            lObjRejestrSpraw = New CRejestrSpraw(lObjDstDb)
            lObjRejestrSpraw.Tag = "IMPORT_FROM_LAST_YEAR"
            'importujemy wartosci
            lObjRejestrSpraw.Typ = lObj.Item("Typ")
            lObjRejestrSpraw.AutoNumer = lObj.Item("AutoNumer")
            lObjRejestrSpraw.KatalogPlikow = lObj.Item("KatalogPlikow")
            lObjRejestrSpraw.Nazwa = lObj.Item("Nazwa")
            lObjRejestrSpraw.Opis = lObj.Item("Opis")
            lObjRejestrSpraw.Symbol = lObj.Item("Symbol")
            lObjRejestrSpraw.UniId = lObj.Item("UniId")
            ' A failed Save here leaves the loop with that CRet, as in the other imports.
            lRet = lObjRejestrSpraw.Save
            If lRet.bResult = True Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CRejestrSpraw", lObj.Item("Id"), lObjRejestrSpraw.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Creates contract documents, each attached to its contract through Parent. The parent is
    ''' resolved through the "CUmowa" mapping, the key ImportUmowy records, so contracts must be
    ''' imported before their documents.
    ''' </summary>
    Private Function ImportDokumentyUmow(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                             , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjDokumentUmowy As CDokumentUmowy
        Dim lObj As DataRow
        Dim lObjOldNewItem As New COldNewItem

        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjDokumentUmowy = Nothing
            lObjDokumentUmowy = New CDokumentUmowy(lObjDstDb)
            lObjDokumentUmowy.Tag = "IMPORT_FROM_LAST_YEAR"
            'importujemy wartosci
            lObjDokumentUmowy.Nazwa = lObj.Item("Nazwa")
            lObjDokumentUmowy.NazwaPliku = lObj.Item("NazwaPliku")
            lObjDokumentUmowy.Opis = lObj.Item("Opis")
            lObjDokumentUmowy.UniId = lObj.Item("UniId")

            ' IdUmowy is not checked for DBNull, so each row is expected to reference a contract
            ' that has a mapping.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CUmowa", lObj.Item("IdUmowy"))
            lObjDokumentUmowy.Parent = New CUmowa(lObjDstDb)
            lObjDokumentUmowy.Parent.Fill(lObjOldNewItem.NewId)

            lRet = lObjDokumentUmowy.Save
            If lRet.bResult = True Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CDokumentUmowy", lObj.Item("Id"), lObjDokumentUmowy.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Creates contracts. Each row needs mappings for its counterparty, held as CPozycjaSlownika,
    ''' and for its register under "CRejestrUmow", which ImportRejestryUmow records, so registers
    ''' come first.
    ''' </summary>
    Private Function ImportUmowy(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                             , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjUmowa As CUmowa

        Dim lObj As DataRow
        Dim lObjOldNewItem As New COldNewItem

        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjUmowa = Nothing
            lObjUmowa = New CUmowa(lObjDstDb)
            lObjUmowa.Tag = "IMPORT_FROM_LAST_YEAR"
            'importujemy wartosci
            lObjUmowa.Data = lObj.Item("Data")
            lObjUmowa.DataUmowy = lObj.Item("DataUmowy")

            ' The counterparty id is translated through the CPozycjaSlownika mapping rather than a
            ' contractor-specific key.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CPozycjaSlownika", lObj.Item("IdKontrahenta"))
            lObjUmowa.Kontrahent = New CPozycjaSlownika(lObjDstDb)
            lObjUmowa.Kontrahent.Fill(lObjOldNewItem.NewId)

            lObjUmowa.Nazwa = lObj.Item("Nazwa")
            lObjUmowa.Opis = lObj.Item("Opis")
            lObjUmowa.Nr = lObj.Item("Nr")
            lObjUmowa.NrUmowy = lObj.Item("NrUmowy")

            ' The register reference is required here too; there is no DBNull branch.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRejestrUmow", lObj.Item("IdRejestruUmow"))
            lObjUmowa.RejestrUmow = New CRejestrUmow(lObjDstDb)
            lObjUmowa.RejestrUmow.Fill(lObjOldNewItem.NewId)

            lObjUmowa.Tresc = lObj.Item("Tresc")
            lObjUmowa.UniId = lObj.Item("UniId")
            ' On success the pair is stored under "CUmowa", which ImportDokumentyUmow depends on.
            lRet = lObjUmowa.Save
            If lRet.bResult = True Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CUmowa", lObj.Item("Id"), lObjUmowa.Id)
            Else
                Exit For
            End If
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Copies contract registers with no outgoing references; their "CRejestrUmow" pairs are what
    ''' ImportUmowy later resolves.
    ''' </summary>
    Private Function ImportRejestryUmow(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                             , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjRejestrUmow As CRejestrUmow
        Dim lObj As DataRow
        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjRejestrUmow = Nothing
            lObjRejestrUmow = New CRejestrUmow(lObjDstDb)
            lObjRejestrUmow.Tag = "IMPORT_FROM_LAST_YEAR"
            'importujemy wartosci
            lObjRejestrUmow.AutoNumer = lObj.Item("AutoNumer")
            lObjRejestrUmow.KatalogPlikow = lObj.Item("KatalogPlikow")
            lObjRejestrUmow.Kontekst = lObj.Item("Kontekst")
            lObjRejestrUmow.Nazwa = lObj.Item("Nazwa")
            lObjRejestrUmow.Opis = lObj.Item("Opis")
            lObjRejestrUmow.Symbol = lObj.Item("Symbol")
            lObjRejestrUmow.UniId = lObj.Item("UniId")
            lRet = lObjRejestrUmow.Save
            If lRet.bResult = True Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CRejestrUmow", lObj.Item("Id"), lObjRejestrUmow.Id)
            Else
                Exit For
            End If
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Copies external documents without setting Tag. The parent link is carried by ParentUniId and
    ''' ParentType copied verbatim, not through the id mapping, so it holds only if parents keep the
    ''' same UniId in the destination.
    ''' </summary>
    Private Function ImportDokumentyZewnetrzne(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                             , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjDokumentZewnetrzny As CDokumentZewnetrzny

        Dim lObj As DataRow
        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjDokumentZewnetrzny = Nothing
            lObjDokumentZewnetrzny = New CDokumentZewnetrzny(lObjDstDb)
            'importujemy wartosci

            lObjDokumentZewnetrzny.Nazwa = lObj.Item("Nazwa")
            lObjDokumentZewnetrzny.Opis = lObj.Item("Opis")
            lObjDokumentZewnetrzny.Sort = lObj.Item("Sort")
            lObjDokumentZewnetrzny.UniId = lObj.Item("UniId")
            ' UniId values are copied unchanged, which is what lets ParentUniId keep matching its
            ' parent.
            lObjDokumentZewnetrzny.ParentUniId = lObj.Item("ParentUniId")
            lObjDokumentZewnetrzny.ParentType = lObj.Item("ParentType")
            lObjDokumentZewnetrzny.Kontekst = lObj.Item("Kontekst")
            lRet = lObjDokumentZewnetrzny.Save
            If lRet.bResult = True Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CDokumentZewnetrzny", lObj.Item("Id"), lObjDokumentZewnetrzny.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Creates no accounts. For each row it reloads the already imported account through the
    ''' "CKonto" mapping of the row's own Id and rewrites only its RefObjectZasoby link, then saves.
    ''' It adds nothing to lObjOldNewItems.
    ''' </summary>
    Private Function ImportPowiazaniaKontKs(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                             , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjKonto As CKonto
        Dim lObj As DataRow

        Dim lObjOldNewItem As New COldNewItem

        For Each lObj In lObjDataTable.Rows
            lObjKonto = Nothing
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CKonto", lObj.Item("Id"))
            lObjKonto = New CKonto(lObjDstDb)
            ' Loads the destination account by its mapped id; the second argument is passed as 0.
            lObjKonto.FillIdKontaIdPozycjiSlownika(lObjOldNewItem.NewId, 0)

            ' The reference type chooses both the class to create and the mapping key. For
            ' example, a row of type Budynek has its IdRefObjectZasoby translated through
            ' "CBudynek" and filled into a new CBudynek. A value matching none of the five cases
            ' leaves RefObjectZasoby untouched before Save.
            Select Case CType(lObj.Item("IdRefTypeZasoby"), CKonto.eRefTypeZasoby)
                Case CKonto.eRefTypeZasoby.Osiedle
                    lObjKonto.RefObjectZasoby = New COsiedle(lObjDstDb)
                    lObjKonto.RefObjectZasoby.Fill(lObjOldNewAllItems.GetItemByOldId("COsiedle" _
                                                                               , lObj.Item("IdRefObjectZasoby")).NewId)

                Case CKonto.eRefTypeZasoby.Nieruchomosc
                    lObjKonto.RefObjectZasoby = New CNieruchomosc(lObjDstDb)
                    lObjKonto.RefObjectZasoby.Fill(lObjOldNewAllItems.GetItemByOldId("CNieruchomosc" _
                                                                               , lObj.Item("IdRefObjectZasoby")).NewId)

                Case CKonto.eRefTypeZasoby.Budynek
                    lObjKonto.RefObjectZasoby = New CBudynek(lObjDstDb)
                    lObjKonto.RefObjectZasoby.Fill(lObjOldNewAllItems.GetItemByOldId("CBudynek" _
                                                                               , lObj.Item("IdRefObjectZasoby")).NewId)

                Case CKonto.eRefTypeZasoby.TypLokalu
                    lObjKonto.RefObjectZasoby = New CTypLokalu(lObjDstDb)
                    lObjKonto.RefObjectZasoby.Fill(lObjOldNewAllItems.GetItemByOldId("CTypLokalu" _
                                                                               , lObj.Item("IdRefObjectZasoby")).NewId)

                ' None clears the link explicitly, so the saved account has no resource reference.
                Case CKonto.eRefTypeZasoby.None
                    lObjKonto.RefObjectZasoby = Nothing
            End Select
            lRet = lObjKonto.Save
            ' Stops at the first account whose Save fails and returns that result.
            If lRet.bResult = False Then Exit For
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Copies sections with no references and no Tag; pairs go under "CSekcjaSprFinPoza".
    ''' </summary>
    Private Function ImportSekcjeSprFinPoza(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                               , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjSekcja As CSekcjaSprFinPoza
        Dim lObj As DataRow
        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjSekcja = Nothing
            lObjSekcja = New CSekcjaSprFinPoza(lObjDstDb)
            'importujemy wartosci
            lObjSekcja.Nazwa = lObj.Item("Nazwa")
            lObjSekcja.Sort = lObj.Item("Sort")
            lObjSekcja.Opis = lObj.Item("Opis")
            lObjSekcja.TekstWynikDod = lObj.Item("TekstWynikDod")
            lObjSekcja.TekstWynikUj = lObj.Item("TekstWynikUj")
            lObjSekcja.Suma = lObj.Item("Suma")
            lRet = lObjSekcja.Save
            If lRet.BResult Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CSekcjaSprFinPoza", lObj.Item("Id"), lObjSekcja.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Creates settlement report positions under their report. The report is looked up and loaded
    ''' again only when IdRaportuRozliczenia differs from the last looked-up mapping, so consecutive
    ''' rows of the same report share one loaded object. For report ids 5, 5, 7, 5 the report is
    ''' loaded for the first, third and fourth rows, so ordering rows by report id saves loads.
    ''' </summary>
    Private Function ImportPozycjeRaportowRozliczen(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                                        , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjPozycja As CPozycjaRaportuRozliczenia
        Dim lObj As DataRow
        Dim lObjRaport As New CRaportRozliczenia(lObjDstDb)

        ' Serves as the cache key: after a lookup its OldId identifies the report currently held
        ' in lObjRaport.
        Dim lObjOldNewItem As New COldNewItem

        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjPozycja = Nothing

            ' Under Option Strict Off this comparison is late-bound between the stored OldId and
            ' the column value.
            If lObjOldNewItem.OldId <> lObj.Item("IdRaportuRozliczenia") Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRaportRozliczenia", lObj.Item("IdRaportuRozliczenia"))
                lObjRaport = New CRaportRozliczenia(lObjDstDb)
                lObjRaport.Fill(lObjOldNewItem.NewId)
            End If

            ' The position is built from the report object, not from lObjDstDb, which ties it to
            ' the report loaded above.
            lObjPozycja = New CPozycjaRaportuRozliczenia(lObjRaport)

            lObjPozycja.Konto = New CKonto(lObjDstDb)
            ' The account is found by its number value in the destination instead of through the
            ' id mapping, so an account with that number must already exist there.
            lObjPozycja.Konto.FillNrKontaValue(lObjDstDb, lObj.Item("NrKontaValue"))
            lObjPozycja.Nazwa = lObj.Item("Nazwa")
            lObjPozycja.Opis = lObj.Item("Opis")
            lObjPozycja.OpisKwotyDodatniej = lObj.Item("OpisKwotyDodatniej")
            lObjPozycja.OpisKwotyUjemnej = lObj.Item("OpisKwotyUjemnej")
            lObjPozycja.Sort = lObj.Item("Sort")
            lObjPozycja.TypKwoty = lObj.Item("TypKwoty")
            lObjPozycja.TypOkresu = lObj.Item("TypOkresu")
            lObjPozycja.WrBezwzgledna = lObj.Item("WrBezwzgledna")
            ' On success the pair is stored under "CPozycjaRaportuRozliczenia"; on failure the
            ' loop ends.
            lRet = lObjPozycja.Save
            If lRet.BResult Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CPozycjaRaportuRozliczenia", lObj.Item("Id"), lObjPozycja.Id)
            Else
                Exit For
            End If
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Copies settlement reports; their "CRaportRozliczenia" pairs are what
    ''' ImportPozycjeRaportowRozliczen resolves, so reports must be imported before positions.
    ''' </summary>
    Private Function ImportRaportyRozliczen(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                               , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjRaport As CRaportRozliczenia
        Dim lObj As DataRow
        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjRaport = Nothing
            lObjRaport = New CRaportRozliczenia(lObjDstDb)
            'importujemy wartosci
            lObjRaport.Nazwa = lObj.Item("Nazwa")
            lObjRaport.Opis = lObj.Item("Opis")
            lObjRaport.Suma = lObj.Item("Suma")
            lRet = lObjRaport.Save
            If lRet.BResult Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CRaportRozliczenia", lObj.Item("Id"), lObjRaport.Id)
            Else
                Exit For
            End If
        Next
        Return lRet
    End Function


    ''' <summary>
    ''' Creates energy certificates without setting Tag. Every row needs mappings for its premises
    ''' ("CLokal") and its unit ("CJm"), because neither reference is checked for DBNull.
    ''' </summary>
    Private Function ImportSwiadectwaEnergetyczne(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable _
                                                 , ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet


        Dim lObjSwiadectwo As CSwiadectwoEnergetyczne
        Dim lObj As DataRow

        ' Declared without New because every row assigns it from a lookup before reading NewId.
        Dim lObjOldNewItem As COldNewItem

        For Each lObj In lObjDataTable.Rows
            'dla każdej z nich dodajemy nowy obiekt
            lObjSwiadectwo = Nothing
            lObjSwiadectwo = New CSwiadectwoEnergetyczne(lObjDstDb)
            'importujemy wartosci

            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CLokal", lObj.Item("IdLokalu"))
            lObjSwiadectwo.Lokal = New CLokal(lObjDstDb)
            lObjSwiadectwo.Lokal.Fill(lObjOldNewItem.NewId)

            lObjSwiadectwo.NumerSwiadectwa = lObj.Item("NumerSwiadectwa")
            lObjSwiadectwo.PowierzchniaRTP = lObj.Item("PowierzchniaRTP")
            lObjSwiadectwo.DataWystawienia = lObj.Item("DataWystawienia")
            lObjSwiadectwo.DataWaznosci = lObj.Item("DataWaznosci")

            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CJm", lObj.Item("IdJm"))
            lObjSwiadectwo.Jm = New CJm(lObjDstDb)
            lObjSwiadectwo.Jm.Fill(lObjOldNewItem.NewId)

            ' These measurement values are copied directly from the columns of the same names,
            ' with no conversion beyond the implicit one.
            lObjSwiadectwo.WRZEU = lObj.Item("WRZEU")
            lObjSwiadectwo.WRZEK = lObj.Item("WRZEK")
            lObjSwiadectwo.WRZNEP = lObj.Item("WRZNEP")
            lObjSwiadectwo.JWECO2 = lObj.Item("JWECO2")
            lObjSwiadectwo.UOZE = lObj.Item("UOZE")

            ' On success the pair is stored under "CSwiadectwoEnergetyczne"; the first failure
            ' ends the loop and is returned.
            lRet = lObjSwiadectwo.Save
            If lRet.BResult Then
                'dodajemy id do kolekcji z listą nowych obiektow
                lObjOldNewItems.AddItem("CSwiadectwoEnergetyczne", lObj.Item("Id"), lObjSwiadectwo.Id)
            Else
                Exit For
            End If
        Next

        Return lRet
    End Function


#End Region
End Class
