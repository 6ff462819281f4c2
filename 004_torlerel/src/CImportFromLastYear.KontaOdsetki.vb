' Copies rows from source DataTables into new business objects in the destination database, one
' function per record kind. Each function builds a fresh object bound to lObjDstDb for every row,
' copies the columns, and saves it. Every successful save records an old-id to new-id pair in the
' lObjOldNewItems collection passed in, under a type-name key. Foreign-key columns are translated
' to destination ids through the class-level lObjOldNewAllItems collection, so a referenced kind
' must already have its mappings there before a dependent kind is imported. Most functions stop at
' the first failed Save and return that CRet, and earlier rows stay saved.
Imports torlerel.CCechaZapisu

Partial Public Class CImportFromLastYear

#Region "FN IMPORTS"
   ''' <summary>
   ''' Copies each property row into a new CNieruchomosc. Tag is set to a fixed marker string, which
   ''' no other function in this file does. UniId is copied as a plain value and is not translated
   ''' through any mapping.
   ''' </summary>
   Private Function ImportNieruchomosci(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjNieruchomosc As CNieruchomosc
      Dim lObjDataRow As DataRow

      For Each lObjDataRow In lObjDataTable.Rows
         lObjNieruchomosc = Nothing
         lObjNieruchomosc = New CNieruchomosc(lObjDstDb)

         lObjNieruchomosc.Tag = "IMPORT_FROM_LAST_YEAR"

         ' Only Id columns are checked with IsDBNull anywhere in this file, so a DBNull in a plain
         ' column such as Nazwa or Opis makes CType throw, and here that exception leaves the
         ' function.
         lObjNieruchomosc.Nazwa = CType(lObjDataRow("Nazwa"), String)
         lObjNieruchomosc.Opis = CType(lObjDataRow("Opis"), String)
         lObjNieruchomosc.Sort = CType(lObjDataRow("Sort"), Integer)
         lObjNieruchomosc.UniId = CType(lObjDataRow("UniId"), Integer)

         ' lObjRet is overwritten by every Save, so after the loop it holds the last result. After
         ' an early exit it holds the first failure, and on an empty table it holds the CRet
         ' created above.
         lObjRet = lObjNieruchomosc.Save()
         If lObjRet.BResult Then
            ' The key string has to match exactly what other imports pass to GetItemByOldId, or
            ' their lookups for this kind will not find the new id.
            lObjOldNewItems.AddItem("CNieruchomosc", CType(lObjDataRow("Id"), Integer), lObjNieruchomosc.Id)
         Else
            Exit For
         End If
      Next

      Return lObjRet
   End Function

   ''' <summary>
   ''' Builds off-book accounts. Up to four optional references (dictionary, interest kind, account
   ''' type, bank account) are each translated from an old id to the new id and then loaded from the
   ''' destination database.
   ''' </summary>
   Private Function ImportKontaPozaksiegowe(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjKontoPozaksiegowe As CKontoPozaksiegowe
      Dim lObjDataRow As DataRow
      Dim lObjOldNewItem As COldNewItem

      For Each lObjDataRow In lObjDataTable.Rows
         lObjKontoPozaksiegowe = Nothing
         lObjKontoPozaksiegowe = New CKontoPozaksiegowe(lObjDstDb)
         lObjKontoPozaksiegowe.Nazwa = CType(lObjDataRow("Nazwa"), String)
         lObjKontoPozaksiegowe.Opis = CType(lObjDataRow("Opis"), String)
         lObjKontoPozaksiegowe.Nr = CType(lObjDataRow("Nr"), Integer)
         ' Each nullable reference follows the same steps: skip it when DBNull, otherwise find the
         ' mapping under the kind's key in lObjOldNewAllItems and Fill a new destination object
         ' from NewId. The referenced kind must therefore be imported and mapped first.
         If Not IsDBNull(lObjDataRow("IdSlownika")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CSlownik", CInt(lObjDataRow("IdSlownika")))
            lObjKontoPozaksiegowe.Slownik = New CSlownik(lObjDstDb)
            lObjKontoPozaksiegowe.Slownik.Fill(lObjOldNewItem.NewId)
         End If
         lObjKontoPozaksiegowe.Rozrachunkowe = CType(lObjDataRow("Rozrachunkowe"), Boolean)
         ' The interest account number is copied as text and is not remapped, unlike the Id
         ' references.
         lObjKontoPozaksiegowe.NrKontaMaOdsetek = CType(lObjDataRow("NrKontaMaOdsetek"), String)

         lObjKontoPozaksiegowe.Akt = CType(lObjDataRow("Akt"), CApp.YesNo)
         If Not IsDBNull(lObjDataRow("IdRodzajuOdsetek")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRodzajOdsetek", CInt(lObjDataRow("IdRodzajuOdsetek")))
            lObjKontoPozaksiegowe.RodzajOdsetek = New CRodzajOdsetek(lObjDstDb)
            lObjKontoPozaksiegowe.RodzajOdsetek.Fill(lObjOldNewItem.NewId)
         End If

         If Not IsDBNull(lObjDataRow("IdTypu")) Then
            ' The "CTypKontaPoza" mappings looked up here are the ones ImportTypyKontPoza adds.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CTypKontaPoza", CInt(lObjDataRow("IdTypu")))
            lObjKontoPozaksiegowe.Typ = New CTypKontaPoza(lObjDstDb)
            lObjKontoPozaksiegowe.Typ.Fill(lObjOldNewItem.NewId)
         End If

         lObjKontoPozaksiegowe.Sprawozdanie = CType(lObjDataRow("Sprawozdanie"), CApp.YesNo)

         If Not IsDBNull(lObjDataRow("IdRachunkuBankowego")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRachunekBankowy", CInt(lObjDataRow("IdRachunkuBankowego")))
            lObjKontoPozaksiegowe.RachunekBankowy = New CRachunekBankowy(lObjDstDb)
            lObjKontoPozaksiegowe.RachunekBankowy.Fill(lObjOldNewItem.NewId)
         End If

         lObjRet = lObjKontoPozaksiegowe.Save()
         If lObjRet.BResult Then
            lObjOldNewItems.AddItem("CKontoPozaksiegowe", CType(lObjDataRow("Id"), Integer), lObjKontoPozaksiegowe.Id)
         Else
            Exit For
         End If
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Copies off-book account types. They have no references, so they can be imported before the
   ''' off-book accounts that look up their "CTypKontaPoza" mappings.
   ''' </summary>
   Private Function ImportTypyKontPoza(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjTypKontaPoza As CTypKontaPoza
      Dim lObjDataRow As DataRow

      For Each lObjDataRow In lObjDataTable.Rows

         lObjTypKontaPoza = Nothing
         lObjTypKontaPoza = New CTypKontaPoza(lObjDstDb)
         lObjTypKontaPoza.Nazwa = CType(lObjDataRow("Nazwa"), String)
         lObjTypKontaPoza.Opis = CType(lObjDataRow("Opis"), String)
         lObjTypKontaPoza.Sort = CType(lObjDataRow("Sort"), Integer)
         ' The Typ column value is cast directly to the eTypPozaksiegowy enum.
         lObjTypKontaPoza.Typ = CType(lObjDataRow("Typ"), CTypKontaPoza.eTypPozaksiegowy)

         lObjRet = lObjTypKontaPoza.Save()
         If lObjRet.BResult Then
            lObjOldNewItems.AddItem("CTypKontaPoza", CType(lObjDataRow("Id"), Integer), lObjTypKontaPoza.Id)
         Else
            Exit For
         End If
      Next

      Return lObjRet
   End Function

   ''' <summary>
   ''' Copies off-book document types field by field. There are no references to translate, and two
   ''' flags plus the role are cast straight to their enums.
   ''' </summary>
   Private Function ImportTypyDokumentowPozaksiegowych(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjTypDokumentu As CTypDokumentuPozaksiegowego
      Dim lObjDataRow As DataRow

      For Each lObjDataRow In lObjDataTable.Rows

         lObjTypDokumentu = Nothing
         lObjTypDokumentu = New CTypDokumentuPozaksiegowego(lObjDstDb)
         lObjTypDokumentu.Nazwa = CType(lObjDataRow("Nazwa"), String)
         lObjTypDokumentu.Opis = CType(lObjDataRow("Opis"), String)
         lObjTypDokumentu.Sort = CType(lObjDataRow("Sort"), Integer)
         lObjTypDokumentu.Symbol = CType(lObjDataRow("Symbol"), String)
         lObjTypDokumentu.AutoNumer = CType(lObjDataRow("AutoNumer"), CApp.YesNo)
         lObjTypDokumentu.Vat = CType(lObjDataRow("Vat"), CApp.YesNo)
         lObjTypDokumentu.Rola = CType(lObjDataRow("Rola"), CTypDokumentuPozaksiegowego.eRole)

         lObjRet = lObjTypDokumentu.Save()
         If lObjRet.BResult Then
            lObjOldNewItems.AddItem("CTypDokumentuPozaksiegowego", CType(lObjDataRow("Id"), Integer), lObjTypDokumentu.Id)
         Else
            Exit For
         End If
      Next

      Return lObjRet
   End Function

   ''' <summary>
   ''' Copies VAT rates. The three optional account references are all resolved under the "CKonto"
   ''' key, so they depend on mappings added by ImportKontaKs.
   ''' </summary>
   Private Function ImportStawkiVat(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjStawkaVat As CStawkaVat
      Dim lObjDataRow As DataRow
      Dim lObjOldNewItem As COldNewItem

      For Each lObjDataRow In lObjDataTable.Rows

         lObjStawkaVat = Nothing
         lObjStawkaVat = New CStawkaVat(lObjDstDb)
         lObjStawkaVat.Nazwa = CType(lObjDataRow("Nazwa"), String)
         lObjStawkaVat.Opis = CType(lObjDataRow("Opis"), String)
         lObjStawkaVat.Stawka = CType(lObjDataRow("Stawka"), Decimal)

         If Not IsDBNull(lObjDataRow("IdKontaVatNalezny")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CKonto", CInt(lObjDataRow("IdKontaVatNalezny")))
            lObjStawkaVat.KontoVatNalezny = New CKonto(lObjDstDb)
            ' Zero is passed as the second argument. ImportRachunkiBankowePozycjiSlownikow passes
            ' a loaded position id in the same place.
            lObjStawkaVat.KontoVatNalezny.FillIdKontaIdPozycjiSlownika(lObjOldNewItem.NewId, 0)
         End If

         If Not IsDBNull(lObjDataRow("IdKontaVatNaliczony")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CKonto", CInt(lObjDataRow("IdKontaVatNaliczony")))
            lObjStawkaVat.KontoVatNaliczony = New CKonto(lObjDstDb)
            lObjStawkaVat.KontoVatNaliczony.FillIdKontaIdPozycjiSlownika(lObjOldNewItem.NewId, 0)
         End If

         If Not IsDBNull(lObjDataRow("IdKontaVatNaleznyTerPlat")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CKonto", CInt(lObjDataRow("IdKontaVatNaleznyTerPlat")))
            lObjStawkaVat.KontoVatNaleznyTerPlat = New CKonto(lObjDstDb)
            lObjStawkaVat.KontoVatNaleznyTerPlat.FillIdKontaIdPozycjiSlownika(lObjOldNewItem.NewId, 0)
         End If

         lObjStawkaVat.SymbolPtu = CType(lObjDataRow("SymbolPtu"), String)
         lObjStawkaVat.TypPtu = CType(lObjDataRow("TypPtu"), CStawkaVat.eTypPtu)
         lObjStawkaVat.SymbolKsef = CType(lObjDataRow("SymbolKsef"), String)

         lObjRet = lObjStawkaVat.Save()
         If lObjRet.BResult Then
            lObjOldNewItems.AddItem("CStawkaVat", CType(lObjDataRow("Id"), Integer), lObjStawkaVat.Id)
         Else
            Exit For
         End If
      Next

      Return lObjRet
   End Function

   ''' <summary>
   ''' Copies book accounts, including their parent link and several optional references, and maps
   ''' each old account id to its new one under "CKonto".
   ''' </summary>
   Private Function ImportKontaKs(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjKonto As CKonto
      Dim lObjDataRow As DataRow
      ' This initial instance is only a placeholder. A new CKonto is created for every row that
      ' has a parent, so sibling accounts never share one parent object.
      Dim lObjParent As CKonto = New CKonto(lObjDstDb)
      Dim lObjOldKontoParent As New COldNewItem
      Dim lObjSlownik As CSlownik
      Dim lObjOldNewItem As COldNewItem

      For Each lObjDataRow In lObjDataTable.Rows
         lObjKonto = Nothing
         lObjKonto = New CKonto(lObjDstDb)

         ' The parent's old id must already have a "CKonto" mapping in lObjOldNewAllItems when the
         ' child row is reached. Otherwise the child cannot be linked to its parent.
         If Not IsDBNull(lObjDataRow("IdParent")) Then
            lObjOldKontoParent = lObjOldNewAllItems.GetItemByOldId("CKonto", CInt(lObjDataRow("IdParent")))
            lObjParent = New CKonto(lObjDstDb)
            lObjParent.FillIdKontaIdPozycjiSlownika(lObjOldKontoParent.NewId, 0)
            lObjKonto.Parent = lObjParent
         End If

         lObjKonto.Nazwa = CType(lObjDataRow("Nazwa"), String)
         lObjKonto.Opis = CType(lObjDataRow("Opis"), String)
         lObjKonto.Nr = CType(lObjDataRow("Nr"), Integer)
         lObjKonto.Rozrachunkowe = CType(lObjDataRow("Rozrachunkowe"), Boolean)
         lObjKonto.Bilansowe = CType(lObjDataRow("Bilansowe"), Boolean)
         lObjKonto.NrKontaMaOdsetek = CType(lObjDataRow("NrKontaMaOdsetek"), String)

         ' Unlike ImportKontaPozaksiegowe, a null dictionary column is written explicitly as
         ' Nothing.
         If Not IsDBNull(lObjDataRow("IdSlownika")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CSlownik", CInt(lObjDataRow("IdSlownika")))
            lObjSlownik = New CSlownik(lObjDstDb)
            lObjSlownik.Fill(lObjOldNewItem.NewId)
            lObjKonto.Slownik = lObjSlownik
         Else
            lObjKonto.Slownik = Nothing
         End If

         lObjKonto.Akt = CType(lObjDataRow("Akt"), CApp.YesNo)
         If Not IsDBNull(lObjDataRow("IdRodzajuOdsetek")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRodzajOdsetek", CInt(lObjDataRow("IdRodzajuOdsetek")))
            lObjKonto.RodzajOdsetek = New CRodzajOdsetek(lObjDstDb)
            lObjKonto.RodzajOdsetek.Fill(lObjOldNewItem.NewId)
         End If

         If Not IsDBNull(lObjDataRow("IdRachunkuBankowego")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CRachunekBankowy", CInt(lObjDataRow("IdRachunkuBankowego")))
            lObjKonto.RachunekBankowy = New CRachunekBankowy(lObjDstDb)
            lObjKonto.RachunekBankowy.Fill(lObjOldNewItem.NewId)
         End If

         lObjKonto.NrKonta4 = CType(lObjDataRow("NrKonta4"), String)
         lObjKonto.TypAPPK = CType(lObjDataRow("TypAPPK"), CKonto.eTypAPPK)

         ' The group type is nested inside CCechaZapisu, which is why the file imports that
         ' namespace.
         If Not IsDBNull(lObjDataRow("IdGrupyCechyZapisu")) Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CGrupaCechyZapisu", CInt(lObjDataRow("IdGrupyCechyZapisu")))
            lObjKonto.GrupaCechyZapisu = New CCechaZapisu.CGrupaCechyZapisu(lObjDstDb)
            lObjKonto.GrupaCechyZapisu.Fill(lObjOldNewItem.NewId)
         End If

         lObjKonto.WymagajCechZapisow = CType(lObjDataRow("WymagajCechZapisow"), CApp.YesNo)
         ' The three JPK_KR fields are copied as text without any change.
         lObjKonto.JPK_KR_PD_S_12_1 = CType(lObjDataRow("JPK_KR_PD_S_12_1"), String)
         lObjKonto.JPK_KR_PD_S_12_2 = CType(lObjDataRow("JPK_KR_PD_S_12_2"), String)
         lObjKonto.JPK_KR_PD_S_12_3 = CType(lObjDataRow("JPK_KR_PD_S_12_3"), String)

         lObjRet = lObjKonto.Save()
         If lObjRet.BResult Then
            lObjOldNewItems.AddItem("CKonto", CType(lObjDataRow("Id"), Integer), lObjKonto.Id)
         Else
            Exit For
         End If
      Next

      Return lObjRet
   End Function

   ''' <summary>
   ''' Copies the bank accounts attached to dictionary positions. Each row needs its position, its
   ''' book or off-book account and its bank account, all found through existing mappings.
   ''' </summary>
   Private Function ImportRachunkiBankowePozycjiSlownikow(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjPozycjaSlownikaRachunkuBankowego As CRachunekBankowyPozycjiSlownika = Nothing
      Dim lObjDataRow As DataRow = Nothing
      Dim lObjOldNewItemKonta As New COldNewItem
      Dim lObjPozycjaSlownika As CPozycjaSlownika = Nothing
      Dim lObjOldNewItemPozycjaSlownikaRachunkuBankowego As COldNewItem = New COldNewItem
      Dim lObjOldNewItemRachunekBankowy As COldNewItem = New COldNewItem

      For Each lObjDataRow In lObjDataTable.Rows

         lObjPozycjaSlownikaRachunkuBankowego = Nothing
         lObjPozycjaSlownika = Nothing
         ' Each row runs in its own Try. A lookup, cast or Fill that throws only adds an info
         ' item, and the loop moves on to the next row. A Save that returns BResult False still
         ' ends the whole loop.
         Try
            lObjOldNewItemPozycjaSlownikaRachunkuBankowego = lObjOldNewAllItems.GetItemByOldId("CPozycjaSlownika", CInt(lObjDataRow("IdPozycjiSlownika")))
            lObjPozycjaSlownika = New CPozycjaSlownika(lObjDstDb)
            lObjPozycjaSlownika.Fill(lObjOldNewItemPozycjaSlownikaRachunkuBankowego.NewId)

            ' The position must be filled before this constructor is called, because the same
            ' position's Id is passed to the account Fill below.
            lObjPozycjaSlownikaRachunkuBankowego = New CRachunekBankowyPozycjiSlownika(lObjPozycjaSlownika)

            ' For example, a row whose TypEwidencji is Pozaksiegowa resolves IdKonta under
            ' "CKontoPozaksiegowe". Any other value is stored as Ksiegi and resolved under
            ' "CKonto".
            Select Case CType(lObjDataRow("TypEwidencji"), CEwidencja.eTypEwidencji)
               Case CEwidencja.eTypEwidencji.Pozaksiegowa
                  lObjPozycjaSlownikaRachunkuBankowego.TypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa
                  lObjOldNewItemKonta = lObjOldNewAllItems.GetItemByOldId("CKontoPozaksiegowe", CInt(lObjDataRow("IdKonta")))
                  lObjPozycjaSlownikaRachunkuBankowego.Konto = New CKontoPozaksiegowe(lObjDstDb)
                  ' The Konto property holds either account class, so it is cast to the concrete
                  ' type before the call that takes the account id and the position id.
                  CType(lObjPozycjaSlownikaRachunkuBankowego.Konto, CKontoPozaksiegowe).FillIdKontaIdPozycjiSlownika(lObjOldNewItemKonta.NewId, lObjPozycjaSlownika.Id)
               Case Else
                  lObjPozycjaSlownikaRachunkuBankowego.TypEwidencji = CEwidencja.eTypEwidencji.Ksiegi
                  lObjOldNewItemKonta = lObjOldNewAllItems.GetItemByOldId("CKonto", CInt(lObjDataRow("IdKonta")))
                  lObjPozycjaSlownikaRachunkuBankowego.Konto = New CKonto(lObjDstDb)
                  CType(lObjPozycjaSlownikaRachunkuBankowego.Konto, CKonto).FillIdKontaIdPozycjiSlownika(lObjOldNewItemKonta.NewId, lObjPozycjaSlownika.Id)
            End Select

            ' IdRachunkuBankowego is not checked for DBNull here. CInt on a null value throws, and
            ' that exception is reported by the Catch below.
            lObjOldNewItemRachunekBankowy = lObjOldNewAllItems.GetItemByOldId("CRachunekBankowy", CInt(lObjDataRow("IdRachunkuBankowego")))
            lObjPozycjaSlownikaRachunkuBankowego.NrRachunku = CType(lObjDataRow("NrRachunku"), String)
            lObjPozycjaSlownikaRachunkuBankowego.Auto = CType(lObjDataRow("Auto"), CApp.YesNo)
            lObjPozycjaSlownikaRachunkuBankowego.RachunekBankowy = New CRachunekBankowy(lObjDstDb)
            lObjPozycjaSlownikaRachunkuBankowego.RachunekBankowy.Fill(lObjOldNewItemRachunekBankowy.NewId)

            lObjRet = lObjPozycjaSlownikaRachunkuBankowego.Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("CRachunekBankowyPozycjiSlownika", CType(lObjDataRow("Id"), Integer), lObjPozycjaSlownikaRachunkuBankowego.Id)
            Else
               Exit For
            End If

         Catch ex As Exception
            ' The message uses the contractor's name, or the old position id when none was loaded,
            ' so the user can find the bank account that was not copied.
            lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Nie można przenieść rachunku bankowego dla " & If(lObjPozycjaSlownika Is Nothing, lObjDataRow("IdPozycjiSlownika").ToString(), lObjPozycjaSlownika.Nazwa)))
         End Try
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Copies the email addresses of dictionary positions. It uses the same per-row Try as the bank
   ''' account import: an exception adds an info item naming the position, and a failed Save stops
   ''' the loop.
   ''' </summary>
   Private Function ImportAdresyEmailPozycjiSlownikow(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet

      Dim lObjRet As New CRet
      Dim lObjPozycjaSlownikaAdresuEmail As CAdresEmailPozycjiSlownika = Nothing
      Dim lObjDataRow As DataRow = Nothing
      Dim lObjOldNewItemPozycjaSlownika As New COldNewItem
      Dim lObjPozycjaSlownika As CPozycjaSlownika = Nothing

      For Each lObjDataRow In lObjDataTable.Rows

         lObjPozycjaSlownikaAdresuEmail = Nothing
         lObjPozycjaSlownika = Nothing
         Try
            lObjOldNewItemPozycjaSlownika = lObjOldNewAllItems.GetItemByOldId("CPozycjaSlownika", CInt(lObjDataRow("IdPozycjiSlownika")))
            lObjPozycjaSlownika = New CPozycjaSlownika(lObjDstDb)
            lObjPozycjaSlownika.Fill(lObjOldNewItemPozycjaSlownika.NewId)

            ' The address object is built from the filled destination position, so it is attached
            ' to the new position id and not the old one.
            lObjPozycjaSlownikaAdresuEmail = New CAdresEmailPozycjiSlownika(lObjPozycjaSlownika)
            lObjPozycjaSlownikaAdresuEmail.Nazwa = CType(lObjDataRow("Nazwa"), String)
            lObjPozycjaSlownikaAdresuEmail.Email = CType(lObjDataRow("Email"), String)
            lObjPozycjaSlownikaAdresuEmail.Zgoda = CType(lObjDataRow("Zgoda"), CApp.YesNo)
            lObjRet = lObjPozycjaSlownikaAdresuEmail.Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("CAdresEmailPozycjiSlownika", CType(lObjDataRow("Id"), Integer), lObjPozycjaSlownikaAdresuEmail.Id)
            Else
               Exit For
            End If

         Catch ex As Exception
            ' When the position could not be loaded, the message shows its old id from the row
            ' instead of its name.
            lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Nie można przenieść adresu email dla " & If(lObjPozycjaSlownika Is Nothing, lObjDataRow("IdPozycjiSlownika").ToString(), lObjPozycjaSlownika.Nazwa)))
         End Try
      Next
      Return lObjRet
   End Function
   ''' <summary>
   ''' Copies interest rates. Each rate belongs to an interest kind that is loaded from the
   ''' destination database and reused while consecutive rows share that kind.
   ''' </summary>
   Private Function ImportStopyOdsetek(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjStopaOdsetek As CStopaOdsetek
      Dim lObjDataRow As DataRow
      Dim lObjRodzajOd As New CRodzajOdsetek(lObjDstDb)
      Dim lObjOldRodzajOd As New COldNewItem

      For Each lObjDataRow In lObjDataTable.Rows
         lObjStopaOdsetek = Nothing

         ' The kind is looked up and reloaded only when the row's old kind id differs from the
         ' last one looked up. For kind ids 5, 5, 7 this gives two loads: one for the first row, a
         ' reuse for the second row, and a new load for 7. Sorting rows by kind means fewer loads.
         If lObjOldRodzajOd.OldId <> lObjDataRow("IdRodzajuOdsetek") Then

            lObjOldRodzajOd = lObjOldNewAllItems.GetItemByOldId("CRodzajOdsetek", CInt(lObjDataRow("IdRodzajuOdsetek")))
            lObjRodzajOd = New CRodzajOdsetek(lObjDstDb)

            lObjRodzajOd.Fill(lObjOldRodzajOd.NewId)
         End If

         ' Each rate gets its own CStopaOdsetek instance, but consecutive rates of the same kind
         ' share one CRodzajOdsetek object.
         lObjStopaOdsetek = New CStopaOdsetek(lObjRodzajOd)

         lObjStopaOdsetek.DataOd = CType(lObjDataRow("DataOd"), Date)
         lObjStopaOdsetek.DataDo = CType(lObjDataRow("DataDo"), Date)
         lObjStopaOdsetek.Stopa = CType(lObjDataRow("Stopa"), Decimal)

         lObjRet = lObjStopaOdsetek.Save()

         If lObjRet.BResult Then
            lObjOldNewItems.AddItem("CStopaOdsetek", CType(lObjDataRow("Id"), Integer), lObjStopaOdsetek.Id)
         Else
            Exit For
         End If
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Copies interest kinds with only their name and description. The "CRodzajOdsetek" mappings
   ''' added here are what the account and rate imports look up.
   ''' </summary>
   Private Function ImportRodzajeOdsetek(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjRodzajOd As CRodzajOdsetek
      Dim lObjDataRow As DataRow

      For Each lObjDataRow In lObjDataTable.Rows
         lObjRodzajOd = Nothing
         lObjRodzajOd = New CRodzajOdsetek(lObjDstDb)

         lObjRodzajOd.Nazwa = CType(lObjDataRow("Nazwa"), String)
         lObjRodzajOd.Opis = CType(lObjDataRow("Opis"), String)

         ' Save is called without parentheses, which VB allows. It works the same as the other
         ' Save() calls.
         lObjRet = lObjRodzajOd.Save
         If lObjRet.BResult Then
            lObjOldNewItems.AddItem("CRodzajOdsetek", CType(lObjDataRow("Id"), Integer), lObjRodzajOd.Id)
         Else
            Exit For
         End If
      Next

      Return lObjRet
   End Function
#End Region

End Class
