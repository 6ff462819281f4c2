' Copies one year's settlement setup into a destination database, one table at a time. Each Import
' method walks the rows of a source DataTable and builds the matching object on lObjDstDb. It
' copies the plain columns and resolves each foreign key by looking up the old id in
' lObjOldNewAllItems, then filling a new object with the mapped new id. After each successful
' Save, the row's old Id and the object's new Id are added to lObjOldNewItems under the type's
' name, so a table can be imported only after the tables it references have been recorded. Each
' method stops at the first failed Save and returns that CRet; otherwise it returns the last
' Save's result, or an untouched New CRet when the table is empty.
Partial Public Class CImportFromLastYear
  ''' <summary>
  ''' Imports the items of KS templates. Each row's IdWzorca must already map to a CWzorzecKs in
  ''' lObjOldNewAllItems, so the templates have to be imported and recorded first.
  ''' </summary>
  Private Function ImportPozycjeWzorcowKs(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjPozycjaWzorcaKs As CPozycjaWzorcaKs
    Dim lObjRow As System.Data.DataRow
    Dim lObjOldNewItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      ' Only this import catches exceptions, one row at a time. The message goes into lObjRet and
      ' the loop stops, as it does after a failed Save, so the returned result is that failure.
      Try
        ' A new object is made for each row, so no value from the previous row carries over into
        ' this Save.
        lObjPozycjaWzorcaKs = Nothing
        lObjPozycjaWzorcaKs = New CPozycjaWzorcaKs(lObjDstDb)
        ' Example: a row with IdWzorca 5, whose template was saved as 31, gets NewId 31, and
        ' Parent is then loaded from the destination by that id.
        lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CWzorzecKs), CType(lObjRow!IdWzorca, Int32))
        lObjPozycjaWzorcaKs.Parent = New CWzorzecKs(lObjDstDb)
        lObjPozycjaWzorcaKs.Parent.Fill(lObjOldNewItem.NewId)
        lObjPozycjaWzorcaKs.Nazwa = CStr(lObjRow!Nazwa)
        lObjPozycjaWzorcaKs.Opis = CStr(lObjRow!Opis)
        lObjPozycjaWzorcaKs.Sort = CType(lObjRow!Sort, Int32)
        ' The Save result replaces lObjRet each time, so after the loop it holds the last row's
        ' outcome, or the failing one after Exit For.
        lObjRet = lObjPozycjaWzorcaKs.Save
        If lObjRet.BResult = True Then
          ' Records the pair, for example old Id 12 and new Id 88, under "CPozycjaWzorcaKs", so
          ' later rows that point at old item 12 can be resolved.
          lObjOldNewItems.AddItem(NameOf(CPozycjaWzorcaKs), CType(lObjRow!Id, Int32), lObjPozycjaWzorcaKs.Id)
        Else : Exit For
        End If
      Catch ex As Exception
        lObjRet = New CRet(False, ex.Message)
        Exit For
      End Try
    Next
    ' Rows saved before a failure are not undone here; the caller only sees the returned CRet.
    Return lObjRet
  End Function
  ''' <summary>
  ''' Templates carry no foreign keys in this import, only their own columns, so no mapping has to
  ''' exist before this runs. The CWzorzecKs pairs it records are what ImportPozycjeWzorcowKs looks
  ''' up.
  ''' </summary>
  Private Function ImportWzorceKs(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjWzorzecKs As CWzorzecKs
    Dim lObjRow As System.Data.DataRow

    For Each lObjRow In lObjDataTable.Rows
      lObjWzorzecKs = Nothing
      lObjWzorzecKs = New CWzorzecKs(lObjDstDb)
      lObjWzorzecKs.Nazwa = CStr(lObjRow!Nazwa)
      lObjWzorzecKs.Opis = CStr(lObjRow!Opis)
      lObjWzorzecKs.NazwaKwoty = CStr(lObjRow!NazwaKwoty)
      ' Typ is stored as a number and cast straight to CWzorzecKs.ETyp; the cast does not check
      ' that the number has a named member.
      lObjWzorzecKs.Typ = CType(lObjRow!Typ, CWzorzecKs.ETyp)
      lObjRet = lObjWzorzecKs.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CWzorzecKs), CType(lObjRow!Id, Int32), lObjWzorzecKs.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports the links between settlement types and meter types. Both CTypRozliczenia and
  ''' CTypMiernika pairs must be recorded before this runs.
  ''' </summary>
  Private Function ImportTypyMiernikowTypowRozliczen(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjTypMiernikaTypuRozliczenia As CTypMiernikaTypuRozliczenia
    Dim lObjRow As System.Data.DataRow
    Dim lObjOldNewItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjTypMiernikaTypuRozliczenia = Nothing
      lObjTypMiernikaTypuRozliczenia = New CTypMiernikaTypuRozliczenia(lObjDstDb)
      ' lObjOldNewItem is used for both lookups. The second lookup overwrites it only after Parent
      ' has been filled from the first.
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CTypRozliczenia), CType(lObjRow!IdTypuRozliczenia, Int32))
      lObjTypMiernikaTypuRozliczenia.Parent = New CTypRozliczenia(lObjDstDb)
      lObjTypMiernikaTypuRozliczenia.Parent.Fill(lObjOldNewItem.NewId)
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CTypMiernika), CType(lObjRow!IdTypuMiernika, Int32))
      lObjTypMiernikaTypuRozliczenia.TypMiernika = New CTypMiernika(lObjDstDb)
      lObjTypMiernikaTypuRozliczenia.TypMiernika.Fill(lObjOldNewItem.NewId)
      ' Only the two references are set; the link row has no other columns copied.
      lObjRet = lObjTypMiernikaTypuRozliczenia.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CTypMiernikaTypuRozliczenia), CType(lObjRow!Id, Int32), lObjTypMiernikaTypuRozliczenia.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports the components of settlement types with the same two-lookup pattern, needing
  ''' CTypRozliczenia and CSkladnik pairs.
  ''' </summary>
  Private Function ImportSkladnikiTypowRozliczen(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjSkladnikTypuRozliczenia As CSkladnikTypuRozliczenia
    Dim lObjRow As System.Data.DataRow
    Dim lObjOldNewItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjSkladnikTypuRozliczenia = Nothing
      lObjSkladnikTypuRozliczenia = New CSkladnikTypuRozliczenia(lObjDstDb)
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CTypRozliczenia), CType(lObjRow!IdTypuRozliczenia, Int32))
      lObjSkladnikTypuRozliczenia.Parent = New CTypRozliczenia(lObjDstDb)
      lObjSkladnikTypuRozliczenia.Parent.Fill(lObjOldNewItem.NewId)
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CSkladnik), CType(lObjRow!IdSkladnika, Int32))
      lObjSkladnikTypuRozliczenia.Skladnik = New CSkladnik(lObjDstDb)
      lObjSkladnikTypuRozliczenia.Skladnik.Fill(lObjOldNewItem.NewId)
      lObjRet = lObjSkladnikTypuRozliczenia.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CSkladnikTypuRozliczenia), CType(lObjRow!Id, Int32), lObjSkladnikTypuRozliczenia.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Same shape as ImportSkladnikiTypowRozliczen, but rows become CDodPozycjaTypuRozliczenia and
  ''' are recorded under that name, so the two sets of pairs stay apart even when old ids overlap.
  ''' </summary>
  Private Function ImportDodPozycjeTypowRozliczen(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjDodPozycjaTypuRozliczenia As CDodPozycjaTypuRozliczenia
    Dim lObjRow As System.Data.DataRow
    Dim lObjOldNewItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjDodPozycjaTypuRozliczenia = Nothing
      lObjDodPozycjaTypuRozliczenia = New CDodPozycjaTypuRozliczenia(lObjDstDb)
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CTypRozliczenia), CType(lObjRow!IdTypuRozliczenia, Int32))
      lObjDodPozycjaTypuRozliczenia.Parent = New CTypRozliczenia(lObjDstDb)
      lObjDodPozycjaTypuRozliczenia.Parent.Fill(lObjOldNewItem.NewId)
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CSkladnik), CType(lObjRow!IdSkladnika, Int32))
      lObjDodPozycjaTypuRozliczenia.Skladnik = New CSkladnik(lObjDstDb)
      lObjDodPozycjaTypuRozliczenia.Skladnik.Fill(lObjOldNewItem.NewId)
      lObjRet = lObjDodPozycjaTypuRozliczenia.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CDodPozycjaTypuRozliczenia), CType(lObjRow!Id, Int32), lObjDodPozycjaTypuRozliczenia.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports settlement types. The CTypRozliczenia pairs recorded here are the parents that the
  ''' three settlement-type child imports look up, so this must run before them.
  ''' </summary>
  Private Function ImportTypyRozliczen(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjTypRozliczenia As CTypRozliczenia
    Dim lObjRow As System.Data.DataRow
    Dim lObjOldNewItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjTypRozliczenia = Nothing
      lObjTypRozliczenia = New CTypRozliczenia(lObjDstDb)
      lObjTypRozliczenia.Nazwa = CStr(lObjRow!Nazwa)
      lObjTypRozliczenia.Opis = CStr(lObjRow!Opis)
      ' Typ, and the ObInfEnCieplna flag below, are cast directly from their stored numbers to the
      ' enums.
      lObjTypRozliczenia.Typ = CType(lObjRow!Typ, CTypRozliczenia.ETypRozliczenia)
      lObjTypRozliczenia.ObInfEnCieplna = CType(lObjRow!ObInfEnCieplna, CApp.YesNo)
      lObjTypRozliczenia.ObInfEnCieplnaKontaktyDoOrg = CStr(lObjRow!ObInfEnCieplnaKontaktyDoOrg)
      lObjTypRozliczenia.ObInfEnCieplnaWww = CStr(lObjRow!ObInfEnCieplnaWww)
      lObjTypRozliczenia.ObInfEnCieplnaProcedury = CStr(lObjRow!ObInfEnCieplnaProcedury)
      ' The rent document type is read without a DBNull check, unlike the VAT document type below,
      ' so every row must carry an IdTypuDokumentuCzynszowego that maps to a
      ' CTypDokumentuCzynszowego.
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CTypDokumentuCzynszowego), CType(lObjRow!IdTypuDokumentuCzynszowego, Int32))
      lObjTypRozliczenia.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(lObjDstDb)
      lObjTypRozliczenia.TypDokumentuCzynszowego.Fill(lObjOldNewItem.NewId)
      ' When IdTypuDokumentuCzynszowegoVat is null, TypDokumentuCzynszowegoVat is not assigned and
      ' keeps whatever the new object starts with.
      If IsDBNull(lObjRow!IdTypuDokumentuCzynszowegoVat) = False Then
        lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CTypDokumentuCzynszowego), CType(lObjRow!IdTypuDokumentuCzynszowegoVat, Int32))
        lObjTypRozliczenia.TypDokumentuCzynszowegoVat = New CTypDokumentuCzynszowego(lObjDstDb)
        lObjTypRozliczenia.TypDokumentuCzynszowegoVat.Fill(lObjOldNewItem.NewId)
      End If
      lObjRet = lObjTypRozliczenia.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CTypRozliczenia), CType(lObjRow!Id, Int32), lObjTypRozliczenia.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports meter assignments to flats. It needs CLokal and CMiernik pairs, and reads Wskaznik and
  ''' WspWyrownawczy as decimals.
  ''' </summary>
  Private Function ImportMiernikiLokali(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjMiernikLokalu As CMiernikLokalu
    Dim lObjRow As System.Data.DataRow
    Dim lObjLokal As New CLokal
    ' lObjOldNewItem is created once and is only compared in the loop below, never assigned.
    Dim lObjOldNewItem As New COldNewItem
    Dim lObjItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjMiernikLokalu = Nothing
      lObjMiernikLokalu = New CMiernikLokalu(lObjDstDb)

      ' When the row's IdLokalu differs from lObjOldNewItem.OldId, the flat is looked up and
      ' loaded again. When they are equal, the current lObjLokal is kept; at first that is the
      ' CLokal built without lObjDstDb.
      If lObjOldNewItem.OldId <> lObjRow!IdLokalu Then
        lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CLokal), CType(lObjRow!IdLokalu, Int32))
        lObjLokal = New CLokal(lObjDstDb)
        lObjLokal.Fill(lObjItem.NewId)
      End If
      ' Parent gets a reference to lObjLokal, so rows that keep the same flat share one CLokal
      ' instance.
      lObjMiernikLokalu.Parent = lObjLokal
      ' lObjItem is reused for the meter lookup; the flat's pair is no longer needed once
      ' lObjLokal is filled.
      lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CMiernik), CType(lObjRow!IdMiernika, Int32))
      lObjMiernikLokalu.Miernik = New CMiernik(lObjDstDb)
      lObjMiernikLokalu.Miernik.Fill(lObjItem.NewId)
      lObjMiernikLokalu.Wskaznik = CDec(lObjRow!Wskaznik)
      lObjMiernikLokalu.Aktywny = CType(lObjRow!Aktywny, CApp.YesNo)
      lObjMiernikLokalu.WspWyrownawczy = CDec(lObjRow!WspWyrownawczy)
      lObjRet = lObjMiernikLokalu.Save
      If lObjRet.BResult = True Then
        ' The key is the literal "CMiernikLokalu", the same text NameOf(CMiernikLokalu) gives, so
        ' lookups by that name find these pairs.
        lObjOldNewItems.AddItem("CMiernikLokalu", CType(lObjRow!Id, Int32), lObjMiernikLokalu.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports meters. It needs CTypMiernika pairs, and the CMiernik pairs it records are what
  ''' ImportMiernikiLokali resolves.
  ''' </summary>
  Private Function ImportMierniki(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjMiernik As CMiernik
    Dim lObjRow As System.Data.DataRow
    Dim lObjOldNewItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjMiernik = Nothing
      lObjMiernik = New CMiernik(lObjDstDb)
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CTypMiernika), CType(lObjRow!IdTypuMiernika, Int32))
      lObjMiernik.TypMiernika = New CTypMiernika(lObjDstDb)
      lObjMiernik.TypMiernika.Fill(lObjOldNewItem.NewId)
      lObjMiernik.NrMiernika = CStr(lObjRow!NrMiernika)
      ' Besides the pair added to lObjOldNewItems, the old id is also kept on the meter itself as
      ' LastYearId.
      lObjMiernik.LastYearId = CInt(lObjRow!Id)
      ' CDate needs a real date here; a DBNull in DataDo makes the conversion throw.
      lObjMiernik.DataDo = CDate(lObjRow!DataDo)
      lObjRet = lObjMiernik.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CMiernik), CType(lObjRow!Id, Int32), lObjMiernik.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports the components of meter types. It needs CTypMiernika and CSkladnik pairs recorded
  ''' earlier.
  ''' </summary>
  Private Function ImportSkladnikiTypowMiernikow(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjSkladnikTypuMiernika As CSkladnikTypuMiernika
    Dim lObjRow As System.Data.DataRow
    Dim lObjOldNewItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjSkladnikTypuMiernika = Nothing
      lObjSkladnikTypuMiernika = New CSkladnikTypuMiernika(lObjDstDb)
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CTypMiernika), CType(lObjRow!IdTypuMiernika, Int32))
      lObjSkladnikTypuMiernika.Parent = New CTypMiernika(lObjDstDb)
      lObjSkladnikTypuMiernika.Parent.Fill(lObjOldNewItem.NewId)
      lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CSkladnik), CType(lObjRow!IdSkladnika, Int32))
      lObjSkladnikTypuMiernika.Skladnik = New CSkladnik(lObjDstDb)
      lObjSkladnikTypuMiernika.Skladnik.Fill(lObjOldNewItem.NewId)
      lObjRet = lObjSkladnikTypuMiernika.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CSkladnikTypuMiernika), CType(lObjRow!Id, Int32), lObjSkladnikTypuMiernika.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports meter types. Only the unit of measure may be null; every other column is converted
  ''' unconditionally.
  ''' </summary>
  Private Function ImportTypyMiernikow(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjTypMiernika As CTypMiernika
    Dim lObjRow As System.Data.DataRow
    Dim lObjOldNewItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjTypMiernika = Nothing
      lObjTypMiernika = New CTypMiernika(lObjDstDb)
      lObjTypMiernika.Symbol = CStr(lObjRow!Symbol)
      lObjTypMiernika.Nazwa = CStr(lObjRow!Nazwa)
      lObjTypMiernika.Opis = CStr(lObjRow!Opis)
      lObjTypMiernika.StanPoprzedni = CType(lObjRow!StanPoprzedni, CApp.YesNo)
      lObjTypMiernika.RodzajPomiaru = CType(lObjRow!RodzajPomiaru, CTypMiernika.eRodzajPomiaru)
      ' Jm stays unassigned when IdJm is null; otherwise it is resolved through the CJm pairs.
      If IsDBNull(lObjRow!IdJm) = False Then
        lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CJm), CType(lObjRow!IdJm, Int32))
        lObjTypMiernika.Jm = New CJm(lObjDstDb)
        lObjTypMiernika.Jm.Fill(lObjOldNewItem.NewId)
      End If
      lObjTypMiernika.CenaDodOplaty = CDec(lObjRow!CenaDodOplaty)
      lObjRet = lObjTypMiernika.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CTypMiernika), CType(lObjRow!Id, Int32), lObjTypMiernika.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports the payers of flats with up to three dictionary lookups per row: payer, owner and an
  ''' optional recipient, all resolved as CPozycjaSlownika.
  ''' </summary>
  Private Function ImportPlatnicyLokali(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjPlatnikLokalu As CPlatnikLokalu
    Dim lObjRow As System.Data.DataRow
    ' Here the starting lObjLokal is built on lObjDstDb, unlike in ImportMiernikiLokali and
    ' ImportSkladnikiDlaLokalu.
    Dim lObjLokal As New CLokal(lObjDstDb)
    Dim lObjOldNewItem As New COldNewItem
    Dim lObjItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjPlatnikLokalu = Nothing
      lObjPlatnikLokalu = New CPlatnikLokalu(lObjDstDb)
      ' Same test as in ImportMiernikiLokali: the flat is loaded again only when IdLokalu differs
      ' from lObjOldNewItem.OldId.
      If lObjOldNewItem.OldId <> lObjRow!IdLokalu Then
        lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CLokal), CType(lObjRow!IdLokalu, Int32))
        lObjLokal = New CLokal(lObjDstDb)
        lObjLokal.Fill(lObjItem.NewId)
      End If
      lObjPlatnikLokalu.Parent = lObjLokal
      lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CPozycjaSlownika), CType(lObjRow!IdPlatnika, Int32))
      lObjPlatnikLokalu.Platnik = New CPozycjaSlownika(lObjDstDb)
      lObjPlatnikLokalu.Platnik.Fill(lObjItem.NewId)
      ' lObjItem still holds the pair found for IdPlatnika. For example, IdPlatnika 15 and
      ' IdWlasciciela 15 skip the lookup, while IdWlasciciela 22 is looked up and gets its own
      ' object.
      If lObjItem.OldId <> lObjRow!IdWlasciciela Then
        lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CPozycjaSlownika), CType(lObjRow!IdWlasciciela, Int32))
        lObjPlatnikLokalu.Wlasciciel = New CPozycjaSlownika(lObjDstDb)
        lObjPlatnikLokalu.Wlasciciel.Fill(lObjItem.NewId)
      Else
        ' Owner and payer become the same instance, so a change made through one is seen through
        ' the other.
        lObjPlatnikLokalu.Wlasciciel = lObjPlatnikLokalu.Platnik
      End If
      lObjPlatnikLokalu.DataOd = CDate(lObjRow!DataOd)
      lObjPlatnikLokalu.DataDo = CDate(lObjRow!DataDo)
      ' The recipient is optional: when IdOdbiorcy is null, Odbiorca is not assigned.
      If IsDBNull(lObjRow!IdOdbiorcy) = False Then
        lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CPozycjaSlownika), CType(lObjRow!IdOdbiorcy, Int32))
        lObjPlatnikLokalu.Odbiorca = New CPozycjaSlownika(lObjDstDb)
        lObjPlatnikLokalu.Odbiorca.Fill(lObjItem.NewId)
      End If

      lObjPlatnikLokalu.InneKontoWn = CType(lObjRow!InneKontoWn, CApp.YesNo)
      ' The account number is copied as text here, not resolved to a CKonto as KontoMaNetto is in
      ' ImportSkladnikiDlaLokalu.
      lObjPlatnikLokalu.NrKontaWn = CStr(lObjRow!NrKontaWn)
      lObjRet = lObjPlatnikLokalu.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CPlatnikLokalu), CType(lObjRow!Id, Int32), lObjPlatnikLokalu.Id)
      Else : Exit For
      End If

    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports the people of flats. It needs CLokal, CRodzajOsobyLokalu and CPozycjaSlownika pairs,
  ''' with the flat loaded under the same test as the other flat imports.
  ''' </summary>
  Private Function ImportOsobyLokali(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjOsobaLokalu As COsobaLokalu
    Dim lObjRow As System.Data.DataRow
    Dim lObjLokal As New CLokal(lObjDstDb)
    Dim lObjOldNewItem As New COldNewItem
    Dim lObjItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjOsobaLokalu = Nothing
      lObjOsobaLokalu = New COsobaLokalu(lObjDstDb)
      If lObjOldNewItem.OldId <> lObjRow!IdLokalu Then
        lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CLokal), CType(lObjRow!IdLokalu, Int32))
        lObjLokal = New CLokal(lObjDstDb)
        lObjLokal.Fill(lObjItem.NewId)
      End If
      lObjOsobaLokalu.Parent = lObjLokal
      lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CRodzajOsobyLokalu), CType(lObjRow!IdRodzajuOsoby, Int32))
      lObjOsobaLokalu.RodzajOsoby = New CRodzajOsobyLokalu(lObjDstDb)
      lObjOsobaLokalu.RodzajOsoby.Fill(lObjItem.NewId)
      lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CPozycjaSlownika), CType(lObjRow!IdOsoby, Int32))
      lObjOsobaLokalu.Osoba = New CPozycjaSlownika(lObjDstDb)
      lObjOsobaLokalu.Osoba.Fill(lObjItem.NewId)
      ' UdzialWLokalu is copied as a decimal share with no check against the other people of the
      ' same flat.
      lObjOsobaLokalu.UdzialWLokalu = CDec(lObjRow!UdzialWLokalu)
      lObjRet = lObjOsobaLokalu.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(COsobaLokalu), CType(lObjRow!Id, Int32), lObjOsobaLokalu.Id)
      Else : Exit For
      End If
    Next
    Return lObjRet
  End Function
  ''' <summary>
  ''' Imports the components set per flat, the import with the most references. Skladnik, Jm,
  ''' StawkaVat and TypDokumentuCzynszowego are required, CechaZapisu is optional, and KontoMaNetto
  ''' is found by account number.
  ''' </summary>
  Private Function ImportSkladnikiDlaLokalu(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
    Dim lObjRet As New CRet
    Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu
    Dim lObjRow As System.Data.DataRow
    Dim lObjLokal As New CLokal
    Dim lObjOldNewItem As New COldNewItem
    Dim lObjItem As COldNewItem

    For Each lObjRow In lObjDataTable.Rows
      lObjSkladnikDlaLokalu = Nothing
      lObjSkladnikDlaLokalu = New CSkladnikDlaLokalu(lObjDstDb)
      ' Same flat test as the other flat imports; here the starting lObjLokal is built without
      ' lObjDstDb.
      If lObjOldNewItem.OldId <> lObjRow!IdLokalu Then
        lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CLokal), CType(lObjRow!IdLokalu, Int32))
        lObjLokal = New CLokal(lObjDstDb)
        lObjLokal.Fill(lObjItem.NewId)
      End If
      lObjSkladnikDlaLokalu.Parent = lObjLokal
      lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CSkladnik), CType(lObjRow!IdSkladnika, Int32))
      lObjSkladnikDlaLokalu.Skladnik = New CSkladnik(lObjDstDb)
      lObjSkladnikDlaLokalu.Skladnik.Fill(lObjItem.NewId)
      lObjSkladnikDlaLokalu.Ilosc = CDec(lObjRow!Ilosc)
      lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CJm), CType(lObjRow!IdJm, Int32))
      lObjSkladnikDlaLokalu.Jm = New CJm(lObjDstDb)
      lObjSkladnikDlaLokalu.Jm.Fill(lObjItem.NewId)
      lObjSkladnikDlaLokalu.CenaNetto = CDec(lObjRow!CenaNetto)
      lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CStawkaVat), CType(lObjRow!IdStawkiVat, Int32))
      lObjSkladnikDlaLokalu.StawkaVat = New CStawkaVat(lObjDstDb)
      lObjSkladnikDlaLokalu.StawkaVat.Fill(lObjItem.NewId)
      ' CenaNetto and CenaBrutto are both copied as stored; gross is not recalculated from net and
      ' StawkaVat here.
      lObjSkladnikDlaLokalu.CenaBrutto = CDec(lObjRow!CenaBrutto)
      lObjSkladnikDlaLokalu.Akt = CType(lObjRow!Akt, CApp.YesNo)
      lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CTypDokumentuCzynszowego), CType(lObjRow!IdTypuDokumentuCzynszowego, Int32))
      lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(lObjDstDb)
      lObjSkladnikDlaLokalu.TypDokumentuCzynszowego.Fill(lObjItem.NewId)
      ' The InnyTypDokumentuCzynszowego flag is copied, but TypDokumentuCzynszowego above is
      ' resolved whatever its value.
      lObjSkladnikDlaLokalu.InnyTypDokumentuCzynszowego = CType(lObjRow!InnyTypDokumentuCzynszowego, CApp.YesNo)
      lObjSkladnikDlaLokalu.InneKontoMaNetto = CType(lObjRow!InneKontoMaNetto, CApp.YesNo)
      ' The account is loaded from the destination by its number through FillByNrKonta, not
      ' through the id pairs, and only when the flag is Yes; with No, KontoMaNetto is set to
      ' Nothing.
      If lObjSkladnikDlaLokalu.InneKontoMaNetto = CApp.YesNo.Yes Then
        Dim lObjKonto As New CKonto(lObjDstDb)
        lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaMaNetto))
        lObjSkladnikDlaLokalu.KontoMaNetto = lObjKonto
      Else
        lObjSkladnikDlaLokalu.KontoMaNetto = Nothing
      End If
      ' Unlike the optional references in the other imports, a null IdCechyZapisu sets CechaZapisu
      ' explicitly to Nothing.
      If IsDBNull(lObjRow!IdCechyZapisu) = False Then
        lObjItem = lObjOldNewAllItems.GetItemByOldId(NameOf(CCechaZapisu), CType(lObjRow!IdCechyZapisu, Int32))
        lObjSkladnikDlaLokalu.CechaZapisu = New CCechaZapisu(lObjDstDb)
        lObjSkladnikDlaLokalu.CechaZapisu.Fill(lObjItem.NewId)
      Else
        lObjSkladnikDlaLokalu.CechaZapisu = Nothing
      End If
      lObjRet = lObjSkladnikDlaLokalu.Save
      If lObjRet.BResult = True Then
        lObjOldNewItems.AddItem(NameOf(CSkladnikDlaLokalu), CType(lObjRow!Id, Int32), lObjSkladnikDlaLokalu.Id)
      Else : Exit For
      End If
    Next
    ' Returns the last Save's result, or the first failing one, as in every import here.
    Return lObjRet
  End Function
End Class
