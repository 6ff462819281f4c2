' Copies last year's dictionary-style records from DataTables into a destination database, one
' import method per record type, each saving new objects and recording the source Id to new Id
' mapping. Every method follows the same loop: build an object against the destination CDb, copy
' the row's columns into it, call Save, and on success call AddItem on the passed
' COldNewItemsCollection under the type's name. References to other records are resolved through
' GetItemByOldId on the class member lObjOldNewAllItems, so referenced types must be imported
' first. Dictionaries, member types, countries and bank accounts must come before dictionary
' entries, and document registers before bank accounts. Feature groups must come before subgroups,
' and subgroups before features. Each loop stops at the first failed Save and returns that failing
' CRet; rows saved before it are not undone here.
Imports System.Data.SqlTypes

Partial Public Class CImportFromLastYear


    ''' <summary>
    ''' Imports dictionary entries, the richest record type, resolving up to five references per row
    ''' (dictionary, country, member type, bank account) through the shared mapping before saving.
    ''' Columns converted with CType without an IsDBNull check must be non-null in the source table,
    ''' because CType of DBNull.Value to String, Integer, Boolean or an enum throws
    ''' InvalidCastException and aborts the whole method.
    ''' </summary>
    Private Function ImportPozycjeSlownikow(ByVal lObjDstDb As CDb, _
                                    ByVal lObjDataTable As DataTable, _
                                    ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet

        Dim lObjDstDbObjItem As CPozycjaSlownika
        Dim lRowItem As DataRow
        Dim lObjOldNewItem As COldNewItem


        ' These four objects act as a one-entry cache for the most recently resolved dictionary,
        ' country and bank account, so consecutive rows pointing at the same parent skip a
        ' repeated lookup and Fill.
        Dim lObjSlownik As New CSlownik(lObjDstDb)
        Dim lObjSlownikOldNewItem As New COldNewItem
        Dim lObjKraj As New CKraj(lObjDstDb)
        Dim lObjKrajOldNewItem As New COldNewItem
        Dim lObjRachunekBankowyOldNewItem As New COldNewItem
        Dim lObjRachunekBankowy As New CRachunekBankowy(lObjDstDb)

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            ' The dictionary is reloaded only when the row's IdSlownika differs from the OldId of
            ' the cached mapping. For example, rows whose IdSlownika values are 5, 5, 7 cause one
            ' lookup for 5 and another for 7. A table sorted by dictionary therefore costs one
            ' Fill per dictionary.
            If lObjSlownikOldNewItem.OldId <> lRowItem.Item("IdSlownika") Then
                lObjSlownikOldNewItem = lObjOldNewAllItems.GetItemByOldId("CSlownik", CType(lRowItem.Item("IdSlownika"), Integer))
                lObjSlownik = New CSlownik(lObjDstDb)
                lObjSlownik.Fill(lObjSlownikOldNewItem.NewId)
            End If

            ' The dictionary is passed to the constructor, so the entry is bound to the
            ' destination dictionary mapped from the row's IdSlownika rather than to the old Id.
            lObjDstDbObjItem = New CPozycjaSlownika(lObjDstDb, lObjSlownik)
            ' The marker is set before any field is copied, so it is already present when Save
            ' runs.
            lObjDstDbObjItem.Tag = "IMPORT_FROM_LAST_YEAR"

            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)
            lObjDstDbObjItem.NrWSlowniku = CType(lRowItem.Item("NrWSlowniku"), Integer)

            ' A null IdKraju leaves Kraj at whatever the new object starts with. Only a non-null
            ' value triggers the cached country lookup below.
            If Not IsDBNull(lRowItem.Item("IdKraju")) Then
                If lObjKrajOldNewItem.OldId <> lRowItem.Item("IdKraju") Then

                    lObjKrajOldNewItem = lObjOldNewAllItems.GetItemByOldId("CKraj", CType(lRowItem.Item("IdKraju"), Integer))
                    lObjKraj = New CKraj(lObjDstDb)
                    lObjKraj.Fill(lObjKrajOldNewItem.NewId)

                End If
                ' Every entry with the same country receives the same CKraj instance, not a copy,
                ' until a different IdKraju forces a new object.
                lObjDstDbObjItem.Kraj = lObjKraj
            End If

            ' From here down, plain CType conversions expect non-null values; a single null in any
            ' of these columns throws instead of returning a failed CRet.
            lObjDstDbObjItem.Miejscowosc = CType(lRowItem.Item("Miejscowosc"), String)
            lObjDstDbObjItem.Ulica = CType(lRowItem.Item("Ulica"), String)
            lObjDstDbObjItem.Poczta = CType(lRowItem.Item("Poczta"), String)
            lObjDstDbObjItem.Vat = CType(lRowItem.Item("Vat"), Boolean)
            lObjDstDbObjItem.NrKontaBankowego = CType(lRowItem.Item("NrKontaBankowego"), String)
            lObjDstDbObjItem.NazwaBanku = CType(lRowItem.Item("NazwaBanku"), String)
            lObjDstDbObjItem.Nip = CType(lRowItem.Item("Nip"), String)
            lObjDstDbObjItem.KodVatEu = CType(lRowItem.Item("KodVatEu"), String)
            lObjDstDbObjItem.KodTIN = CType(lRowItem.Item("KodTIN"), String)
            lObjDstDbObjItem.Akt = CType(lRowItem.Item("Akt"), Integer)
            lObjDstDbObjItem.Telefon = CType(lRowItem.Item("Telefon"), String)
            lObjDstDbObjItem.Email = CType(lRowItem.Item("Email"), String)
            lObjDstDbObjItem.Fax = CType(lRowItem.Item("Fax"), String)
            lObjDstDbObjItem.INet = CType(lRowItem.Item("INet"), Integer)
            lObjDstDbObjItem.INetUserName = CType(lRowItem.Item("INetUserName"), String)
            lObjDstDbObjItem.INetPwd = CType(lRowItem.Item("INetPwd"), String)
            lObjDstDbObjItem.UniId = CType(lRowItem.Item("UniId"), Integer)
            lObjDstDbObjItem.BankNazwa = CType(lRowItem.Item("BankNazwa"), String)
            lObjDstDbObjItem.BankUlica = CType(lRowItem.Item("BankUlica"), String)
            lObjDstDbObjItem.BankPoczta = CType(lRowItem.Item("BankPoczta"), String)
            lObjDstDbObjItem.BankSendInfo = CType(lRowItem.Item("BankSendInfo"), Integer)
            lObjDstDbObjItem.EmailSendOplaty = CType(lRowItem.Item("EmailSendOplaty"), Integer)
            lObjDstDbObjItem.TelefonKomorkowySms = CType(lRowItem.Item("TelefonKomorkowySms"), String)

            ' Member type has no cache. Each non-null IdRodzajuCzlonka costs a mapping lookup and
            ' a fresh Fill, and a null explicitly clears the property.
            If Not IsDBNull(lRowItem.Item("IdRodzajuCzlonka")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRodzajCzlonka", CType(lRowItem.Item("IdRodzajuCzlonka"), Integer))
                lObjDstDbObjItem.RodzajCzlonka = New CRodzajCzlonka(lObjDstDb)
                lObjDstDbObjItem.RodzajCzlonka.Fill(lObjOldNewItem.NewId)
            Else
                lObjDstDbObjItem.RodzajCzlonka = Nothing
            End If
            lObjDstDbObjItem.Pesel = CType(lRowItem.Item("Pesel"), String)
            ' Czlonek and CzlSkreslony must be assigned before the two date lines below, because
            ' those lines test the values just copied onto the object.
            lObjDstDbObjItem.Czlonek = CType(lRowItem.Item("Czlonek"), Integer)
            lObjDstDbObjItem.CzlSkreslony = CType(lRowItem.Item("CzlSkreslony"), Integer)
            lObjDstDbObjItem.CzlNumer = CType(lRowItem.Item("CzlNumer"), String)
            ' The admission date is copied only when it is non-null and the entry is flagged as a
            ' member. A row with a date but Czlonek not equal to CApp.YesNo.Yes drops that date.
            ' And evaluates both sides, but the date cast only happens inside the If.
            If (Not IsDBNull(lRowItem.Item("CzlDataPrzyjecia"))) And (lObjDstDbObjItem.Czlonek = CApp.YesNo.Yes) Then lObjDstDbObjItem.CzlDataPrzyjecia = CType(lRowItem.Item("CzlDataPrzyjecia"), Date)
            lObjDstDbObjItem.CzlPodstawaPrzyjecia = CType(lRowItem.Item("CzlPodstawaPrzyjecia"), String)
            ' Same rule for the removal date, gated on CzlSkreslony being CApp.YesNo.Yes.
            If (Not IsDBNull(lRowItem.Item("CzlDataSkreslenia"))) And (lObjDstDbObjItem.CzlSkreslony = CApp.YesNo.Yes) Then lObjDstDbObjItem.CzlDataSkreslenia = CType(lRowItem.Item("CzlDataSkreslenia"), Date)
            lObjDstDbObjItem.CzlPodstawaSkreslenia = CType(lRowItem.Item("CzlPodstawaSkreslenia"), String)
            lObjDstDbObjItem.CzlInfDod = CType(lRowItem.Item("CzlInfDod"), String)
            lObjDstDbObjItem.InfoLokal = CType(lRowItem.Item("InfoLokal"), String)
            lObjDstDbObjItem.Sort = CType(lRowItem.Item("Sort"), Integer)


            ' These columns hold the numeric values of the enums and are cast straight to
            ' CApp.YesNo or CPozycjaSlownika.ETyp without range checks.
            lObjDstDbObjItem.EksportDokSprz = CType(lRowItem.Item("EksportDokSprz"), CApp.YesNo)
            lObjDstDbObjItem.PodmiotPowiazany = CType(lRowItem.Item("PodmiotPowiazany"), CApp.YesNo)
            lObjDstDbObjItem.NrEORI = CType(lRowItem.Item("NrEORI"), String)
            lObjDstDbObjItem.Typ = CType(lRowItem.Item("Typ"), CPozycjaSlownika.ETyp)
            lObjDstDbObjItem.NrVatUE = CType(lRowItem.Item("NrVatUE"), String)
            lObjDstDbObjItem.NrID = CType(lRowItem.Item("NrID"), String)
            lObjDstDbObjItem.NrIDKodKraju = CType(lRowItem.Item("NrIDKodKraju"), String)
            lObjDstDbObjItem.JST = CType(lRowItem.Item("JST"), CApp.YesNo)
            lObjDstDbObjItem.GV = CType(lRowItem.Item("GV"), CApp.YesNo)

            ' The raw column value is assigned without CType or a null check, so any conversion is
            ' left to the property's type under late binding.
            lObjDstDbObjItem.IDWew = lRowItem.Item("IDWew")
            ' Null third-party role and identifier kind columns fall back to EPodmiot3Rola.Brak
            ' and EPodmiot3RodzajIden.Nip, so the destination never receives DBNull for these two.
            If Not IsDBNull(lRowItem.Item("Podmiot3Rola")) Then
                lObjDstDbObjItem.Podmiot3Rola = lRowItem.Item("Podmiot3Rola")
            Else
                lObjDstDbObjItem.Podmiot3Rola = CKsefEnums.EPodmiot3Rola.Brak
            End If
            If Not IsDBNull(lRowItem.Item("Podmiot3RodzajIden")) Then
                lObjDstDbObjItem.Podmiot3RodzajIden = lRowItem.Item("Podmiot3RodzajIden")
            Else
                lObjDstDbObjItem.Podmiot3RodzajIden = CKsefEnums.EPodmiot3RodzajIden.Nip
            End If

            ' The bank account uses the same one-entry cache as the country. Entries with the same
            ' IdRachunkuBankowegoZ in a row share one CRachunekBankowy instance, and a null Id
            ' leaves RachunekBankowyZ untouched.
            If Not IsDBNull(lRowItem.Item("IdRachunkuBankowegoZ")) Then
                If lObjRachunekBankowyOldNewItem.OldId <> lRowItem.Item("IdRachunkuBankowegoZ") Then

                    lObjRachunekBankowyOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRachunekBankowy", CType(lRowItem.Item("IdRachunkuBankowegoZ"), Integer))
                    lObjRachunekBankowy = New CRachunekBankowy(lObjDstDb)
                    lObjRachunekBankowy.Fill(lObjRachunekBankowyOldNewItem.NewId)

                End If
                lObjDstDbObjItem.RachunekBankowyZ = lObjRachunekBankowy
            End If

            ' lRet is overwritten by each Save, so the value returned is the result of the last
            ' row processed.
            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                ' The mapping is keyed "CPozycjaSlownika" with the source Id, letting later
                ' imports translate references to these entries.
                lObjOldNewItems.AddItem("CPozycjaSlownika", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function


    ''' <summary>
    ''' Imports dictionary headers. It must run before ImportPozycjeSlownikow, which looks up the
    ''' "CSlownik" mappings recorded here to attach each entry to its new dictionary.
    ''' </summary>
    Private Function ImportSlowniki(ByVal lObjDstDb As CDb, _
                                    ByVal lObjDataTable As DataTable, _
                                    ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjCSlownik As CSlownik
        Dim lRowItem As DataRow

        For Each lRowItem In lObjDataTable.Rows

            lObjCSlownik = Nothing

            lObjCSlownik = New CSlownik(lObjDstDb)
            lObjCSlownik.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjCSlownik.Opis = CType(lRowItem.Item("Opis"), String)
            ' Typ is cast from the stored number to CSlownik.eTypSlownika; Sort is copied so the
            ' destination keeps the source ordering.
            lObjCSlownik.Typ = CType(lRowItem.Item("Typ"), CSlownik.eTypSlownika)
            lObjCSlownik.Sort = CType(lRowItem.Item("Sort"), Integer)

            lRet = lObjCSlownik.Save()

            ' For an empty table the loop body never runs and the untouched CRet created at the
            ' top is returned.
            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CSlownik", lRowItem.Item("Id"), lObjCSlownik.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports member types under the key "CRodzajCzlonka". Dictionary entries resolve their
    ''' IdRodzajuCzlonka through these mappings, so this must run first.
    ''' </summary>
    Private Function ImportRodzajeCzlonkow(ByVal lObjDstDb As CDb, _
                                           ByVal lObjDataTable As DataTable, _
                                           ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CRodzajCzlonka
        Dim lRowItem As DataRow

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CRodzajCzlonka(lObjDstDb)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)

            ' Only Nazwa and Opis are copied; everything else on the new object keeps its
            ' constructor defaults.
            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CRodzajCzlonka", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports payment methods, recording mappings under "CSposobZaplaty". No references need
    ''' resolving, so it can run in any order relative to the other methods.
    ''' </summary>
    Private Function ImportSposobyZaplaty(ByVal lObjDstDb As CDb, _
                                ByVal lObjDataTable As DataTable, _
                                ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CSposobZaplaty
        Dim lRowItem As DataRow

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CSposobZaplaty(lObjDstDb)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)
            lObjDstDbObjItem.Sort = CType(lRowItem.Item("Sort"), Integer)
            ' FormaPlatnosci is cast from its stored number to CSposobZaplaty.EFormaPlatnosci
            ' without validation.
            lObjDstDbObjItem.FormaPlatnosci = CType(lRowItem.Item("FormaPlatnosci"), CSposobZaplaty.EFormaPlatnosci)
            lObjDstDbObjItem.PlatnoscInnaOpis = CType(lRowItem.Item("PlatnoscInnaOpis"), String)

            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CSposobZaplaty", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports VAT registers under "CRejestrVat"; Rodzaj is the numeric eRodzajVat value carried
    ''' over as is.
    ''' </summary>
    Private Function ImportRejestryVat(ByVal lObjDstDb As CDb, _
                                       ByVal lObjDataTable As DataTable, _
                                       ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CRejestrVat
        Dim lRowItem As DataRow

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CRejestrVat(lObjDstDb)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)
            lObjDstDbObjItem.Rodzaj = CType(lRowItem.Item("Rodzaj"), CRejestrVat.eRodzajVat)

            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CRejestrVat", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports bank accounts under "CRachunekBankowy". It needs the "CRejestrDokumentow" mappings
    ''' to exist and must itself run before ImportPozycjeSlownikow, which resolves
    ''' IdRachunkuBankowegoZ through these mappings.
    ''' </summary>
    Private Function ImportRachunkiBankowe(ByVal lObjDstDb As CDb, _
                                           ByVal lObjDataTable As DataTable, _
                                           ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CRachunekBankowy
        Dim lRowItem As DataRow
        Dim lObjOldNewItem As COldNewItem

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CRachunekBankowy(lObjDstDb)

            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)
            lObjDstDbObjItem.Sort = CType(lRowItem.Item("Sort"), Integer)
            lObjDstDbObjItem.NazwaBanku = CType(lRowItem.Item("NazwaBanku"), String)
            lObjDstDbObjItem.NrRachunku = CType(lRowItem.Item("NrRachunku"), String)
            lObjDstDbObjItem.RachunkiWirt = CType(lRowItem.Item("RachunkiWirt"), CApp.YesNo)
            lObjDstDbObjItem.NrKontaBank = CType(lRowItem.Item("NrKontaBank"), String)
            lObjDstDbObjItem.NrKontaRozr = CType(lRowItem.Item("NrKontaRozr"), String)
            ' FormatPlikuWb and RachunkiWirt are enum casts of the stored numbers.
            lObjDstDbObjItem.FormatPlikuWb = CType(lRowItem.Item("FormatPlikuWb"), CRachunekBankowy.eFormatPlikuWb)
            lObjDstDbObjItem.NrRachunkuGl = CType(lRowItem.Item("NrRachunkuGl"), String)
            lObjDstDbObjItem.NrKontaNieIdent = CType(lRowItem.Item("NrKontaNieIdent"), String)

            ' A non-null document register Id is translated to the new Id and loaded into a fresh
            ' CRejestrDokumentow per row. A null Id explicitly clears the property.
            If Not IsDBNull(lRowItem.Item("IdRejestruDokumentow")) Then
                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRejestrDokumentow", CType(lRowItem.Item("IdRejestruDokumentow"), Integer))
                lObjDstDbObjItem.RejestrDokumentow = New CRejestrDokumentow(lObjDstDb)
                lObjDstDbObjItem.RejestrDokumentow.Fill(lObjOldNewItem.NewId)
            Else
                lObjDstDbObjItem.RejestrDokumentow = Nothing
            End If

            lObjDstDbObjItem.NrKontaKoszty = CType(lRowItem.Item("NrKontaKoszty"), String)
            lObjDstDbObjItem.NrKontaPrzychody = CType(lRowItem.Item("NrKontaPrzychody"), String)

            lObjDstDbObjItem.TytulWplaty = CType(lRowItem.Item("TytulWplaty"), String)

            ' On failure the loop exits and the failing CRet is returned; accounts saved before it
            ' remain saved.
            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CRachunekBankowy", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports document registers under "CRejestrDokumentow". Bank accounts reference these, so
    ''' this must precede ImportRachunkiBankowe.
    ''' </summary>
    Private Function ImportRejestryDokumentow(ByVal lObjDstDb As CDb, _
                                              ByVal lObjDataTable As DataTable, _
                                              ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CRejestrDokumentow
        Dim lRowItem As DataRow

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CRejestrDokumentow(lObjDstDb)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)
            lObjDstDbObjItem.Symbol = CType(lRowItem.Item("Symbol"), String)
            ' Rola is cast to CRejestrDokumentow.eRole from its stored number.
            lObjDstDbObjItem.Rola = CType(lRowItem.Item("Rola"), CRejestrDokumentow.eRole)

            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CRejestrDokumentow", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports VAT types under "CTypVat". The CDb parameter, although named lObjSrcDb, is the
    ''' database the new objects are constructed against and saved to.
    ''' </summary>
    Private Function ImportTypyVat(ByVal lObjSrcDb As CDb,
                                    ByVal lObjDataTable As DataTable,
                                    ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CTypVat
        Dim lRowItem As DataRow

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CTypVat(lObjSrcDb)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)
            ' Rodzaj reuses the register enum CRejestrVat.eRodzajVat, and ProcentOdliczenia is
            ' converted to Decimal, so a null in either column throws.
            lObjDstDbObjItem.Rodzaj = CType(lRowItem.Item("Rodzaj"), CRejestrVat.eRodzajVat)
            lObjDstDbObjItem.TypPod = CType(lRowItem.Item("TypPod"), CTypVat.eTypPod)
            lObjDstDbObjItem.ProcentOdliczenia = CType(lRowItem.Item("ProcentOdliczenia"), Decimal)

            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult Then
                lObjOldNewItems.AddItem("CTypVat", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports countries under "CKraj", the exact key ImportPozycjeSlownikow looks up for IdKraju,
    ''' so the strings must stay identical. As in ImportTypyVat, the CDb named lObjSrcDb is the save
    ''' target.
    ''' </summary>
    Private Function ImportKraje(ByVal lObjSrcDb As CDb,
                                   ByVal lObjDataTable As DataTable,
                                   ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CKraj
        Dim lRowItem As DataRow

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CKraj(lObjSrcDb)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)
            lObjDstDbObjItem.Kod = CType(lRowItem.Item("Kod"), String)

            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult Then
                lObjOldNewItems.AddItem("CKraj", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function


    ''' <summary>
    ''' Imports record features under "CCechaZapisu", attaching each to its subgroup. It depends on
    ''' the "CPodgrupaCechyZapisu" mappings made by ImportPodgrupyCechZapisow.
    ''' </summary>
    Private Function ImportCechyZapisow(ByVal lObjSrcDb As CDb,
                                          ByVal lObjDataTable As DataTable,
                                          ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CCechaZapisu
        Dim lRowItem As DataRow

        Dim lObjCechaZapisuPodgrupa As New CCechaZapisu.CPodgrupaCechyZapisu(lObjSrcDb)
        Dim lObjOldNewByIdCechaZapisuPodgrupa As New COldNewItem
        Dim lObjCechaZapisuPodgrupaBak As COldNewItem

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CCechaZapisu(lObjSrcDb)
            lObjDstDbObjItem.Tag = "IMPORT_FROM_LAST_YEAR"

            ' The subgroup is rebuilt whenever the row's IdPodgrupy differs from
            ' lObjOldNewByIdCechaZapisuPodgrupa.OldId. The lookup result itself is kept in
            ' lObjCechaZapisuPodgrupaBak.
            If lObjOldNewByIdCechaZapisuPodgrupa.OldId <> lRowItem.Item("IdPodgrupy") Then
                lObjCechaZapisuPodgrupaBak = lObjOldNewAllItems.GetItemByOldId("CPodgrupaCechyZapisu", CType(lRowItem.Item("IdPodgrupy"), Integer))
                lObjCechaZapisuPodgrupa = New CCechaZapisu.CPodgrupaCechyZapisu(lObjSrcDb)
                lObjCechaZapisuPodgrupa.Fill(lObjCechaZapisuPodgrupaBak.NewId)
            End If

            ' Parent receives whichever subgroup object is current, so rows that skip the reload
            ' share the previous instance.
            lObjDstDbObjItem.Parent = lObjCechaZapisuPodgrupa
            lObjDstDbObjItem.Nr = CType(lRowItem.Item("Nr"), Integer)
            lObjDstDbObjItem.Sort = CType(lRowItem.Item("Sort"), Integer)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)

            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CCechaZapisu", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports feature subgroups under "CPodgrupaCechyZapisu", resolving IdGrupy through the
    ''' "CGrupaCechyZapisu" mappings. It sits between group import and feature import in the
    ''' required order.
    ''' </summary>
    Private Function ImportPodgrupyCechZapisow(ByVal lObjDstDb As CDb,
                                                ByVal lObjDataTable As DataTable,
                                                ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CCechaZapisu.CPodgrupaCechyZapisu
        Dim lRowItem As DataRow

        Dim lObjCechaZapisuGrupa As New CCechaZapisu.CGrupaCechyZapisu(lObjDstDb)
        Dim lObjOldNewByIdCechaZapisuGrupa As New COldNewItem
        Dim lObjCechaZapisuGrupaBak As COldNewItem

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CCechaZapisu.CPodgrupaCechyZapisu(lObjDstDb)
            lObjDstDbObjItem.Tag = "IMPORT_FROM_LAST_YEAR"

            ' Same reload test as for features: the group is refetched when IdGrupy differs from
            ' lObjOldNewByIdCechaZapisuGrupa.OldId, with the looked-up mapping held in
            ' lObjCechaZapisuGrupaBak.
            If lObjOldNewByIdCechaZapisuGrupa.OldId <> lRowItem.Item("IdGrupy") Then
                lObjCechaZapisuGrupaBak = lObjOldNewAllItems.GetItemByOldId("CGrupaCechyZapisu", CType(lRowItem.Item("IdGrupy"), Integer))
                lObjCechaZapisuGrupa = New CCechaZapisu.CGrupaCechyZapisu(lObjDstDb)
                lObjCechaZapisuGrupa.Fill(lObjCechaZapisuGrupaBak.NewId)
            End If

            lObjDstDbObjItem.Parent = lObjCechaZapisuGrupa
            lObjDstDbObjItem.Nr = CType(lRowItem.Item("Nr"), Integer)
            lObjDstDbObjItem.Sort = CType(lRowItem.Item("Sort"), Integer)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)

            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CPodgrupaCechyZapisu", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports feature groups under "CGrupaCechyZapisu". It has no references of its own and starts
    ''' the group, subgroup, feature chain.
    ''' </summary>
    Private Function ImportGrupyCechZapisow(ByVal lObjDstDb As CDb,
                                            ByVal lObjDataTable As DataTable,
                                            ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CCechaZapisu.CGrupaCechyZapisu
        Dim lRowItem As DataRow

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CCechaZapisu.CGrupaCechyZapisu(lObjDstDb)
            lObjDstDbObjItem.Tag = "IMPORT_FROM_LAST_YEAR"

            ' Nr and Sort are copied as is, so numbering and ordering match the source.
            lObjDstDbObjItem.Nr = CType(lRowItem.Item("Nr"), Integer)
            lObjDstDbObjItem.Sort = CType(lRowItem.Item("Sort"), Integer)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)

            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CGrupaCechyZapisu", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

    ''' <summary>
    ''' Imports units of measure under "CJm", with Typ cast to CJm.eJmTyp; like the other simple
    ''' imports, it stops at the first failed Save.
    ''' </summary>
    Private Function ImportJm(ByVal lObjDstDb As CDb,
                               ByVal lObjDataTable As DataTable,
                               ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

        Dim lRet As New CRet
        Dim lObjDstDbObjItem As CJm
        Dim lRowItem As DataRow

        For Each lRowItem In lObjDataTable.Rows

            lObjDstDbObjItem = Nothing

            lObjDstDbObjItem = New CJm(lObjDstDb)
            lObjDstDbObjItem.Nazwa = CType(lRowItem.Item("Nazwa"), String)
            lObjDstDbObjItem.Opis = CType(lRowItem.Item("Opis"), String)
            lObjDstDbObjItem.Typ = CType(lRowItem.Item("Typ"), CJm.eJmTyp)

            lRet = lObjDstDbObjItem.Save()

            If lRet.BResult = True Then
                lObjOldNewItems.AddItem("CJm", lRowItem.Item("Id"), lObjDstDbObjItem.Id)
            Else
                Exit For
            End If

        Next lRowItem

        Return lRet

    End Function

End Class
