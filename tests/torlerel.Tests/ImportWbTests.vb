Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Xunit
Imports F = torlerel.CRachunekBankowy.eFormatPlikuWb
Imports T = torlerel.CImportWbFileRow.eTypOperacji

''' <summary>
''' Bank statements (Księgi > Dokumenty > Import wyciągu): each format's file read as frmImportWb
''' does it, a CImportWb with the format and file handed to that format's CImportWbFile, then
''' LoadFile. What follows (CreateDokumentKsiegowy) finds the accounts in SQL, so the tests stop at
''' the rows read. Formats whose reading itself asks SQL (PKOBP, BankPocztowy*, BPH*, PEKAO_SA_Collect)
''' are left out. Each file holds the statement of 15.03.2024 in the bank's encoding and line ends.
''' </summary>
<Collection("App")>
Public Class ImportWbTests
    Implements IDisposable

    ''' <summary>
    ''' Four fixed values that the data files and the expected rows share. An assertion that mixes
    ''' them up fails on account equality, not on parsing.
    ''' </summary>
    Private Const MAIN As String = "11124000011111111111111111"
    Private Const PAYER As String = "22105000022222222222222222"
    Private Const VIRT As String = "33109000033333333333330005"
    Private Const NAME As String = "Zofia Gąsior-Śliwa"

    ''' <summary>
    ''' Captured before the constructor runs, so Dispose can put back whatever ObjApp the "App"
    ''' collection had, including Nothing.
    ''' </summary>
    Private ReadOnly mvarObjApp As CApp = MdlMain.ObjApp
    Private ReadOnly mvarTempFiles As New List(Of String)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor and Dispose bracket every
    ''' test method on its own.
    ''' </summary>
    Public Sub New()
        ' CImportWb's period and register read ObjApp.Db, as after Main.
        If MdlMain.ObjApp Is Nothing Then MdlMain.ObjApp = New CApp
    End Sub

    ''' <summary>
    ''' Restores the shared ObjApp first, then removes the temporary files that WbChanged registered
    ''' during this test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        MdlMain.ObjApp = mvarObjApp
        For Each lStrFile As String In mvarTempFiles
            File.Delete(lStrFile)
        Next
    End Sub

    ''' <summary>
    ''' Points a CImportWb at a fixture under the test output folder. The Data\ImportWb files must
    ''' be copied next to the test assembly or LoadFile fails.
    ''' </summary>
    Private Shared Function Wb(ByVal lFormat As F, ByVal lStrFile As String) As CImportWb
        Return New CImportWb With {.FormatPliku = lFormat, .File = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "ImportWb", lStrFile)}
    End Function

    ''' <summary>
    ''' The format's file with one piece of text replaced, written to a temporary file. Latin-1
    ''' maps every byte to one character, so the rest of the file keeps its bytes.
    ''' </summary>
    Private Function WbChanged(ByVal lFormat As F, ByVal lStrFile As String, ByVal lStrFind As String, ByVal lStrReplace As String) As CImportWb
        ' Code page 28591 decodes and re-encodes each byte one to one, whatever encoding the bank
        ' used.
        Dim lObjLatin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)
        Dim lObjWb As CImportWb = Wb(lFormat, lStrFile)
        Dim lStrText As String = lObjLatin1.GetString(File.ReadAllBytes(lObjWb.File))
        ' Guards against a find text that is absent. Without it Replace would change nothing and
        ' the test would silently check the unchanged file.
        Assert.Contains(lStrFind, lStrText)
        ' GetTempFileName creates an empty file on disk. It is listed for deletion before the
        ' write, so Dispose removes it even if the write throws.
        lObjWb.File = Path.GetTempFileName()
        mvarTempFiles.Add(lObjWb.File)
        ' Replace changes every occurrence, so each find text is chosen to appear once in its
        ' fixture.
        File.WriteAllBytes(lObjWb.File, lObjLatin1.GetBytes(lStrText.Replace(lStrFind, lStrReplace)))
        Return lObjWb
    End Function

    ''' <summary>
    ''' LoadFile under pl-PL, the culture the amounts are written in (PVToDecimal reads them with
    ''' the current culture). Returns the rows read.
    ''' </summary>
    Private Shared Function Load(ByVal lObjFile As CImportWbFile, ByVal lIntRows As Integer) As CImportWbFileRow()
        ' The caller's culture is saved so the Finally can restore it. Other tests in the
        ' collection must not inherit pl-PL.
        Dim lObjCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim lObjRet As CRet
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        Try
            lObjRet = lObjFile.LoadFile()
        Finally
            Thread.CurrentThread.CurrentCulture = lObjCulture
        End Try
        ' Passing Description as the message shows the parser's own reason when LoadFile reports
        ' failure.
        Assert.True(lObjRet.BResult, lObjRet.Description)
        ' Each fixture's statement date is 15.03.2024, so a parser that misreads the header fails
        ' here before any row is checked.
        Assert.Equal(#3/15/2024#, lObjFile.Data)
        Assert.Equal(lIntRows, lObjFile.FileRows.Count)
        ' Cast turns FileRows into typed rows for index access in the tests.
        Return lObjFile.FileRows.Cast(Of CImportWbFileRow)().ToArray()
    End Function

    ''' <summary>
    ''' Checks every mapped field of one row. Wyplata rows carry a positive Kwota, so the direction
    ''' lives only in TypOperacji (for example 5D with Wyplata).
    ''' </summary>
    Private Shared Sub AssertRow(ByVal lObjRow As CImportWbFileRow, ByVal lDecKwota As Decimal, ByVal lTyp As T, ByVal lStrWplacajacy As String, ByVal lStrOpis As String, ByVal lStrIdentyfikator As String, ByVal lStrNrWpl As String, ByVal lStrNrGl As String)
        Assert.Equal(lDecKwota, lObjRow.Kwota)
        Assert.Equal(lTyp, lObjRow.TypOperacji)
        Assert.Equal(#3/15/2024#, lObjRow.DataDokumentu)
        Assert.Equal(lStrWplacajacy, lObjRow.Wplacajacy)
        Assert.Equal(lStrOpis, lObjRow.Opis)
        Assert.Equal(lStrIdentyfikator, lObjRow.Identyfikator)
        Assert.Equal(lStrNrWpl, lObjRow.NrRachunkuWplacajacego)
        Assert.Equal(lStrNrGl, lObjRow.NrRachunkuGlownego)
    End Sub

    ''' <summary>
    ''' The one rejected row is listed for the user (frmInfoList) with its row number.
    ''' </summary>
    Private Shared Sub AssertRejected(ByVal lObjFile As CImportWbFile, ByVal lStrStart As String)
        ' Assert.Single fails unless exactly one info item was collected. The prefix check pins
        ' the "Wiersz=n; " row number and, where given, the start of the echoed row text.
        Assert.StartsWith(lStrStart, Assert.IsType(Of CInfoListItem)(Assert.Single(lObjFile.InfoList)).Opis)
    End Sub

    ' --- The five formats added to the program ---

    <Fact>
    Public Sub Ing_ReadsBookedTransactionsBySign()
        ' The ING file yields two accepted rows. A payment has the payer's address in Wplacajacy,
        ' and the description is payer text and title joined with "; ".
        Dim lObj As New CImportWbFileIng(Wb(F.ING_BS_Zwykly, "Ing.csv"))
        Dim lRows = Load(lObj, 2)
        AssertRow(lRows(0), 150.5D, T.Wplata, NAME & " ul. Długa 1", NAME & " ul. Długa 1; Czynsz 03/2024 lokal 5", "", PAYER, MAIN)
        AssertRow(lRows(1), 5D, T.Wyplata, "ING Bank", "ING Bank; Opłata za prowadzenie rachunku", "", "", MAIN)
        ' Row 8 of the file is the one rejected and reported, while the two good rows are still
        ' returned.
        AssertRejected(lObj, "Wiersz=8; ")
    End Sub

    <Fact>
    Public Sub KredytBank_ReadsPaymentRecords()
        Dim lObj As New CImportWbFileKredytBank(Wb(F.KredytBank, "KredytBank.txt"))
        ' KredytBank supplies the virtual account as Identyfikator, and the payer and main
        ' accounts as well.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME & " ul. Długa 1", NAME & " ul. Długa 1; Czynsz 03/2024", VIRT, PAYER, MAIN)
        ' A row whose account is the short value 123 is rejected and echoed after its row number.
        AssertRejected(lObj, "Wiersz=3; Rachunek=123")
    End Sub

    <Fact>
    Public Sub DeutscheBank_ReadsMt940Bookings()
        Dim lObj As New CImportWbFileDeutscheBank(Wb(F.DeutscheBank, "DeutscheBank.sta"))
        Dim lRows = Load(lObj, 2)
        ' DeutscheBank fills Identyfikator with the payer's account, not a virtual one. For the
        ' fee row only direction and amount are checked.
        AssertRow(lRows(0), 150.5D, T.Wplata, NAME & " ul. Długa 1", NAME & " ul. Długa 1; Czynsz za marzec 2024", PAYER, PAYER, MAIN)
        Assert.Equal(T.Wyplata, lRows(1).TypOperacji)
        Assert.Equal(5D, lRows(1).Kwota)
        AssertRejected(lObj, "Wiersz=11; ")
    End Sub

    <Fact>
    Public Sub BSPruszczGdanskiMasowe_ReadsElixirPayments()
        Dim lObj As New CImportWbFileBSPruszczGdanskiMasowe(Wb(F.BS_PruszczGdanski_Masowe, "BSPruszczGdanskiMasowe.txt"))
        ' This format leaves NrRachunkuGlownego empty. Wplacajacy gets the full address with
        ' postcode, while the description is split into three "; " parts.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME & " ul. Długa 1 m. 5 80-001 Gdańsk", NAME & "; Czynsz 03/2024; lokal 5", VIRT, PAYER, "")
        AssertRejected(lObj, "Wiersz=2; Rachunek=123")
    End Sub

    <Fact>
    Public Sub BSSztumElxZb_ReadsDepositsAndFees()
        Dim lObj As New CImportWbFileBSSztumElxZb(Wb(F.BS_SZTUM_ELX_ZB, "BSSztumElxZb.txt"))
        Dim lRows = Load(lObj, 2)
        ' BS Sztum puts the title before the payer in the description, the reverse of ING.
        AssertRow(lRows(0), 150.5D, T.Wplata, NAME & " ul. Długa 1", "Czynsz 03/2024 lokal 5; " & NAME & " ul. Długa 1", VIRT, PAYER, MAIN)
        AssertRow(lRows(1), 5D, T.Wyplata, "BS Sztum", "PROW.ZA OBSŁ.RACH.; BS Sztum", "", "", MAIN)
        AssertRejected(lObj, "Wiersz=3; ")
    End Sub

    ' --- The formats already in the program, on the same base ---

    <Fact>
    Public Sub Wbk01_ReadsRowsWithFullIdentifier()
        Dim lObj As New CImportWbFileWbk01(Wb(F.WBKSA01, "Wbk01.txt"))
        ' Only the identifier is filled; both account numbers stay empty.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024", VIRT, "", "")
    End Sub

    <Fact>
    Public Sub Millenium01_ReadsRowsInGrosze()
        Dim lObj As New CImportWbFileMillenium01(Wb(F.MILLENNIUM01, "Millenium01.txt"))
        ' Millenium01 joins title and payer with ";" and no space. Expectations must match each
        ' parser's separator exactly.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024;" & NAME, VIRT, PAYER, MAIN)
    End Sub

    <Fact>
    Public Sub MilleniumSch04_ReadsQuotedRows()
        Dim lObj As New CImportWbFileMilleniumSch04(Wb(F.MILLENIUM_SCH_04, "MilleniumSch04.txt"))
        ' Here the payer comes first, again with a bare ";".
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, NAME & ";Czynsz 03/2024", VIRT, PAYER, MAIN)
    End Sub

    <Fact>
    Public Sub AliorBank_ReadsEightFieldRows()
        Dim lObj As New CImportWbFileAliorBank(Wb(F.AliorBank, "Alior.txt"))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024", VIRT, "", "")
    End Sub

    ''' <summary>
    ''' The rejected row's echo begins with an empty field, hence the "; ; " in the prefix.
    ''' </summary>
    <Fact>
    Public Sub PkoBpPelny_ReadsElixirRowsWithoutId()
        Dim lObj As New CImportWbFilePkoBpPelny(Wb(F.PKOBPPELNY, "PkoBpPelny.txt"))
        ' PKO BP Pełny joins payer name and address with "|", and gives no identifier.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME & "|ul. Długa 1", NAME & "; Czynsz 03/2024; lokal 5", "", PAYER, MAIN)
        AssertRejected(lObj, "Wiersz=2; ; ")
    End Sub

    <Fact>
    Public Sub Nordea_ReadsPipeRows()
        Dim lObj As New CImportWbFileNordea01(Wb(F.Nordea, "Nordea.txt"))
        ' Nordea fills both Identyfikator and the payer account with the virtual account.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024", VIRT, VIRT, MAIN)
        ' The rejected row is echoed starting with its ID-ZERO value.
        AssertRejected(lObj, "Wiersz=2; ID-ZERO; ")
    End Sub

    <Fact>
    Public Sub VideotelBSSztum_ReadsTwelveFieldRows()
        Dim lObj As New CImportWbFileVideotelBSSztum(Wb(F.Videotel_BS_SZTUM, "VideotelBSSztum.txt"))
        Dim lRows = Load(lObj, 2)
        ' The second row is a withdrawal; only its type is asserted.
        AssertRow(lRows(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024", VIRT, PAYER, "")
        Assert.Equal(T.Wyplata, lRows(1).TypOperacji)
    End Sub

    <Fact>
    Public Sub PbsBank_ReadsRowsUpToTheSummary()
        Dim lObj As New CImportWbFilePbsBankLiniowyWirt(Wb(F.PBS_BANK, "PbsBank.txt"))
        ' The comma inside the description survives, so this format does not split the title on
        ' commas.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024,lokal 5", VIRT, "", "")
    End Sub

    <Fact>
    Public Sub PekaoSACsv_ReadsSignedAmountsAndReportsZero()
        Dim lObj As New CImportWbFilePeKaOSACSV(Wb(F.PEKAO_SA_CSV, "PekaoSACsv.txt"))
        Dim lRows = Load(lObj, 2)
        ' PekaoSA CSV gives the payer's account as identifier. The outgoing row keeps 5D as a
        ' positive amount typed Wyplata.
        AssertRow(lRows(0), 150.5D, T.Wplata, NAME, NAME & "; Czynsz 03/2024", PAYER, PAYER, MAIN)
        Assert.Equal(T.Wyplata, lRows(1).TypOperacji)
        Assert.Equal(5D, lRows(1).Kwota)
        ' The rejected row is echoed from its payer account onward.
        AssertRejected(lObj, "Wiersz=3; " & PAYER & ";")
    End Sub

    <Fact>
    Public Sub Bgz_ReadsRowsWithFullIdentifier()
        Dim lObj As New CImportWbFileBgz(Wb(F.BGZ, "Bgz.txt"))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024", VIRT, PAYER, "")
    End Sub

    <Fact>
    Public Sub IngOWI2_ReadsIso88592Rows()
        Dim lObj As New CImportWbFileIngOWI2(Wb(F.ING_BANK_OWI2, "IngOWI2.txt"))
        ' ING OWI2 joins payer and title with a plain space.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, NAME & " Czynsz 03/2024 lokal 5", VIRT, PAYER, "")
        AssertRejected(lObj, "Wiersz=3; ZERO; ")
    End Sub

    <Fact>
    Public Sub AssecoDef3000_ReadsIso88592RowsAndReportsBadIdentifier()
        Dim lObj As New CImportWbFileAssecoDef3000_2_27_C_Lin(Wb(F.ASSECO_DEF3000_V2_27_C_LIN, "AssecoDef3000.txt"))
        ' The identifier is read but neither account number is filled.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, NAME & " Czynsz 03/2024", VIRT, "", "")
        ' The bad identifier 123 appears right after the row number.
        AssertRejected(lObj, "Wiersz=2; 123;")
    End Sub

    <Fact>
    Public Sub RaiffeisenPtk_ReadsSixteenFieldRows()
        Dim lObj As New CImportWbFileRaiffeisenPtk(Wb(F.Raiffeisen_PTK, "RaiffeisenPtk.txt"))
        ' Raiffeisen keeps the address in Wplacajacy but not in the description, and gives no main
        ' account.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME & " ul. Długa 1", "Czynsz 03/2024", VIRT, PAYER, "")
    End Sub

    <Fact>
    Public Sub BSWisznice_ReadsLfRows()
        Dim lObj As New CImportWbFileBSWiszniceEkspOperCsv(Wb(F.BS_Wisznice, "BSWisznice.txt"))
        Dim lRows = Load(lObj, 2)
        ' BS Wisznice gives no identifier but both account numbers.
        AssertRow(lRows(0), 150.5D, T.Wplata, NAME, NAME & "; Czynsz 03/2024", "", PAYER, MAIN)
        Assert.Equal(T.Wyplata, lRows(1).TypOperacji)
        AssertRejected(lObj, "Wiersz=3; ZERO; ")
    End Sub

    <Fact>
    Public Sub BSOlecko_ReadsElixirRows()
        Dim lObj As New CImportWbFileBSOleckoElixir(Wb(F.BS_Olecko, "BSOlecko.txt"))
        ' Olecko builds the same "|" payer and three-part description as PKO BP Pełny, and also
        ' supplies the identifier.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME & "|ul. Długa 1", NAME & "; Czynsz 03/2024; lokal 5", VIRT, PAYER, MAIN)
        ' The rejected row is echoed starting with the main account.
        AssertRejected(lObj, "Wiersz=2; " & MAIN & ";")
    End Sub

    <Fact>
    Public Sub SGBHistoriaOperacji_ReadsDecimalPointAmounts()
        Dim lObj As New CImportWbFileSGBHistoriaOperacji(Wb(F.SGB_HistoriaOperacji, "SGBHistoriaOperacji.txt"))
        ' The amount read under the pl-PL culture set by Load is still 150.5.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024", "", PAYER, MAIN)
        AssertRejected(lObj, "Wiersz=2; ")
    End Sub

    <Fact>
    Public Sub WBSChelmExpTrans_ReadsUtf8RowsAndVirtualAccount()
        Dim lObj As New CImportWbFileWBSChelmExpTrans(Wb(F.WBS_CHELM_EXP_TRANS, "WBSChelmExpTrans.txt"))
        ' The description keeps the virtual account as printed in the file, in groups of four
        ' digits. Only Identyfikator holds it compact.
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, NAME & " Czynsz 03/2024 za: 33 1090 0003 3333 3333 3333 0005", VIRT, PAYER, MAIN)
        AssertRejected(lObj, "Wiersz=2; ZERO; ")
    End Sub

    ' --- Rows that once aborted the whole file ---

    <Fact>
    Public Sub BlankPaddedRow_EndsTheRowsRead()
        ' A line of two spaces is inserted before the closing record. The one row before it must
        ' still come back unchanged with LoadFile succeeding.
        Dim lObj As CImportWbFile = New CImportWbFileMillenium01(WbChanged(F.MILLENNIUM01, "Millenium01.txt", vbCrLf & """KONIEC", vbCrLf & "  " & vbCrLf & """KONIEC"))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024;" & NAME, VIRT, PAYER, MAIN)
        ' The padded line goes in front of a six-field row, and the row count stays 1. That row
        ' after the blank line is never turned into a result row.
        lObj = New CImportWbFileMilleniumSch04(WbChanged(F.MILLENIUM_SCH_04, "MilleniumSch04.txt", vbCrLf & """1"",""2"",""3"",""4"",""5"",""20,00""", vbCrLf & "  " & vbCrLf & """1"",""2"",""3"",""4"",""5"",""20,00"""))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, NAME & ";Czynsz 03/2024", VIRT, PAYER, MAIN)
    End Sub

    <Fact>
    Public Sub UnclosedQuote_IsReadAsText()
        ' One stray opening quote is added to the title. The expected description is identical to
        ' the unchanged file, so the quote is dropped and the rest of the row still splits as
        ' before.
        Dim lObj As CImportWbFile = New CImportWbFileNordea01(WbChanged(F.Nordea, "Nordea.txt", "Czynsz 03/2024", "Czynsz ""03/2024"))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024", VIRT, VIRT, MAIN)
        lObj = New CImportWbFileBgz(WbChanged(F.BGZ, "Bgz.txt", "Czynsz 03/2024", "Czynsz ""03/2024"))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "Czynsz 03/2024", VIRT, PAYER, "")
    End Sub

    <Fact>
    Public Sub Bgz_ReadsRowWithoutDescriptionField()
        ' Removing the leading comma with the title deletes the whole field. The row is still
        ' accepted, with an empty description.
        Dim lObj As New CImportWbFileBgz(WbChanged(F.BGZ, "Bgz.txt", ",Czynsz 03/2024", ""))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, "", VIRT, PAYER, "")
    End Sub

    <Fact>
    Public Sub UnclosedQuote_IsReadAsTextInOleckoIngOWI2AndAsseco()
        Dim lObj As CImportWbFile = New CImportWbFileBSOleckoElixir(WbChanged(F.BS_Olecko, "BSOlecko.txt", "Czynsz 03/2024", "Czynsz ""03/2024"))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME & "|ul. Długa 1", NAME & "; Czynsz 03/2024; lokal 5", VIRT, PAYER, MAIN)
        ' Only an opening quote is added in front of the first word. The remaining commas and
        ' fields still map as in the plain file.
        lObj = New CImportWbFileIngOWI2(WbChanged(F.ING_BANK_OWI2, "IngOWI2.txt", ",Czynsz,", ",""Czynsz,"))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, NAME & " Czynsz 03/2024 lokal 5", VIRT, PAYER, "")
        lObj = New CImportWbFileAssecoDef3000_2_27_C_Lin(WbChanged(F.ASSECO_DEF3000_V2_27_C_LIN, "AssecoDef3000.txt", "Czynsz 03/2024", "Czynsz ""03/2024"))
        AssertRow(Load(lObj, 1)(0), 150.5D, T.Wplata, NAME, NAME & " Czynsz 03/2024", VIRT, "", "")
    End Sub

    ' --- Automatic statements (frmWbAuto): the row as PrepareOrygFileRow hands it on ---

    <Fact>
    Public Sub WbAuto_UnclosedQuote_IsReadAsText()
        ' The stray quote sits mid-field, before the field's closing comma and the last field.
        Const ROW As String = "110,20240315,15050,Czynsz ""03/2024,lokal 5"
        ' Appended only by the last three parsers, which yield one more field than the first three
        ' for the same input.
        Const ZERO As String = ",00000000000000000000000000"
        Assert.Equal("110,20240315,15050,Czynsz 03/2024,lokal 5", New CWbAutoBankBSZb().PrepareOrygFileRow(ROW))
        Assert.Equal("110,20240315,15050,Czynsz 03/2024,lokal 5", New CWbAutoBankPocztowyZb(New CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty).PrepareOrygFileRow(ROW))
        Assert.Equal("110,20240315,15050,Czynsz 03/2024,lokal 5", New CWbAutoBnpParibasAllSzablEksp().PrepareOrygFileRow(ROW))
        Assert.Equal("110,20240315,15050,Czynsz 03/2024,lokal 5" & ZERO, New CWbAutoSantanderZb().PrepareOrygFileRow(ROW))
        Assert.Equal("110,20240315,15050,Czynsz 03/2024,lokal 5" & ZERO, New CWbAutoIngRapZbAll().PrepareOrygFileRow(ROW))
        Assert.Equal("110,20240315,15050,Czynsz 03/2024,lokal 5" & ZERO, New CWbAutoIngOwi2Zb().PrepareOrygFileRow(ROW))
    End Sub

    ''' <summary>
    ''' ING rows carry no main account: it is found through the virtual account in the first field,
    ''' which the bank may quote. PreFillObject loads the virtual accounts from SQL, so the one
    ''' account is put straight into the parser's list.
    ''' </summary>
    <Fact>
    Public Sub WbAuto_QuotedVirtualAccount_FindsMainAccount()
        ' Private field read by reflection, so the test can seed the list that PreFillObject would
        ' otherwise fill.
        Dim lObjField As Reflection.FieldInfo = GetType(CBaseWbAuto).GetField("mvarAllRachunkiWirtualne", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each lObj As CBaseWbAuto In New CBaseWbAuto() {New CWbAutoIngOwi2Zb(), New CWbAutoIngRapZbAll()}
            ' Mid from position 3 for 20 characters drops VIRT's first two and last four digits.
            ' The list entry holds that shortened number.
            CType(lObjField.GetValue(lObj), CWbAutoRachunkiWirtualne).Add(New CWbAutoRachunekWirtualny With {.NrRachunku = Mid(VIRT, 3, 20), .NrRachunkuGlownego = MAIN})
            ' The field arrives quoted. The main account can only be appended if the quotes are
            ' stripped before the lookup.
            Assert.EndsWith("," & MAIN, lObj.PrepareOrygFileRow("""" & VIRT & """,15050,20240315"))
        Next
    End Sub

    ''' <summary>
    ''' A row that cannot be formatted is left out and listed with its number; the rows before it
    ''' go on to the next stage, also when it is the last row of the file.
    ''' </summary>
    <Fact>
    Public Sub WbAuto_RowThatFailsFormatting_IsListedAndTheRestKept()
        ' Sixteen comma-separated fields with the date in yyyyMMdd form and the main account last.
        Const ROW As String = "2,20240315,15050,,," & VIRT & "," & PAYER & ",," & NAME & ",,,Czynsz 03/2024,,,," & MAIN
        Dim lObj As New CWbAutoBankBSZb()
        lObj.OrygFileRows.Add(New CWbAutoOrygFileRow(1, ROW))
        ' The same row with a "2024-3-15" date, not in the first row's form. It fails formatting
        ' and is the last row, the case the summary names.
        lObj.OrygFileRows.Add(New CWbAutoOrygFileRow(2, ROW.Replace("20240315", "2024-3-15")))
        ' Calling the private stage directly skips reading a file and checks only the step from
        ' original rows to result rows.
        Dim lObjMethod As Reflection.MethodInfo = GetType(CBaseWbAuto).GetMethod("FillAllFileRowsFromOrygFileRows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The failed row does not make the stage fail. Only row 1 reaches FileRows.
        Assert.True(CType(lObjMethod.Invoke(lObj, Nothing), CRet).BResult)
        Assert.Equal(1, lObj.FileRows.Count)
        ' The number reported is the one passed to the CWbAutoOrygFileRow constructor, 2, not a
        ' position in the list.
        Assert.Equal("Błąd przetwarzania wiersza: 2", CType(Assert.Single(lObj.FileRowsInfoItems), CInfoListItem).Opis)
    End Sub

End Class
