Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Xunit

' Rules of the program's own code that jobs rest on and that run without SQL Server.
<Collection("App")>
Public Class RulesTests

    Public Sub New()
        If IsNothing(MdlMain.ObjApp) Then MdlMain.ObjApp = New CApp
    End Sub

    ' The program runs under the Polish culture (decimal comma); amounts are parsed and formatted in it.
    Private Shared Sub InPolish(lAction As Action)
        Dim lCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        Try
            lAction()
        Finally
            Thread.CurrentThread.CurrentCulture = lCulture
        End Try
    End Sub

    ' SPRNIP (CKsefTools.SprawdzNumeryNipKontrahentow) and the KSeF checks.
    <Fact>
    Public Sub NipChecksum()
        Assert.True(CApp.ValidateNip("1234563218"))
        Assert.False(CApp.ValidateNip("1234563217"))
        Assert.False(CApp.ValidateNip("123456321"))
        Assert.False(CApp.ValidateNip("123 563218"))
        Assert.False(CApp.ValidateNip("12345632x8"))
        ' The internal id of a KSeF recipient is a valid NIP, "-" and five digits.
        Assert.True(CApp.ValidateIDWew("1234563218-00001"))
        Assert.False(CApp.ValidateIDWew("1234563217-00001"))
    End Sub

    ' A contractor's bank account in FrmNewPozycjaSlownikaKsef.
    <Fact>
    Public Sub BankAccountCheckDigits()
        Assert.True(CApp.ValidateRachunekBankowyIBAN("61109010140000071219812874"))
        Assert.False(CApp.ValidateRachunekBankowyIBAN("61109010140000071219812875"))
        Assert.False(CApp.ValidateRachunekBankowyIBAN("PL61109010140000071219812874"))
        Assert.False(CApp.ValidateRachunekBankowyIBAN("6110901014000007121981287A"))
    End Sub

    ' Users' passwords are stored encrypted (CUser) and handed to the KSeF module as Base64.
    <Fact>
    Public Sub PasswordRoundTrips()
        Dim lObjCr As New CSimpleCr
        Dim lBytes() As Byte = lObjCr.EnCrypt("Hasło-1")
        Assert.NotEqual(Text.Encoding.Unicode.GetBytes("Hasło-1"), lBytes)
        Assert.Equal("Hasło-1", lObjCr.DeCrypt(lBytes))
        ' An empty password is stored as NULL.
        Assert.Null(lObjCr.EnCrypt(""))

        Dim lObjUser As New CUser
        lObjUser.Haslo = "Zażółć"
        Assert.Equal("Zażółć", lObjCr.DecryptString(lObjUser.HasloAsBase64Crypted()))
        Assert.Equal("", lObjCr.DecryptString("nie base64"))
    End Sub

    ' The licence gate: no user.key here, so no signature verifies.
    <Fact>
    Public Sub LicenceRefusedWithoutValidSignature()
        Dim lObjOwner As New CLicenseOwner(MdlMain.ObjApp.Db)
        lObjOwner.Wersja = Left(Application.ProductVersion, 2)
        Dim lRet As CRet = lObjOwner.IsRegistered()
        Assert.False(lRet.BResult)
        Assert.Equal("Błędna sygnatura licencji!", lRet(0))

        lObjOwner.Sygnatura = Convert.ToBase64String(New Byte(127) {})
        lObjOwner.SFKrs = CApp.YesNo.Yes
        Assert.False(lObjOwner.IsRegistered().BResult)
        Assert.False(lObjOwner.IsSFKrs)
    End Sub

    ' The payment QR code printed on rent documents and reminders (CReportDokCzPowZbDok and others).
    <Fact>
    Public Sub QrPaymentStringAndBitmap()
        Dim lStr As String = CApp.QrCodePayString("1234563218", "61109010140000071219812874", -123.45D, "Spółdzielnia ""Dom"" Mieszkaniowa", " ", "PL")
        Assert.Equal("1234563218|PL|61109010140000071219812874|012345|Spółdzielnia Dom Mie|Opłaty|||", lStr)
        lStr = CApp.QrCodePayString("1234563218", "61109010140000071219812874", 5D, "SM", New String("T"c, 40))
        Assert.Equal("1234563218|PL|61109010140000071219812874|000500|SM|" & New String("T"c, 32) & "|||", lStr)

        Dim lBytes() As Byte = CApp.QrCodeBitmap(lStr, 0, 2, CApp.EQrCodeErrorCorrection.L)
        Using lImage As Image = Image.FromStream(New MemoryStream(lBytes))
            Assert.Equal(lImage.Width, lImage.Height)
            Assert.Equal(0, lImage.Width Mod 2)
            Assert.True(lImage.Width >= 21 * 2)
        End Using
        ' Text beyond a QR code's capacity gives no bitmap.
        Assert.Null(CApp.QrCodeBitmap(New String("x"c, 5000)))
    End Sub

    ' The gross amount in words on rent and sales documents (PVSlownie).
    <Fact>
    Public Sub AmountInWords()
        Assert.Equal("jeden mil. dwieście trzydzieści cztery tys. pięćset sześćdziesiąt siedem zł i 89/100", PVSlownie(1234567.89D))
        Assert.Equal("dwieście czternaście zł i 05/100", PVSlownie(214.05D))
        Assert.Equal("minus dwanaście zł i 50/100", PVSlownie(-12.5D))
        Assert.Equal("zero zł i 00/100", PVSlownie(0D))
    End Sub

    ' Net, gross and VAT of document items (CToolsKwota), and amounts typed or imported (PVToDecimal).
    <Fact>
    Public Sub VatAmountsAndParsing()
        InPolish(Sub()
                     Dim lObjKwota As New CToolsKwota
                     Assert.Equal(100D, lObjKwota.GetKwotaNetto(123D, 23D))
                     Assert.Equal(12300D, lObjKwota.GetKwotaBrutto(10000D, 23D))
                     Assert.Equal(23D, lObjKwota.GetKwotaVat(123D, 23D, CApp.eVatOd.Brutto))
                     Assert.Equal(0.8D, lObjKwota.GetKwotaVat(9.99D, 8D, CApp.eVatOd.Netto))
                     Assert.Equal(1234.57D, PVToDecimal("1 234.567"))
                     Assert.Equal(1234.567D, PVToDecimal("1234,567", -1))
                 End Sub)
    End Sub

    ' Księgi > Dokumenty > Import (frmTxtImportFile, PVGalderel layout): a line outside a DOK header's
    ' document, here entry lines before the first header, is stepped over and the reading ends.
    <Fact>
    Public Sub GalderelImportStepsOverLinesOutsideADocument()
        Dim lObjFile As New CTxtImportFilePVGalderel
        InPolish(Sub() Assert.True(lObjFile.CreateRowsCollection({"ZAP;WN;10.00;201-01;;1;Czynsz", "ZAK;MA;10.00;700-01;;2;Czynsz"}).BResult))
        Dim lTask As Tasks.Task(Of CRet) = Tasks.Task.Run(Function() lObjFile.CreateDokumentyKsImport())
        Assert.True(lTask.Wait(TimeSpan.FromSeconds(10)), "CreateDokumentyKsImport does not end")
        Assert.True(lTask.Result.BResult)
        Assert.Empty(lObjFile.Dokumenty)
    End Sub

    ' Month bounds: days of a rent item's period (frmDokumentCzynszowy), the transfer-order filter
    ' (CFiltrPaczkiPolecenPrzelewu) and the monthly average of settlements (CDokumentRozliczenia).
    <Fact>
    Public Sub MonthBounds()
        Assert.Equal(New Date(2024, 2, 1), PVFirstDateOfMonth(New Date(2024, 2, 10, 15, 30, 0)))
        Assert.Equal(New Date(2024, 2, 29, 23, 59, 59), PVLastDateOfMonth(New Date(2024, 2, 10)))
        Assert.Equal(New Date(2023, 12, 31, 23, 59, 59), PVLastDateOfMonth(New Date(2023, 12, 31, 23, 59, 59)))
        Assert.Equal(29L, DateDiff(DateInterval.Day, PVFirstDateOfMonth(New Date(2024, 2, 10)), PVLastDateOfMonth(New Date(2024, 2, 20))) + 1)
        Assert.Equal(30, CApp.SredniaIloscDniNaMiesiac(New Date(2024, 1, 15), New Date(2024, 3, 2)))
    End Sub

    ' Lokale.csv and the other files of Import danych (CImportDataTxt): a field holding a lone double
    ' quote loses the quote and keeps the row's other fields.
    <Fact>
    Public Sub ImportDataRowWithUnmatchedQuote()
        Dim lObjImport As New CImportDataTxt(New CBaseImportData.CImportDataParams)
        Dim lObjMethod As Reflection.MethodInfo = GetType(CImportDataTxt).GetMethod("PrepareFileRowsText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim lRows() As String = CType(lObjMethod.Invoke(lObjImport, New Object() {New String() {"EW;12;Lokal 5 ""narożny;Długa 5"}}), String())
        Assert.Equal("EW;12;Lokal 5 narożny;Długa 5", lRows(0))
    End Sub

    ' Meter readings (Rozliczenia > Import odczytów), FILA and Hydrolink files: a row with too few
    ' fields is listed for the user, and the file is not refused with an index error.
    <Fact>
    Public Sub MeterReadingRowsWithTooFewFields()
        Dim lStrFile As String = Path.GetTempFileName()
        Try
            File.WriteAllText(lStrFile, "A;B;C" & vbCrLf & "1;2;3;4", Text.Encoding.GetEncoding(1250))
            For Each lObjImport As CBaseImportFileOdczyty In New CBaseImportFileOdczyty() {New CImportFileOdczytyFila(lStrFile), New CImportFileOdczytyHydrolink(lStrFile)}
                Dim lRet As CRet = lObjImport.LoadFile()
                Assert.False(lRet.BResult)
                Assert.Equal(2, lObjImport.InfoList.Count)
                Assert.StartsWith("Niezgodna ilość pól w wierszu nr 1!", CType(lObjImport.InfoList(1), CInfoListItem).Opis)
                Assert.StartsWith("Niezgodna ilość pól w wierszu nr 2!", CType(lObjImport.InfoList(2), CInfoListItem).Opis)
            Next
        Finally
            File.Delete(lStrFile)
        End Try
    End Sub

    ' Plan kont > copy from another ewidencja (CEwImportKontaKs): an account linked to a bank account
    ' keeps the link, through the bank account imported before it.
    <Fact>
    Public Sub ChartOfAccountsImportKeepsBankAccount()
        Dim lObjMap As New COldNewItemsCollection
        lObjMap.AddItem("CRachunekBankowy", 7, 3)
        Dim lObjTable As New DataTable("tbKonta")
        For Each lStrCol As String In {"IdSlownika", "Akt", "Bilansowe", "Nazwa", "Nr", "NrKontaMaOdsetek", "Opis", "IdRachunkuBankowego", "Rozrachunkowe"}
            lObjTable.Columns.Add(lStrCol)
        Next
        Dim lObjRow As DataRow = lObjTable.Rows.Add(DBNull.Value, 1, True, "Bank", 131, "", "", 7, False)
        Dim lObjKonto As New CKonto(New CDb)
        Dim lObjMethod As Reflection.MethodInfo = GetType(CEwImportKontaKs).GetMethod("FillDbObject", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim lRet As CRet = CType(lObjMethod.Invoke(New CEwImportKontaKs(New CDb, New CDb, lObjMap), New Object() {lObjKonto, lObjRow}), CRet)
        Assert.True(lRet.BResult, lRet.Description)
        Assert.NotNull(lObjKonto.RachunekBankowy)
    End Sub

    ' A vote or poll (tbGlosowania) saved without an attachment holds NULL in ZalBinaryData and
    ' loads as a record without one.
    <Fact>
    Public Sub VotingWithoutAttachmentLoads()
        Dim lObjTable As New DataTable("tbGlosowania")
        For Each lStrCol As String In {"CrDateTime", "UpDateTime", "Data", "DataOd", "DataDo"}
            lObjTable.Columns.Add(lStrCol, GetType(Date))
        Next
        For Each lStrCol As String In {"OwnerId", "Rodzaj", "Sposob", "Elvonix"}
            lObjTable.Columns.Add(lStrCol, GetType(Integer))
        Next
        For Each lStrCol As String In {"Nazwa", "Opis", "Tresc", "ZalFileName"}
            lObjTable.Columns.Add(lStrCol, GetType(String))
        Next
        lObjTable.Columns.Add("ZalBinaryData", GetType(Byte()))
        lObjTable.Rows.Add(#3/1/2024#, #3/1/2024#, #3/1/2024#, #3/1/2024#, #3/31/2024#, 1, 0, 0, 0, "Uchwała nr 1/2024", "", "Treść uchwały", "", DBNull.Value)

        Dim lObjGlosowanie As New CGlosowanie(New CDb)
        GetType(CGlosowanie).GetMethod("FillObjectFromDb", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lObjGlosowanie, New Object() {lObjTable.Rows(0)})
        Assert.Equal("Treść uchwały", lObjGlosowanie.Tresc)
        Assert.False(lObjGlosowanie.IsZalacznik)
    End Sub

    ' Formulas of financial statement items (CBasePozycjaRaportu, CSFKrsBasePozycjaBRZR): * and / left to right.
    <Fact>
    Public Sub FormulaDivisionAndMultiplicationLeftToRight()
        InPolish(Sub()
                     Dim lObjTools As New CFormulaTools
                     Dim lDecWynik As Decimal
                     Assert.True(lObjTools.Calculate("8/2*2", lDecWynik).BResult)
                     Assert.Equal(8D, lDecWynik)
                 End Sub)
    End Sub

    ' A period filter switched on with no period (CFiltrRozliczenia, CFiltrFormularze) selects rows with no period.
    <Fact>
    Public Sub PeriodFilterWithoutPeriodSelectsRowsWithNoPeriod()
        Dim lObjFiltr As New CFiltrOkres("IdOkresu", Nothing)
        lObjFiltr.Is = True
        Dim lObjCmd As New CSqlCommand
        lObjFiltr.UpdateSqlCommand(lObjCmd)
        Assert.Equal("IdOkresu IS NULL", lObjCmd.WhereItems(0))
    End Sub

    ' A transfer-order export file (CFormatEkspPP.GetLines): an empty first field keeps its column.
    <Fact>
    Public Sub TransferExportKeepsColumnAfterEmptyFirstField()
        Dim lObjFormat As New CFormatEkspPP
        lObjFormat.SeparatorTekstu = ""
        ' The bank number of an ordering account not yet typed in is empty.
        For Each lTyp As CPoleEkspPP.eTypWartosci In {CPoleEkspPP.eTypWartosci.NrRozliczZlec, CPoleEkspPP.eTypWartosci.KwotaWGroszach}
            Dim lObjPole As New CPoleEkspPP(lObjFormat)
            lObjPole.TypPola = CPoleEkspPP.eTypPola.Numeryczne
            lObjPole.TypWartosci = lTyp
            lObjFormat.Pola.Add(lObjPole)
        Next
        Dim lObjPaczka As New CPaczkaPolecenPrzelewu
        lObjPaczka.PoleceniaPrzelewu.Add(New CPoleceniePrzelewu(lObjPaczka))
        Assert.Equal(",0" & vbCrLf, lObjFormat.GetLines(lObjPaczka))
    End Sub

    ' Totals of the VAT-7 returns (Przelicz): a surplus brought forward in P_42 is split into the
    ' refund P_57, the sum of the refund terms typed in, and the rest carried forward. Where P_61 is
    ' the 180-day term, the rest goes to P_62; VAT-7K(11) has three terms and carries in P_61.
    <Fact>
    Public Sub VatReturnSplitsTheSurplusIntoRefundAndCarryForward()
        For Each lForm As CBaseFormularz In New CBaseFormularz() {New CVat7K_14, New CVat7K_12, New CVat7_18}
            lForm.PreparePola()
            lForm.SetPoleValue("P_42", "1000")
            lForm.SetPoleValue("P_61", "300")
            lForm.Przelicz()
            Assert.Equal(300D, CType(lForm.GetPole("P_61"), CPoleFormularzaDec).Value)
            Assert.Equal(300D, CType(lForm.GetPole("P_57"), CPoleFormularzaDec).Value)
            Assert.Equal(700D, CType(lForm.GetPole("P_62"), CPoleFormularzaDec).Value)
        Next
        Dim lK11 As New CVat7K_11
        lK11.PreparePola()
        lK11.SetPoleValue("P_42", "1000")
        lK11.SetPoleValue("P_59", "300")
        lK11.Przelicz()
        Assert.Equal(300D, CType(lK11.GetPole("P_57"), CPoleFormularzaDec).Value)
        Assert.Equal(700D, CType(lK11.GetPole("P_61"), CPoleFormularzaDec).Value)
    End Sub

    ' A text field of a transfer export format (CFormatEkspPP) with equal minimum and maximum length is
    ' written at exactly that length: padded with spaces, or cut.
    <Fact>
    Public Sub TransferExportFixedLengthTextField()
        Dim lObjPole As New CPoleEkspPP(New CFormatEkspPP)
        lObjPole.TypPola = CPoleEkspPP.eTypPola.Tekst
        lObjPole.TypWartosci = CPoleEkspPP.eTypWartosci.NazwaBenef
        lObjPole.MinDlugosc = 8
        lObjPole.MaxDlugosc = 8
        Dim lObjPrzelew As New CPoleceniePrzelewu
        lObjPrzelew.NazwaBenef = "Jan"
        Assert.Equal("Jan     ", lObjPole.GetValueFromPrzelew(lObjPrzelew))
        lObjPrzelew.NazwaBenef = "Spółdzielnia Mieszkaniowa"
        Assert.Equal("Spółdzie", lObjPole.GetValueFromPrzelew(lObjPrzelew))
    End Sub

    ' Sub-field text of a transfer export line (CFormatEkspPP.GetLines) loses the format's field
    ' separator, as plain text does, so a comma in a title adds no field.
    <Fact>
    Public Sub TransferExportSubFieldTextHasNoFieldSeparator()
        Dim lObjFormat As New CFormatEkspPP
        For Each lTyp As CPoleEkspPP.eTypWartosci In {CPoleEkspPP.eTypWartosci.TytulPlatnosci, CPoleEkspPP.eTypWartosci.InfoDod}
            Dim lObjPole As New CPoleEkspPP(lObjFormat)
            lObjPole.TypPola = CPoleEkspPP.eTypPola.PodpolaTekst
            lObjPole.TypWartosci = lTyp
            lObjPole.IloscPodpol = 2
            lObjPole.DlugoscPodpola = 35
            lObjFormat.Pola.Add(lObjPole)
        Next
        Dim lObjPaczka As New CPaczkaPolecenPrzelewu
        Dim lObjPrzelew As New CPoleceniePrzelewu(lObjPaczka)
        lObjPrzelew.TytulPlatnosci = "Czynsz 03/2024, lokal 5"
        lObjPrzelew.InfoDod = "Nota 7, korekta"
        lObjPaczka.PoleceniaPrzelewu.Add(lObjPrzelew)
        Assert.Equal("""Czynsz 03/2024 lokal 5|"",""Nota 7 korekta""" & vbCrLf, lObjFormat.GetLines(lObjPaczka))
    End Sub

    ' A transfer export format may leave its text separator empty (CFormatEkspPP.GetLines then writes
    ' text bare): its text and sub-field text fields are written, without the field separator.
    <Fact>
    Public Sub TransferExportWithoutTextSeparator()
        Dim lObjFormat As New CFormatEkspPP
        lObjFormat.SeparatorTekstu = ""
        For Each lTypPola As CPoleEkspPP.eTypPola In {CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypPola.PodpolaTekst}
            Dim lObjPole As New CPoleEkspPP(lObjFormat)
            lObjPole.TypPola = lTypPola
            lObjPole.TypWartosci = CPoleEkspPP.eTypWartosci.TytulPlatnosci
            lObjPole.IloscPodpol = 2
            lObjPole.DlugoscPodpola = 35
            lObjFormat.Pola.Add(lObjPole)
        Next
        Dim lObjPaczka As New CPaczkaPolecenPrzelewu
        Dim lObjPrzelew As New CPoleceniePrzelewu(lObjPaczka)
        lObjPrzelew.TytulPlatnosci = "Czynsz 03/2024, lokal 5"
        lObjPaczka.PoleceniaPrzelewu.Add(lObjPrzelew)
        Assert.Equal("Czynsz 03/2024 lokal 5,Czynsz 03/2024 lokal 5|" & vbCrLf, lObjFormat.GetLines(lObjPaczka))
    End Sub

    ' Automatic numbering of a ledger statement (CZestawienieKs): top-level items are numbered by their
    ' position, and sub-items carry their parent's number.
    <Fact>
    Public Sub StatementAutoNumbering()
        Dim lObjZest As New CZestawienieKs
        Dim lObjPozycje As New CPozycjeZestawieniaKs(lObjZest)
        Dim lObjPierwsza As New CPozycjaZestawieniaKs(lObjZest)
        lObjPozycje.Add(lObjPierwsza)
        Dim lObjDruga As New CPozycjaZestawieniaKs(lObjZest)
        lObjPozycje.Add(lObjDruga)
        Dim lObjPodpozycje As New CPozycjeZestawieniaKs(lObjDruga)
        Dim lObjPodpozycja As New CPozycjaZestawieniaKs(lObjDruga)
        lObjPodpozycje.Add(lObjPodpozycja)
        Assert.Equal("1.", lObjPierwsza.Lp)
        Assert.Equal("2.", lObjDruga.Lp)
        Assert.Equal("2.1.", lObjPodpozycja.Lp)
    End Sub

    ' Radio fields of one group in a form section (CSekcjaFormularza): choosing one clears the others, so
    ' the exported form carries a single choice.
    <Fact>
    Public Sub FormRadioGroupKeepsOneChoice()
        Dim lObjSekcja As New CSekcjaFormularza
        Dim lObjA As New CPoleFormularzaYesNoRb("A", CApp.YesNo.Yes, "a", "G")
        Dim lObjB As New CPoleFormularzaYesNoRb("B", CApp.YesNo.No, "b", "G")
        lObjSekcja.Pola.Add(lObjA)
        lObjSekcja.Pola.Add(lObjB)
        lObjB.Value = CApp.YesNo.Yes
        Assert.Equal(CApp.YesNo.No, lObjA.Value)
        Assert.Equal("false", lObjA.XmlValue())
    End Sub

    ' A VAT-7(21) or VAT-7K(15) return exported to a file (ExportAsXmlFile): the header sits in the
    ' form's namespace, beside PozycjeSzczegolowe, as the declaration schema wants.
    <Fact>
    Public Sub VatReturnXmlHeaderInFormNamespace()
        For Each lForm As CBaseFormularz In New CBaseFormularz() {New CVat7_21, New CVat7K_15}
            lForm.PreparePola()
            lForm.OkresDo = New COkres(MdlMain.ObjApp.Db)
            Dim lStrFile As String = Path.GetTempFileName()
            Try
                Assert.True(lForm.ExportAsXmlFile(lStrFile).BResult)
                Dim lXml As XDocument = XDocument.Load(lStrFile)
                Dim lNs As XNamespace = lXml.Root.Name.Namespace
                Assert.NotNull(lXml.Root.Element(lNs + "Naglowek"))
                Assert.NotNull(lXml.Root.Element(lNs + "PozycjeSzczegolowe"))
            Finally
                File.Delete(lStrFile)
            End Try
        Next
    End Sub

    ' The key of a cost template (frmWzorzecKosztow): the combo selects by position, so each key has
    ' to be shown at the position of its value, or another key is shown and saved.
    <Fact>
    Public Sub CostTemplateKeyComboShowsTheTemplatesKey()
        Dim lObjWzorzec As New CWzorzecKosztow
        Using lObjCbo As New Windows.Forms.ComboBox
            For Each lKlucz As CWzorzecKosztow.eKlucz In [Enum].GetValues(GetType(CWzorzecKosztow.eKlucz))
                lObjWzorzec.FillCboKlucz(lObjCbo, New CListItem(lKlucz))
                Assert.Equal(CInt(lKlucz), CType(lObjCbo.SelectedItem, CListItem).Id)
            Next
        End Using
    End Sub

    ' A financial statement (SFKrs) of the "inna" entity type without the income-tax information
    ' (CSFKrsSprawozdanie.ValidateSFKrs, run before SaveAsXmlFile writes the file) fails validation
    ' and names what is missing.
    <Fact>
    Public Sub StatementOfInnaEntityWithoutIncomeTaxInfoFailsValidation()
        Dim lObjSpr As New SFKrs_1_0.CSFKrsSprawozdanie(New SFKrs_1_0.CSFKrsParams)
        Dim lRet As New CRet
        lObjSpr.ValidateSFKrs(lRet)
        Assert.Contains("Brak informacji dodatkowej dotyczącej podatku dochodowego!", lRet.InfoItemsAsString(100))
    End Sub

End Class
