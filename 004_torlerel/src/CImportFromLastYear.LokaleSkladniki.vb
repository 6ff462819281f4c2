' Copies last year's master data rows into a destination database, with one method per kind of
' record. Each method walks a DataTable, builds a new object bound to lObjDstDb, copies column
' values, saves it and records the old-to-new id pair under the type name in the collection it was
' given. References to other records are resolved by looking up the row's old id in
' lObjOldNewAllItems and filling a fresh instance from the mapped new id. Referenced kinds must
' therefore already have their pairs present in lObjOldNewAllItems before the kinds that point at
' them are imported. For example, COsiedle and CNieruchomosc come before CBudynek, and CBudynek
' and CTypLokalu come before CLokal. Every method stops at its first failed save and returns that
' CRet.
Partial Public Class CImportFromLastYear

    ''' <summary>
    ''' Imports premises. The building and premises type references are always remapped. The rent
    ''' document type and status are remapped only when their source column is not DBNull; otherwise
    ''' they stay as the new CLokal leaves them. The method returns the CRet of the last Save it
    ''' made, so rows saved before a failure remain in the destination database.
    ''' </summary>
    Private Function ImportLokale(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjLokal As CLokal
        Dim lObjRow As DataRow
        Dim lObjOldNewItem As COldNewItem

        For Each lObjRow In lObjDataTable.Rows

            lObjLokal = Nothing

            ' Each row gets its own new object bound to the destination database, so no values
            ' carry over from the previous row.
            lObjLokal = New CLokal(lObjDstDb)

            lObjLokal.Sort = lObjRow("Sort")

            'CBudynek()
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CBudynek", lObjRow("IdBudynku"))
            ' The old IdBudynku is translated before filling. If old id 17 was mapped to new id
            ' 42, the Parent is a CBudynek filled from id 42 in the destination. NewId is read
            ' from the lookup result without a check, so the mapping must exist.
            lObjLokal.Parent = New CBudynek(lObjDstDb)
            lObjLokal.Parent.Fill(lObjOldNewItem.NewId)

            'CTypLokalu()
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTypLokalu", lObjRow("IdTypuLokalu"))
            ' The premises type is required in the same way as the building, so every old
            ' IdTypuLokalu must already be mapped under "CTypLokalu".
            lObjLokal.TypLokalu = New CTypLokalu(lObjDstDb)
            lObjLokal.TypLokalu.Fill(lObjOldNewItem.NewId)

            ' Marks the record as created by this import. CBudynek and COsiedle get the same tag;
            ' the other kinds imported here do not.
            lObjLokal.Tag = "IMPORT_FROM_LAST_YEAR"
            lObjLokal.NrLokalu = lObjRow("NrLokalu")
            lObjLokal.Powierzchnia = lObjRow("Powierzchnia")
            lObjLokal.PowierzchniaDod = lObjRow("PowierzchniaDod")
            lObjLokal.PowierzchniaDod2 = lObjRow("PowierzchniaDod2")
            lObjLokal.IloscOsob = lObjRow("IloscOsob")
            lObjLokal.IloscIzb = lObjRow("IloscIzb")
            lObjLokal.Udzial = lObjRow("Udzial")
            lObjLokal.Cecha = lObjRow("Cecha")
            lObjLokal.Opis = lObjRow("Opis")
            lObjLokal.UniId = lObjRow("UniId")
            lObjLokal.NaliczajOplaty = lObjRow("NaliczajOplaty")
            lObjLokal.Poziom = lObjRow("Poziom")
            lObjLokal.NrKw = lObjRow("NrKw")
            lObjLokal.KodDomofonu = lObjRow("KodDomofonu")
            lObjLokal.KodBramy = lObjRow("KodBramy")
            ' DataKw is copied only when there is a land-register number and the date column holds
            ' a value. A row with NrKw "" keeps the default date even if DataKw is filled.
            If lObjLokal.NrKw <> "" And Not IsDBNull(lObjRow("DataKw")) Then lObjLokal.DataKw = lObjRow("DataKw")

            'CTypDokumentuCzynszowego()
            If Not IsDBNull(lObjRow("IdTypuDokumentuCzynszowego")) Then
                ' Reached only when the row has a document type. Rows without one never consult
                ' the mapping, so no "CTypDokumentuCzynszowego" pair is needed for them.
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTypDokumentuCzynszowego", lObjRow("IdTypuDokumentuCzynszowego"))
                lObjLokal.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(lObjDstDb)
                lObjLokal.TypDokumentuCzynszowego.Fill(lObjOldNewItem.NewId)
            End If

            'CStatusLokalu()
            If Not IsDBNull(lObjRow("IdStatusuLokalu")) Then
                ' Same optional pattern for status: a DBNull IdStatusuLokalu leaves StatusLokalu
                ' unset.
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CStatusLokalu", lObjRow("IdStatusuLokalu"))
                lObjLokal.StatusLokalu = New CStatusLokalu(lObjDstDb)
                lObjLokal.StatusLokalu.Fill(lObjOldNewItem.NewId)
            End If

            ' Save writes to the destination, and its CRet replaces lRet. After the loop, lRet
            ' therefore reflects only the last row processed.
            lRet = lObjLokal.Save()

            If lRet.BResult Then
                ' The pair of row Id and lObjLokal.Id is read after Save and stored under
                ' "CLokal". Later lookups of premises can then translate old ids.
                lObjOldNewItems.AddItem("CLokal", lObjRow("Id"), lObjLokal.Id)
            Else
                ' Stops at the first failed save. Earlier rows stay saved and mapped, and later
                ' rows are not attempted.
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports posting rules that tie a component to a building. Building and component are
    ''' remapped through id mappings. Ledger accounts are found by account number in the
    ''' destination. Off-ledger accounts are remapped by old id, with each of the three sides
    ''' optional.
    ''' </summary>
    Private Function ImportDekretySkladnikow(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDekretSkladnika As CDekretSkladnika
        Dim lObjRow As DataRow
        Dim lObjOldNewItem As COldNewItem

        For Each lObjRow In lObjDataTable.Rows

            lObjDekretSkladnika = Nothing

            lObjDekretSkladnika = New CDekretSkladnika(lObjDstDb)

            'CBudynek()
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CBudynek", lObjRow("IdBudynku"))
            lObjDekretSkladnika.Parent = New CBudynek(lObjDstDb)
            lObjDekretSkladnika.Parent.Fill(lObjOldNewItem.NewId)

            'CSkladnik()
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CSkladnik", lObjRow("IdSkladnika"))
            lObjDekretSkladnika.Skladnik = New CSkladnik(lObjDstDb)
            lObjDekretSkladnika.Skladnik.Fill(lObjOldNewItem.NewId)

            ' Ledger accounts are matched by their number, not through an id mapping. The
            ' destination must therefore already hold accounts with the same numbers. A DBNull
            ' number leaves that side of the rule unset.
            If Not IsDBNull(lObjRow("NrKontaWn")) Then
                lObjDekretSkladnika.KontoWn = New CKonto(lObjDstDb)
                lObjDekretSkladnika.KontoWn.FillByNrKonta(lObjRow("NrKontaWn"))
            End If

            If Not IsDBNull(lObjRow("NrKontaMaNetto")) Then
                lObjDekretSkladnika.KontoMaNetto = New CKonto(lObjDstDb)
                lObjDekretSkladnika.KontoMaNetto.FillByNrKonta(lObjRow("NrKontaMaNetto"))
            End If

            If Not IsDBNull(lObjRow("NrKontaMaVat")) Then
                lObjDekretSkladnika.KontoMaVat = New CKonto(lObjDstDb)
                lObjDekretSkladnika.KontoMaVat.FillByNrKonta(lObjRow("NrKontaMaVat"))
            End If

            'CKontoPozaksiegowe - Wn
            If Not IsDBNull(lObjRow("IdKontaPozaksiegowegoWn")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CKontoPozaksiegowe", lObjRow("IdKontaPozaksiegowegoWn"))
                lObjDekretSkladnika.KontoPozaksiegoweWn = New CKontoPozaksiegowe(lObjDstDb)
                ' The mapped new id is passed with 0 as the second argument. The Netto and Vat
                ' sides below repeat this call with their own columns.
                lObjDekretSkladnika.KontoPozaksiegoweWn.FillIdKontaIdPozycjiSlownika(lObjOldNewItem.NewId, 0)
            End If

            'CKontoPozaksiegowe - Netto
            If Not IsDBNull(lObjRow("IdKontaPozaksiegowegoNetto")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CKontoPozaksiegowe", lObjRow("IdKontaPozaksiegowegoNetto"))
                lObjDekretSkladnika.KontoPozaksiegoweNetto = New CKontoPozaksiegowe(lObjDstDb)
                lObjDekretSkladnika.KontoPozaksiegoweNetto.FillIdKontaIdPozycjiSlownika(lObjOldNewItem.NewId, 0)
            End If

            'CKontoPozaksiegowe - Vat
            If Not IsDBNull(lObjRow("IdKontaPozaksiegowegoVat")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CKontoPozaksiegowe", lObjRow("IdKontaPozaksiegowegoVat"))
                lObjDekretSkladnika.KontoPozaksiegoweVat = New CKontoPozaksiegowe(lObjDstDb)
                lObjDekretSkladnika.KontoPozaksiegoweVat.FillIdKontaIdPozycjiSlownika(lObjOldNewItem.NewId, 0)
            End If

            ' Only the saved rule gets a "CDekretSkladnika" mapping; a failure ends the loop
            ' before any mapping is recorded for that row.
            lRet = lObjDekretSkladnika.Save()

            If lRet.BResult Then
                lObjOldNewItems.AddItem("CDekretSkladnika", lObjRow("Id"), lObjDekretSkladnika.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports buildings. The COsiedle, CNieruchomosc and CSlownik references are all unguarded, so
    ''' each row must carry those ids and they must already be mapped. Plain columns such as
    ''' DataOddania are also assigned without a DBNull check.
    ''' </summary>
    Private Function ImportBudynki(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjBudynek As CBudynek
        Dim lObjRow As DataRow
        Dim lObjOldNewItem As COldNewItem

        For Each lObjRow In lObjDataTable.Rows

            lObjBudynek = Nothing

            lObjBudynek = New CBudynek(lObjDstDb)

            lObjBudynek.Tag = "IMPORT_FROM_LAST_YEAR"
            lObjBudynek.Nazwa = lObjRow("Nazwa")
            lObjBudynek.NrEw = lObjRow("NrEw")
            lObjBudynek.Opis = lObjRow("Opis")
            lObjBudynek.Sort = lObjRow("Sort")
            lObjBudynek.UniId = lObjRow("UniId")

            'COsiedle()
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("COsiedle", lObjRow("IdOsiedla"))
            lObjBudynek.Parent = New COsiedle(lObjDstDb)
            lObjBudynek.Parent.Fill(lObjOldNewItem.NewId)

            'CNieruchomosc()
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CNieruchomosc", lObjRow("IdNieruchomosci"))
            lObjBudynek.Nieruchomosc = New CNieruchomosc(lObjDstDb)
            lObjBudynek.Nieruchomosc.Fill(lObjOldNewItem.NewId)

            lObjBudynek.Ulica = lObjRow("Ulica")
            lObjBudynek.Poczta = lObjRow("Poczta")

            'CSlownik()
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CSlownik", lObjRow("IdSlownika"))
            ' The dictionary reference is remapped like the others; the row must hold an
            ' IdSlownika that is already mapped under "CSlownik".
            lObjBudynek.Slownik = New CSlownik(lObjDstDb)
            lObjBudynek.Slownik.Fill(lObjOldNewItem.NewId)

            lObjBudynek.SposobKsiegowania = lObjRow("SposobKsiegowania")

            lObjBudynek.PowUzytkowa = lObjRow("PowUzytkowa")
            lObjBudynek.PowLokali = lObjRow("PowLokali")
            lObjBudynek.IloscLokali = lObjRow("IloscLokali")
            lObjBudynek.DataOddania = lObjRow("DataOddania")
            lObjBudynek.NrDzialki = lObjRow("NrDzialki")
            lObjBudynek.NrKw = lObjRow("NrKw")
            lObjBudynek.WrKluczaKosztow = lObjRow("WrKluczaKosztow")

            ' Failure here stops the remaining buildings. Any premises or posting rules pointing
            ' at them will then find no mapping.
            lRet = lObjBudynek.Save()

            If lRet.BResult Then
                ' Stored under "CBudynek", the key that ImportLokale and ImportDekretySkladnikow
                ' look up for their building references.
                lObjOldNewItems.AddItem("CBudynek", lObjRow("Id"), lObjBudynek.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports billing components. Set, unit and VAT rate references are optional, and each is
    ''' remapped only when its source id is present.
    ''' </summary>
    Private Function ImportSkladniki(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjSkladnik As CSkladnik
        Dim lObjRow As DataRow
        Dim lObjOldNewItem As COldNewItem

        For Each lObjRow In lObjDataTable.Rows

            lObjSkladnik = Nothing

            lObjSkladnik = New CSkladnik(lObjDstDb)

            lObjSkladnik.Nazwa = lObjRow("Nazwa")
            lObjSkladnik.Opis = lObjRow("Opis")
            lObjSkladnik.Sort = lObjRow("Sort")

            'CZestawSkladnikow()
            If Not IsDBNull(lObjRow("IdZestawuSkladnikow")) Then
                ' Depends on the "CZestawSkladnikow" pairs written by ImportZestawySkladnikow, so
                ' component sets must be imported before components.
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CZestawSkladnikow", lObjRow("IdZestawuSkladnikow"))
                lObjSkladnik.ZestawSkladnikow = New CZestawSkladnikow(lObjDstDb)
                lObjSkladnik.ZestawSkladnikow.Fill(lObjOldNewItem.NewId)
            End If

            'CJm()
            If Not IsDBNull(lObjRow("IdJm")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CJm", lObjRow("IdJm"))
                lObjSkladnik.Jm = New CJm(lObjDstDb)
                lObjSkladnik.Jm.Fill(lObjOldNewItem.NewId)
            End If

            'CStawkaVat()
            If Not IsDBNull(lObjRow("IdStawkiVat")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CStawkaVat", lObjRow("IdStawkiVat"))
                lObjSkladnik.StawkaVat = New CStawkaVat(lObjDstDb)
                lObjSkladnik.StawkaVat.Fill(lObjOldNewItem.NewId)
            End If

            ' The remaining columns are copied as stored. Values such as CenaBrutto are taken from
            ' the row, not recomputed from CenaNetto and the VAT rate.
            lObjSkladnik.VatOd = lObjRow("VatOd")
            lObjSkladnik.Ilosc = lObjRow("Ilosc")
            lObjSkladnik.CenaNetto = lObjRow("CenaNetto")
            lObjSkladnik.CenaBrutto = lObjRow("CenaBrutto")
            lObjSkladnik.Pkwiu = lObjRow("Pkwiu")
            lObjSkladnik.OpisDod = lObjRow("OpisDod")
            lObjSkladnik.NrKonta4XXEksport = lObjRow("NrKonta4XXEksport")
            lObjSkladnik.NrKontaVatEksport = lObjRow("NrKontaVatEksport")
            lObjSkladnik.JPK_GTU = lObjRow("JPK_GTU")
            lObjSkladnik.ObInfEnCieplna = lObjRow("ObInfEnCieplna")
            lObjSkladnik.Zwolnienie = lObjRow("Zwolnienie")
            lObjSkladnik.ZwolnieniePrzepis = lObjRow("ZwolnieniePrzepis")

            lRet = lObjSkladnik.Save()

            If lRet.BResult Then
                ' Stored under "CSkladnik", the key ImportDekretySkladnikow uses to resolve
                ' IdSkladnika.
                lObjOldNewItems.AddItem("CSkladnik", lObjRow("Id"), lObjSkladnik.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports rent document types. The document register, VAT register, payment method and
    ''' off-ledger document type are optional references, each remapped only when present.
    ''' </summary>
    Private Function ImportTypyDokumentowCzynszowych(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjTypDokumentuCzynszowego As CTypDokumentuCzynszowego
        Dim lObjRow As DataRow
        Dim lObjOldNewItem As COldNewItem

        For Each lObjRow In lObjDataTable.Rows

            lObjTypDokumentuCzynszowego = Nothing

            lObjTypDokumentuCzynszowego = New CTypDokumentuCzynszowego(lObjDstDb)

            lObjTypDokumentuCzynszowego.Symbol = lObjRow("Symbol")
            lObjTypDokumentuCzynszowego.Nazwa = lObjRow("Nazwa")
            lObjTypDokumentuCzynszowego.Opis = lObjRow("Opis")
            lObjTypDokumentuCzynszowego.Sort = lObjRow("Sort")

            'CRejestrDokumentow()
            If Not IsDBNull(lObjRow("IdRejestruDokumentow")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRejestrDokumentow", lObjRow("IdRejestruDokumentow"))
                lObjTypDokumentuCzynszowego.RejestrDokumentow = New CRejestrDokumentow(lObjDstDb)
                lObjTypDokumentuCzynszowego.RejestrDokumentow.Fill(lObjOldNewItem.NewId)
            End If

            'CRejestrVat()
            If Not IsDBNull(lObjRow("IdRejestruVat")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRejestrVat", lObjRow("IdRejestruVat"))
                lObjTypDokumentuCzynszowego.RejestrVat = New CRejestrVat(lObjDstDb)
                lObjTypDokumentuCzynszowego.RejestrVat.Fill(lObjOldNewItem.NewId)
            End If

            lObjTypDokumentuCzynszowego.VatOd = lObjRow("VatOd")
            lObjTypDokumentuCzynszowego.DniTerminuPlatnosci = lObjRow("DniTerminuPlatnosci")
            lObjTypDokumentuCzynszowego.Zaliczka = lObjRow("Zaliczka")
            ' The IdTypu column is copied into Typ as a raw value without an id mapping, unlike
            ' the other Id columns in this method.
            lObjTypDokumentuCzynszowego.Typ = lObjRow("IdTypu")
            lObjTypDokumentuCzynszowego.AutoNumer = lObjRow("AutoNumer")

            'CSposobZaplaty()
            If Not IsDBNull(lObjRow("IdSposobuZaplaty")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CSposobZaplaty", lObjRow("IdSposobuZaplaty"))
                lObjTypDokumentuCzynszowego.SposobZaplaty = New CSposobZaplaty(lObjDstDb)
                lObjTypDokumentuCzynszowego.SposobZaplaty.Fill(lObjOldNewItem.NewId)
            End If

            'CTypDokumentuPozaksiegowego()
            If Not IsDBNull(lObjRow("IdTypuDokumentuPozaksiegowego")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTypDokumentuPozaksiegowego", lObjRow("IdTypuDokumentuPozaksiegowego"))
                lObjTypDokumentuCzynszowego.TypDokumentuPozaksiegowego = New CTypDokumentuPozaksiegowego(lObjDstDb)
                lObjTypDokumentuCzynszowego.TypDokumentuPozaksiegowego.Fill(lObjOldNewItem.NewId)
            End If

            ' The source column VatTerminPlatnosci goes into the property with the trailing
            ' underscore.
            lObjTypDokumentuCzynszowego.VatTerminPlatnosci_ = lObjRow("VatTerminPlatnosci")
            lObjTypDokumentuCzynszowego.VatOkres = lObjRow("VatOkres")
            lObjTypDokumentuCzynszowego.SymbolRejestruEksport = lObjRow("SymbolRejestruEksport")
            lObjTypDokumentuCzynszowego.Dopisek = lObjRow("Dopisek")
            lObjTypDokumentuCzynszowego.JPK_TypDokumentu = lObjRow("JPK_TypDokumentu")
            lObjTypDokumentuCzynszowego.ZnacznikKsef = lObjRow("ZnacznikKsef")
            lObjTypDokumentuCzynszowego.Ksef = lObjRow("Ksef")
            lObjTypDokumentuCzynszowego.KsiegiOkres = lObjRow("KsiegiOkres")

            lRet = lObjTypDokumentuCzynszowego.Save()

            If lRet.BResult Then
                ' Stored under "CTypDokumentuCzynszowego", which ImportLokale looks up for the
                ' optional rent document type of each premises.
                lObjOldNewItems.AddItem("CTypDokumentuCzynszowego", lObjRow("Id"), lObjTypDokumentuCzynszowego.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports texts. There are no references, so no lookups are made; only the old-to-new mapping
    ''' is recorded.
    ''' </summary>
    Private Function ImportTeksty(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjTekst As CTekst
        Dim lObjRow As DataRow

        For Each lObjRow In lObjDataTable.Rows

            lObjTekst = Nothing

            lObjTekst = New CTekst(lObjDstDb)

            lObjTekst.Nazwa = lObjRow("Nazwa")
            lObjTekst.Opis = lObjRow("Opis")
            lObjTekst.Typ = lObjRow("Typ")
            lObjTekst.Data = lObjRow("Data")
            lObjTekst.Tresc = lObjRow("Tresc")

            ' A text's own Data value is copied from the row, so imported texts keep last year's
            ' value, not a new one.
            lRet = lObjTekst.Save()

            If lRet.BResult Then
                lObjOldNewItems.AddItem("CTekst", lObjRow("Id"), lObjTekst.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports component sets as a plain copy of name, description and sort order. The recorded
    ''' pairs feed the IdZestawuSkladnikow lookup in ImportSkladniki.
    ''' </summary>
    Private Function ImportZestawySkladnikow(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjZestawSkladnikow As CZestawSkladnikow
        Dim lObjRow As DataRow

        For Each lObjRow In lObjDataTable.Rows

            lObjZestawSkladnikow = Nothing

            lObjZestawSkladnikow = New CZestawSkladnikow(lObjDstDb)

            lObjZestawSkladnikow.Nazwa = lObjRow("Nazwa")
            lObjZestawSkladnikow.Opis = lObjRow("Opis")
            lObjZestawSkladnikow.Sort = lObjRow("Sort")

            lRet = lObjZestawSkladnikow.Save()

            If lRet.BResult Then
                lObjOldNewItems.AddItem("CZestawSkladnikow", lObjRow("Id"), lObjZestawSkladnikow.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports premises types as a plain copy. Every CLokal row needs its type mapped under
    ''' "CTypLokalu", so this must run before ImportLokale.
    ''' </summary>
    Private Function ImportTypyLokali(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjTypLokalu As CTypLokalu
        Dim lObjRow As DataRow

        For Each lObjRow In lObjDataTable.Rows

            lObjTypLokalu = Nothing

            lObjTypLokalu = New CTypLokalu(lObjDstDb)

            lObjTypLokalu.Nazwa = lObjRow("Nazwa")
            lObjTypLokalu.Opis = lObjRow("Opis")
            lObjTypLokalu.Sort = lObjRow("Sort")

            lRet = lObjTypLokalu.Save()

            If lRet.BResult Then
                lObjOldNewItems.AddItem("CTypLokalu", lObjRow("Id"), lObjTypLokalu.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports premises statuses. Only name and description are copied; unlike types, no Sort
    ''' column is read.
    ''' </summary>
    Private Function ImportStatusyLokali(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjStatusLokalu As CStatusLokalu
        Dim lObjRow As DataRow

        For Each lObjRow In lObjDataTable.Rows

            lObjStatusLokalu = Nothing

            lObjStatusLokalu = New CStatusLokalu(lObjDstDb)

            lObjStatusLokalu.Nazwa = lObjRow("Nazwa")
            lObjStatusLokalu.Opis = lObjRow("Opis")

            lRet = lObjStatusLokalu.Save()

            If lRet.BResult Then
                ' Stored under "CStatusLokalu", the key ImportLokale uses when IdStatusuLokalu is
                ' not DBNull.
                lObjOldNewItems.AddItem("CStatusLokalu", lObjRow("Id"), lObjStatusLokalu.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports kinds of persons for premises as a plain copy of name and description. The pairs are
    ''' stored under "CRodzajOsobyLokalu", which none of the methods here read.
    ''' </summary>
    Private Function ImportRodzajeOsobLokali(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjRodzajOsobyLokalu As CRodzajOsobyLokalu
        Dim lObjRow As DataRow

        For Each lObjRow In lObjDataTable.Rows

            lObjRodzajOsobyLokalu = Nothing

            lObjRodzajOsobyLokalu = New CRodzajOsobyLokalu(lObjDstDb)

            lObjRodzajOsobyLokalu.Nazwa = lObjRow("Nazwa")
            lObjRodzajOsobyLokalu.Opis = lObjRow("Opis")

            lRet = lObjRodzajOsobyLokalu.Save()

            If lRet.BResult Then
                lObjOldNewItems.AddItem("CRodzajOsobyLokalu", lObjRow("Id"), lObjRodzajOsobyLokalu.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function

    ''' <summary>
    ''' Imports estates, tagged like buildings and premises. Estates reference nothing, so this can
    ''' run before every other method that needs "COsiedle" pairs.
    ''' </summary>
    Private Function ImportOsiedla(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjOsiedle As COsiedle
        Dim lObjRow As DataRow

        For Each lObjRow In lObjDataTable.Rows

            lObjOsiedle = Nothing

            lObjOsiedle = New COsiedle(lObjDstDb)

            lObjOsiedle.Tag = "IMPORT_FROM_LAST_YEAR"
            lObjOsiedle.Nazwa = lObjRow("Nazwa")
            lObjOsiedle.Opis = lObjRow("Opis")
            lObjOsiedle.Sort = lObjRow("Sort")
            lObjOsiedle.UniId = lObjRow("UniId")

            ' A failed estate save stops the loop. Buildings pointing at the unsaved estates would
            ' then find no mapping.
            lRet = lObjOsiedle.Save()

            If lRet.BResult Then
                lObjOldNewItems.AddItem("COsiedle", lObjRow("Id"), lObjOsiedle.Id)
            Else
                Exit For
            End If

        Next

        ' With an empty table the loop never runs, and the freshly constructed CRet is returned
        ' untouched.
        Return lRet

    End Function

End Class
