' Recreates rows from source DataTables as new objects in a destination database, one method per
' kind of object. Each method builds a fresh object bound to the destination CDb for every row,
' copies the row's columns onto it and saves it. On success it records the pair of source Id and
' new Id in the passed COldNewItemsCollection, under the class name. References to other objects
' are translated by looking the source id up in lObjOldNewAllItems, so the kinds they point to
' must be present there before the method runs: formats before their fields and before banks,
' banks before their registers and branches, and groups, units and VAT rates before goods. Every
' method stops at the first failed save and returns that CRet.
Partial Public Class CImportFromLastYear

#Region "import pomocnicze i ksiegowe"

   ''' <summary>
   ''' Creates one COpisPozycjiDokumentu per row from three plain columns; it reads no mappings, so
   ''' it has no ordering need on the other imports.
   ''' </summary>
   Private Function ImportOpisyPozycjiDokumentow(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjOpis As COpisPozycjiDokumentu
      Dim lObjDr As DataRow

      For Each lObjDr In lObjDataTable.Rows
         lObjOpis = Nothing
         lObjOpis = New COpisPozycjiDokumentu(lObjDstDb)
         With lObjOpis
            .Nazwa = lObjDr("Nazwa")
            .Opis = lObjDr("Opis")
            .Sort = lObjDr("Sort")

            ' Save's CRet replaces lObjRet on each pass, so the returned value is that of the last
            ' row saved or of the row that failed; with an empty table the CRet created at the top
            ' is returned untouched.
            lObjRet = .Save()
            If lObjRet.BResult Then
               ' The mapping is keyed by class name and source Id; a source row with Id 12 saved
               ' as new Id 40 is recorded as ("COpisPozycjiDokumentu", 12, 40), and later imports
               ' use such entries to translate references.
               lObjOldNewItems.AddItem("COpisPozycjiDokumentu", lObjDr("Id"), .Id)
            Else
               ' Stops at the first failed save; rows already saved stay saved and mapped, and
               ' later rows are not attempted.
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Creates the fields of export formats; each field is built against its parent CFormatEkspPP in
   ''' the destination, found by translating the row's IdFormatuEkspPP through the "CFormatEkspPP"
   ''' mappings.
   ''' </summary>
   Private Function ImportPolaFormatowEkspPP(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjPole As CPoleEkspPP
      Dim lObjDr As DataRow
      ' Holds the parent format for the current run of rows; it is replaced only when the parent
      ' id changes.
      Dim lObjFormatEkspPP As New CFormatEkspPP(lObjDstDb)
      Dim lObjOldNewItem As New COldNewItem
      For Each lObjDr In lObjDataTable.Rows
         lObjPole = Nothing

         ' Parent cache: the lookup and Fill run only when this row's IdFormatuEkspPP differs from
         ' the OldId last looked up, so rows with parent ids 5, 5, 7 cause two lookups, not three;
         ' unsorted rows still work but repeat lookups.
         If lObjOldNewItem.OldId <> lObjDr("IdFormatuEkspPP") Then
            ' Reads lObjOldNewAllItems, not the lObjOldNewItems parameter, so the formats must
            ' already be present there; the NewId of the returned item loads the destination
            ' format.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CFormatEkspPP", lObjDr("IdFormatuEkspPP"))
            ' A new instance is made instead of refilling the previous one, so fields already
            ' created keep the parent object they were built with.
            lObjFormatEkspPP = New CFormatEkspPP(lObjDstDb)
            lObjFormatEkspPP.Fill(lObjOldNewItem.NewId)
         End If

         ' The field is bound to its parent through the CBaseDbObject constructor rather than to
         ' lObjDstDb directly.
         lObjPole = New CPoleEkspPP(CType(lObjFormatEkspPP, CBaseDbObject))
         With lObjPole
            ' Every column below is copied as stored; none of them is translated through a
            ' mapping.
            .Nazwa = lObjDr("Nazwa")
            .Sort = lObjDr("Sort")
            .TypPola = lObjDr("TypPola")
            .TypWartosci = lObjDr("TypWartosci")
            .IloscPodpol = lObjDr("IloscPodpol")
            .DlugoscPodpola = lObjDr("DlugoscPodpola")
            .SeparatorPodpol = lObjDr("SeparatorPodpol")
            .SeparatorDziesietny = lObjDr("SeparatorDziesietny")
            .StalaWartosc = lObjDr("StalaWartosc")
            .FormatString = lObjDr("FormatString")
            .MinDlugosc = lObjDr("MinDlugosc")
            .MaxDlugosc = lObjDr("MaxDlugosc")
            .StalaDlaTypuPrzelewu = lObjDr("StalaDlaTypuPrzelewu")
            .FormulaDlaTypuPrzelewu = lObjDr("FormulaDlaTypuPrzelewu")

            lObjRet = .Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("CPoleEkspPP", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Creates export formats from plain columns; the "CFormatEkspPP" entries it records are what
   ''' ImportPolaFormatowEkspPP and ImportBanki look up, so those need them in lObjOldNewAllItems
   ''' first.
   ''' </summary>
   Private Function ImportFormatyEkspPP(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjFormat As CFormatEkspPP
      Dim lObjDr As DataRow
      Dim lObjOldNewItem As New COldNewItem

      For Each lObjDr In lObjDataTable.Rows
         lObjFormat = Nothing
         lObjFormat = New CFormatEkspPP(lObjDstDb)
         With lObjFormat
            .Nazwa = lObjDr("Nazwa")
            .TypPliku = lObjDr("TypPliku")
            .SeparatorPol = lObjDr("SeparatorPol")
            .SeparatorTekstu = lObjDr("SeparatorTekstu")
            .CodePage = lObjDr("CodePage")

            lObjRet = .Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("CFormatEkspPP", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Copies CSV format definitions column by column. All values, including every NrPola column and
   ''' the code lists, are copied verbatim and no id is translated, so this method has no ordering
   ''' need on other imports.
   ''' </summary>
   Private Function ImportFormatyWbCsv(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjFormat As CFormatWbCsv
      Dim lObjDr As DataRow
      Dim lObjOldNewItem As New COldNewItem

      For Each lObjDr In lObjDataTable.Rows
         lObjFormat = Nothing
         lObjFormat = New CFormatWbCsv(lObjDstDb)
         With lObjFormat
            .Nazwa = lObjDr("Nazwa")
            .CodePage = lObjDr("CodePage")
            .LineEndType = lObjDr("LineEndType")
            .DateFormat = lObjDr("DateFormat")
            .SepField = lObjDr("SepField")
            .SepMultiTextField = lObjDr("SepMultiTextField")
            .SepDec = lObjDr("SepDec")
            .HeaderRow = lObjDr("HeaderRow")
            .FooterRow = lObjDr("FooterRow")
            .NrPolaDataOperacji = lObjDr("NrPolaDataOperacji")
            .NrPolaKwotaOperacji = lObjDr("NrPolaKwotaOperacji")
            .KwotaWGroszach = lObjDr("KwotaWGroszach")
            .TypRodzajuOperacji = lObjDr("TypRodzajuOperacji")
            .NrPolaKodRodzajuOperacji = lObjDr("NrPolaKodRodzajuOperacji")
            .TypRodzajuOperacjiKodyWplat = lObjDr("TypRodzajuOperacjiKodyWplat")
            .TypRodzajuOperacjiKodyWyplat = lObjDr("TypRodzajuOperacjiKodyWyplat")
            .RachunekGl = lObjDr("RachunekGl")
            .NrPolaRachunekGlWplata = lObjDr("NrPolaRachunekGlWplata")
            .NrPolaRachunekGlWyplata = lObjDr("NrPolaRachunekGlWyplata")
            .NrPolaRachunekGlNaglowek = lObjDr("NrPolaRachunekGlNaglowek")
            .RachunekKontrah = lObjDr("RachunekKontrah")
            .NrPolaRachunekKontrahWplata = lObjDr("NrPolaRachunekKontrahWplata")
            .NrPolaRachunekKontrahWyplata = lObjDr("NrPolaRachunekKontrahWyplata")
            .NrPolaKontrahInfo01Wplata = lObjDr("NrPolaKontrahInfo01Wplata")
            .NrPolaKontrahInfo02Wplata = lObjDr("NrPolaKontrahInfo02Wplata")
            .NrPolaKontrahInfo03Wplata = lObjDr("NrPolaKontrahInfo03Wplata")
            .NrPolaKontrahInfo04Wplata = lObjDr("NrPolaKontrahInfo04Wplata")
            .NrPolaKontrahInfo01Wyplata = lObjDr("NrPolaKontrahInfo01Wyplata")
            .NrPolaKontrahInfo02Wyplata = lObjDr("NrPolaKontrahInfo02Wyplata")
            .NrPolaKontrahInfo03Wyplata = lObjDr("NrPolaKontrahInfo03Wyplata")
            .NrPolaKontrahInfo04Wyplata = lObjDr("NrPolaKontrahInfo04Wyplata")
            .KontrahInfo02 = lObjDr("KontrahInfo02")
            .KontrahInfo03 = lObjDr("KontrahInfo03")
            .KontrahInfo04 = lObjDr("KontrahInfo04")
            .NrPolaTresc01 = lObjDr("NrPolaTresc01")
            .NrPolaTresc02 = lObjDr("NrPolaTresc02")
            .NrPolaTresc03 = lObjDr("NrPolaTresc03")
            .NrPolaTresc04 = lObjDr("NrPolaTresc04")
            .Tresc02 = lObjDr("Tresc02")
            .Tresc03 = lObjDr("Tresc03")
            .Tresc04 = lObjDr("Tresc04")
            .TrescDolaczKontrah = lObjDr("TrescDolaczKontrah")
            .RachunekWirt = lObjDr("RachunekWirt")
            .NrPolaRachunekWirt = lObjDr("NrPolaRachunekWirt")
            .RachunekWirtPoprzFraza = lObjDr("RachunekWirtPoprzFraza")
            .RachunekWirtFraza = lObjDr("RachunekWirtFraza")
            .RachunekWirtIloscZnakow = lObjDr("RachunekWirtIloscZnakow")
            .KosztyPrzychody = lObjDr("KosztyPrzychody")
            .NrPolaKosztyPrzychody = lObjDr("NrPolaKosztyPrzychody")
            .KosztyKody = lObjDr("KosztyKody")
            .PrzychodyKody = lObjDr("PrzychodyKody")

            lObjRet = .Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("CFormatWbCsv", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Creates CFolderPrzesylekEmail objects from Nazwa, Sort and Kontekst, copied unchanged, and
   ''' records their "CFolderPrzesylekEmail" mappings.
   ''' </summary>
   Private Function ImportFolderyPrzesylekEmail(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjFolder As CFolderPrzesylekEmail
      Dim lObjDr As DataRow

      For Each lObjDr In lObjDataTable.Rows
         lObjFolder = Nothing
         lObjFolder = New CFolderPrzesylekEmail(lObjDstDb)
         With lObjFolder
            .Nazwa = lObjDr("Nazwa")
            .Sort = lObjDr("Sort")
            .Kontekst = lObjDr("Kontekst")

            lObjRet = .Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("CFolderPrzesylekEmail", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Creates bank registers under their CBank, translated from IdBanku through the "CBank"
   ''' mappings, so the results of ImportBanki must be in lObjOldNewAllItems first.
   ''' </summary>
   Private Function ImportEwidencjeBankow(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjEwidn As CEwidencjaBanku
      Dim lObjDr As DataRow
      Dim lObjBnk As New CBank(lObjDstDb)
      Dim lObjOldNewItem As New COldNewItem

      For Each lObjDr In lObjDataTable.Rows
         lObjEwidn = Nothing

         ' Same parent cache as for format fields: the bank is looked up and reloaded only when
         ' IdBanku differs from the id last looked up.
         If lObjOldNewItem.OldId <> lObjDr("IdBanku") Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CBank", lObjDr("IdBanku"))
            lObjBnk = New CBank(lObjDstDb)
            lObjBnk.Fill(lObjOldNewItem.NewId)
         End If

         ' The register is constructed against the bank object, not against lObjDstDb, which ties
         ' it to the destination bank.
         lObjEwidn = New CEwidencjaBanku(CType(lObjBnk, CBaseDbObject))
         With lObjEwidn
            .Sort = lObjDr("Sort")
            .SymbolEwidencji = lObjDr("SymbolEwidencji")

            lObjRet = .Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("CEwidencjaBanku", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Creates bank branches with the same parent lookup and caching as ImportEwidencjeBankow; only
   ''' Identyfikator is copied from the row.
   ''' </summary>
   Private Function ImportOddzialyBankow(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjOddzial As COddzialBanku
      Dim lObjDr As DataRow
      Dim lObjBank As New CBank(lObjDstDb)
      Dim lObjOldNewItem As New COldNewItem
      For Each lObjDr In lObjDataTable.Rows
         lObjOddzial = Nothing

         ' Reloads the bank only when IdBanku changes from the id last looked up, so rows grouped
         ' by bank cost one lookup per bank.
         If lObjOldNewItem.OldId <> lObjDr("IdBanku") Then
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CBank", lObjDr("IdBanku"))
            lObjBank = New CBank(lObjDstDb)
            lObjBank.Fill(lObjOldNewItem.NewId)
         End If

         lObjOddzial = New COddzialBanku(CType(lObjBank, CBaseDbObject))
         With lObjOddzial
            .Identyfikator = lObjDr("Identyfikator")

            lObjRet = .Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("COddzialBanku", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Creates banks and links each to its export format; unlike the child imports, the format is
   ''' looked up and filled for every row, with no caching.
   ''' </summary>
   Private Function ImportBanki(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjBank As CBank
      Dim lObjDr As DataRow
      Dim lObjOldNewItem As New COldNewItem

      For Each lObjDr In lObjDataTable.Rows
         lObjBank = Nothing
         lObjBank = New CBank(lObjDstDb)
         With lObjBank
            .Nazwa = lObjDr("Nazwa")
            .Identyfikator = lObjDr("Identyfikator")
            ' IdFormatuEkspPP is translated through the "CFormatEkspPP" mappings, so
            ' ImportFormatyEkspPP results must be in lObjOldNewAllItems first; the bank then
            ' refers to a destination format loaded from the new id.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CFormatEkspPP", lObjDr("IdFormatuEkspPP"))
            .FormatEkspPP = New CFormatEkspPP(lObjDstDb)
            .FormatEkspPP.Fill(lObjOldNewItem.NewId)

            lObjRet = .Save()
            If lObjRet.BResult Then
               ' ImportEwidencjeBankow and ImportOddzialyBankow resolve IdBanku against these
               ' "CBank" entries.
               lObjOldNewItems.AddItem("CBank", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

#End Region

#Region "import dwpen"

   ''' <summary>
   ''' Creates goods and translates three references, to the goods group, unit and VAT rate, through
   ''' their mappings, so the CGrupaTowarow, CJm and CStawkaVat entries must exist beforehand.
   ''' </summary>
   Private Function ImportTowary(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjTow As CTowar
      Dim lObjDr As DataRow
      Dim lObjOldNewItem As New COldNewItem

      For Each lObjDr In lObjDataTable.Rows
         lObjTow = Nothing
         lObjTow = New CTowar(lObjDstDb)
         With lObjTow
            ' Marks the object as created by this import; only the goods, goods group and
            ' warehouse imports set this Tag.
            .Tag = "IMPORT_FROM_LAST_YEAR"
            .Nazwa = lObjDr("Nazwa")
            .Opis = lObjDr("Opis")
            .Sort = lObjDr("Sort")
            ' UniId is carried over unchanged, so the destination object shares it with its source
            ' row.
            .UniId = lObjDr("UniId")
            .CenaBrutto = lObjDr("CenaBrutto")
            .CenaNetto = lObjDr("CenaNetto")
            ' lObjOldNewItem is overwritten by each of the three lookups, so each Fill must follow
            ' its own lookup directly, as it does here.
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CGrupaTowarow", lObjDr("IdGrupyTowarow"))
            .GrupaTowarow = New CGrupaTowarow(lObjDstDb)
            .GrupaTowarow.Fill(lObjOldNewItem.NewId)
            .IloscNaDok = lObjDr("IloscNaDok")
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CJm", lObjDr("IdJm"))
            .Jm = New CJm(lObjDstDb)
            .Jm.Fill(lObjOldNewItem.NewId)
            .NrKontaMaNetto = lObjDr("NrKontaMaNetto")
            .ObslugaMagazynu = lObjDr("ObslugaMagazynu")
            .OpisDod = lObjDr("OpisDod")
            .Pkwiu = lObjDr("Pkwiu")
            .Precyzja = lObjDr("Precyzja")
            .StanMin = lObjDr("StanMin")
            lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CStawkaVat", lObjDr("IdStawkiVat"))
            .StawkaVat = New CStawkaVat(lObjDstDb)
            .StawkaVat.Fill(lObjOldNewItem.NewId)
            .VatOd = lObjDr("VatOd")
            .Waga = lObjDr("Waga")
            .JPK_GTU = lObjDr("JPK_GTU")
            .Zwolnienie = lObjDr("Zwolnienie")
            .ZwolnieniePrzepis = lObjDr("ZwolnieniePrzepis")

            lObjRet = .Save()
            If lObjRet.BResult Then
               ' Recorded under "CTowar" with the source Id and the new Id.
               lObjOldNewItems.AddItem("CTowar", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Creates goods groups; ImportTowary resolves IdGrupyTowarow against the "CGrupaTowarow"
   ''' entries recorded here, so this method has to run first.
   ''' </summary>
   Private Function ImportGrupyTowarow(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjGT As CGrupaTowarow
      Dim lObjDr As DataRow
      Dim lObjOldNewItem As New COldNewItem

      For Each lObjDr In lObjDataTable.Rows
         lObjGT = Nothing
         lObjGT = New CGrupaTowarow(lObjDstDb)
         With lObjGT
            .Tag = "IMPORT_FROM_LAST_YEAR"
            .Nazwa = lObjDr("Nazwa")
            .Opis = lObjDr("Opis")
            .Sort = lObjDr("Sort")
            .UniId = lObjDr("UniId")
            .NrKonta3 = lObjDr("NrKonta3")
            .NrKonta4 = lObjDr("NrKonta4")
            .NrKonta5 = lObjDr("NrKonta5")

            lObjRet = .Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("CGrupaTowarow", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function

   ''' <summary>
   ''' Creates warehouses from plain columns with the import Tag and records their "CMagazyn"
   ''' mappings.
   ''' </summary>
   Private Function ImportMagazyny(lObjDstDb As CDb, lObjDataTable As System.Data.DataTable, lObjOldNewItems As COldNewItemsCollection) As CRet
      Dim lObjRet As New CRet
      Dim lObjMag As CMagazyn
      Dim lObjDr As DataRow
      Dim lObjOldNewItem As New COldNewItem

      For Each lObjDr In lObjDataTable.Rows
         lObjMag = Nothing
         lObjMag = New CMagazyn(lObjDstDb)
         With lObjMag
            .Tag = "IMPORT_FROM_LAST_YEAR"
            .Nazwa = lObjDr("Nazwa")
            .CenaEwidencyjna = lObjDr("CenaEwidencyjna")
            .NrKonta = lObjDr("NrKonta")
            .NrKontaVatNaliczony = lObjDr("NrKontaVatNaliczony")
            ' IdTypu is assigned straight to Typ without a mapping lookup, so the type value stays
            ' as it was in the source.
            .Typ = lObjDr("IdTypu")
            .Opis = lObjDr("Opis")
            .Sort = lObjDr("Sort")
            .Symbol = lObjDr("Symbol")
            .UniId = lObjDr("UniId")
            .NrKontaRozlZakupu = lObjDr("NrKontaRozlZakupu")

            lObjRet = .Save()
            If lObjRet.BResult Then
               lObjOldNewItems.AddItem("CMagazyn", lObjDr("Id"), .Id)
            Else
               Exit For
            End If
         End With
      Next
      Return lObjRet
   End Function


#End Region

End Class
