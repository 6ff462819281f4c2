' Imports a text file of bank operations, turns its rows into posting entries with debit (KontoWn)
' and credit (KontoMa) ledger accounts, checks them and posts them. FillObject runs the stages in
' a fixed order: PreFillObject, LoadFile, FillAllFileRowsFromOrygFileRows, FillAllRachunkiBankowe
' with FillAllEwidencje, CreatePozycje and ValidatePozycje. Each stage fills a collection that the
' next one reads. Subclasses supply the format-specific hooks: code page, row preparation, row
' validation, row conversion and classification. Account lookups, checks and posting go to
' CGlobalChanges, using the year from Rok and the current user's credentials. Each stage writes
' its messages into its own info collection, which callers read through the Friend properties, and
' Ksieguj posts the entries later.
Imports System.IO
Imports System.Text

''' <summary>
''' Base for one file format. A subclass must implement the four MustOverride hooks and may override
''' the Overridable ones, while this class owns all row, account and entry collections.
''' </summary>
Public MustInherit Class CBaseWbAuto
    ''' <summary>
    ''' The enum values are used directly as code page numbers in Encoding.GetEncoding, so any new
    ''' member must be a code page number the runtime supports.
    ''' </summary>
    Public Enum eCodePage
        WIN_1250 = 1250
        ISO_8859_2 = 28592
    End Enum
#Region "Members"
    ''' <summary>
    ''' Messages from loading the file and from the bank-account analysis. FillObject replaces this
    ''' collection, and LoadFile replaces it again.
    ''' </summary>
    Private mvarInfoItems As New Collection
    ''' <summary>
    ''' Errors for rows that passed validation but could not be converted by
    ''' FillFileRowFromOrygFileRow.
    ''' </summary>
    Private mvarFileRowsInfoItems As New Collection
    ''' <summary>
    ''' Holds a header error for each row that failed ValidateOrygFileRow, followed by that row's
    ''' validation messages.
    ''' </summary>
    Private mvarOrygFileRowsInfoItems As New Collection
    ''' <summary>
    ''' Messages about entries. ValidatePozycje rebuilds it, and Ksieguj reads it to decide whether
    ''' posting may go ahead.
    ''' </summary>
    Private mvarPozycjeInfoItems As New Collection
    Private mvarKsiegiInfoItems As New Collection

    ''' <summary>
    ''' Rows that passed ValidateOrygFileRow, stored as prepared text with their physical row
    ''' number. The pipeline replaces this collection on each FillObject call.
    ''' </summary>
    Private mvarOrygFileRows As New CWbAutoOrygFileRows
    Private mvarFileRows As New CWbAutoFileRows
    Private mvarInvalidFileRows As New CWbAutoFileRows
    Private mvarInvalidOrygFileRows As New CWbAutoOrygFileRows
    Private mvarPozycje As New CWbAutoPozycjeWyciagu
    Protected mvarAllRachunkiWirtualne As New CWbAutoRachunkiWirtualne
    Private mvarAllRachunkiBankowe As New CWbAutoRachunkiBankowe
    Private mvarAllRejestryDokumentow As New CWbAutoRejestryDokumentow
    Private mvarAllEwidencje As New CWbAutoEwidencje
    ''' <summary>
    ''' Set only after the whole file was read successfully, so it holds the name of the last file
    ''' loaded.
    ''' </summary>
    Private mvarFileName As String = ""
    ''' <summary>
    ''' Keyed Collection for subclasses to fill with description keys. ExistInCollOpisyKoszty looks
    ''' keys up here.
    ''' </summary>
    Protected CollOpisyKoszty As New Collection
    Protected CollOpisyPrzychody As New Collection
#End Region

#Region "Public Routines"
    ''' <summary>
    ''' Called for every row that PominWiersz does not skip. The text it returns is what
    ''' ValidateOrygFileRow checks and what gets stored.
    ''' </summary>
    MustOverride Function PrepareOrygFileRow(ByVal lStrOrygFileRow As String) As String
    MustOverride Function ValidateOrygFileRow(ByVal lStrOrygFileRow As String) As CRet
    ''' <summary>
    ''' Fills the supplied empty CWbAutoFileRow from an original row. When it fails, the row is
    ''' dropped from FileRows and only reported.
    ''' </summary>
    MustOverride Function FillFileRowFromOrygFileRow(ByVal lObjOrygFileRow As CWbAutoOrygFileRow, ByVal lObjWbAutoFileRow As CWbAutoFileRow) As CRet
    ''' <summary>
    ''' Decides, for Wyplata rows, whether KontoKoszty is used as the debit account instead of a
    ''' looked-up counterparty account.
    ''' </summary>
    MustOverride Function IsProwizja(ByVal lObjWbAutoFileRow As CWbAutoFileRow) As Boolean

    ''' <summary>
    ''' The percent value is computed per stage, so it restarts from the beginning at each stage and
    ''' is not an overall progress figure.
    ''' </summary>
    Public Event Status(ByVal lIntProcent As Integer, ByVal lStrStatusText As String)

    ''' <summary>
    ''' With this default, Wplata rows never take KontoPrzychody and always go through
    ''' GetKontoWplata.
    ''' </summary>
    Public Overridable Function IsPrzychod(ByVal lObjWbAutoFileRow As CWbAutoFileRow) As Boolean
        Return False
    End Function

#End Region

#Region "Protected Routines"
    ''' <summary>
    ''' Visual Basic lets only the declaring class raise its events, so subclasses report progress
    ''' through this method.
    ''' </summary>
    Protected Sub OnStatus(ByVal lIntProcent As Integer, ByVal lStrStatusText As String)
        RaiseEvent Status(lIntProcent, lStrStatusText)
    End Sub

    ''' <summary>
    ''' Chooses the encoding GetFileText uses to decode the raw bytes. Override it for files in
    ''' ISO-8859-2.
    ''' </summary>
    Protected Overridable Function GetCodePage() As eCodePage
        Return eCodePage.WIN_1250
    End Function

    ''' <summary>
    ''' Funkcja ma zwrócić formatowany string zawierający opis formatu
    ''' </summary>
    Public Overridable Function OpisFormatu() As String
        Return "Po opis formatu zwróć się do banku."
    End Function


    ''' <summary>
    ''' A Collection indexed by a missing string key throws, so the Catch turns a missing key into
    ''' False instead of an error.
    ''' </summary>
    Protected Function ExistInCollOpisyKoszty(ByVal lStr As String) As Boolean
        Try
            Return Not IsNothing(CollOpisyKoszty(lStr))
        Catch ex As Exception
            Return False
        End Try
    End Function
    Protected Function ExistInCollOpisyPrzychody(ByVal lStr As String) As Boolean
        Try
            Return Not IsNothing(CollOpisyPrzychody(lStr))
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Friend Routines"
    ''' <summary>
    ''' Resets every collection so that a repeated call starts from scratch, then runs the stages in
    ''' order. Each stage runs only while the previous CRet reports success, so the first failure is
    ''' the one returned. FillAllRachunkiBankowe must run before CreatePozycje, because the entries
    ''' look up bank accounts and ewidencje built there.
    ''' </summary>
    Friend Function FillObject(ByVal lStrFileName As String) As CRet
        Dim lRet As New CRet

        mvarAllRejestryDokumentow = New CWbAutoRejestryDokumentow
        mvarAllRachunkiWirtualne = New CWbAutoRachunkiWirtualne
        mvarAllRachunkiBankowe = New CWbAutoRachunkiBankowe
        mvarAllEwidencje = New CWbAutoEwidencje

        mvarFileRows = New CWbAutoFileRows
        mvarOrygFileRows = New CWbAutoOrygFileRows
        mvarInvalidFileRows = New CWbAutoFileRows
        mvarInvalidOrygFileRows = New CWbAutoOrygFileRows
        mvarPozycje = New CWbAutoPozycjeWyciagu

        mvarInfoItems = New Collection
        mvarKsiegiInfoItems = New Collection
        mvarFileRowsInfoItems = New Collection
        mvarOrygFileRowsInfoItems = New Collection
        mvarPozycjeInfoItems = New Collection

        If lRet.BResult Then
            lRet = PreFillObject()
        End If

        If lRet.BResult Then
            RaiseEvent Status(0, "Etap 1/4. Wczytywanie pliku ...")
            lRet = LoadFile(lStrFileName)
        End If

        If lRet.BResult Then
            RaiseEvent Status(0, "Etap 2/4. Analiza zawartości pliku ...")
            lRet = FillAllFileRowsFromOrygFileRows()
        End If

        If lRet.BResult Then
            RaiseEvent Status(0, "Etap 3/4. Analiza rachunków bankowych ...")
            lRet = FillAllRachunkiBankowe()
        End If

        If lRet.BResult Then
            RaiseEvent Status(0, "Etap 4/4. Przygotowanie dekretów ...")
            lRet = CreatePozycje()
        End If

        If lRet.BResult Then
            RaiseEvent Status(0, "Analiza poprawności dekretów ...")
            lRet = ValidatePozycje()
        End If

        Return lRet
    End Function

#End Region

#Region "Private Routines"
    ''' <summary>
    ''' A failing result from this hook stops FillObject before the file is opened.
    ''' </summary>
    Protected Overridable Function PreFillObject() As CRet
        Return New CRet
    End Function

    ''' <summary>
    ''' Umozliwia wprowadzenie zmian w przeczytanym z pliku tekście.
    ''' Przygotowuje lancuch znaków do dalszej analizy zawartości pliku.
    ''' </summary>
    ''' <param name="lStrFileText">in/out - Zawartość pliku w postaci tekstu</param>
    Protected Overridable Function PrepareLoadedFileText(ByRef lStrFileText As String) As CRet
        ' The default leaves the text unchanged. Overrides edit it through the ByRef parameter
        ' before it is split into rows.
        Dim lRet As New CRet

        Return lRet
    End Function

    ''' <summary>
    ''' Czy w trakcie analizy tekstu ma zostać pominiety ten wiersz
    ''' </summary>
    ''' <param name="lStrFileRow">in - Wiersz do sprawdzenia</param>
    Protected Overridable Function PominWiersz(ByVal lStrFileRow As String) As Boolean
        ' Skipped rows still advance the row counter in FillAllOrygFileRowsCollection, so
        ' NrWiersza keeps matching the physical line position.
        Return False
    End Function

    ''' <summary>
    ''' Reads the whole file into memory, decodes it with GetCodePage and builds the original-row
    ''' collections. Every failure path stores its message in InfoItems as well as in the returned
    ''' CRet.
    ''' </summary>
    Private Function LoadFile(ByVal lStrFileName As String) As CRet
        Dim lRet As New CRet(False)
        Dim lObjFS As FileStream = Nothing
        Dim lByteArray() As Byte
        Dim lIntReadBytes As Integer = 0
        Dim lIntFileLen As Integer = 0
        Dim lStrFileText As String = ""

        Try
            RaiseEvent Status(0, "Etap 1. Wczytywanie pliku ...")

            mvarInfoItems = New Collection

            lObjFS = File.OpenRead(lStrFileName)
            ' The upper bound Length - 1 makes the array exactly Length bytes long. For an empty
            ' file the bound is -1, so the array is empty, zero bytes are read, the decoded text
            ' is empty and the result is "Brak pozycji w pliku.".
            ReDim lByteArray(lObjFS.Length - 1)
            lIntFileLen = lObjFS.Length
            lIntReadBytes = lObjFS.Read(lByteArray, 0, lIntFileLen)
            lObjFS.Close()

            ' A single Read call may return fewer bytes than requested. Such a short read is
            ' reported as unreadable and is not retried.
            If lIntReadBytes = lIntFileLen Then
                mvarFileName = PVGetFileNameFromPatch(lStrFileName)
                ' GetFileText returns an empty string when decoding fails, so a decoding error is
                ' reported as a file with no rows.
                lStrFileText = GetFileText(lByteArray, GetCodePage)

                If Len(lStrFileText) > 0 Then
                    lRet = PrepareLoadedFileText(lStrFileText)
                    lRet = FillAllOrygFileRowsCollection(lStrFileText, mvarOrygFileRows)

                    ' Only the first message of the failing CRet is kept, both in the returned
                    ' result and in InfoItems.
                    If Not lRet.BResult Then
                        lRet = New CRet(False, lRet.Item(0))
                        mvarInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, lRet.Item(0)))
                    End If

                Else
                    lRet = New CRet(False, "Brak pozycji w pliku.")
                    mvarInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak pozycji w pliku."))
                End If
            Else
                lRet = New CRet(False, "Nie można przeczytać zawartości pliku.")
                mvarInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Nie można przeczytać zawartości pliku."))
            End If
        Catch ex As Exception
            ' Closes the stream when the exception occurred after the file was opened but before
            ' the normal Close.
            If lObjFS IsNot Nothing Then lObjFS.Close()
            lRet = New CRet(False, ex.Message)
            mvarInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, ex.Message))
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Converts each valid original row into a CWbAutoFileRow through the subclass hook. Rows that
    ''' fail conversion are reported by row number and left out. The returned CRet is the fresh one
    ''' created at the start, since per-row failures are never copied into it.
    ''' </summary>
    Private Function FillAllFileRowsFromOrygFileRows() As CRet
        Dim lRet As New CRet
        Dim lRetRow As CRet
        Dim lObjWbAutoOrygFileRow As CWbAutoOrygFileRow
        Dim lObjWbAutoFileRow As CWbAutoFileRow
        Dim lIntCount As Integer = 1
        Dim lIntMaxCount As Integer = OrygFileRows.Count

        For Each lObjWbAutoOrygFileRow In OrygFileRows
            ' The Double percentage is rounded to Integer. With 3 rows it reports 33, 67 and 100,
            ' and with no rows the loop body never runs, so there is no division by zero.
            RaiseEvent Status(lIntCount / lIntMaxCount * 100, "Etap 2/3. Formatowanie pozycji wyciągu ...")

            lIntCount = lIntCount + 1
            lObjWbAutoFileRow = New CWbAutoFileRow
            lRetRow = FillFileRowFromOrygFileRow(lObjWbAutoOrygFileRow, lObjWbAutoFileRow)

            If lRetRow.BResult Then
                ' Linking back to the original row and copying its number lets later messages and
                ' posting refer to the physical line of the file.
                lObjWbAutoFileRow.OrygFileRow = lObjWbAutoOrygFileRow
                lObjWbAutoFileRow.NrWiersza = lObjWbAutoOrygFileRow.NrWiersza
                FileRows.Add(lObjWbAutoFileRow)
            Else
                FileRowsInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błąd przetwarzania wiersza: " & lObjWbAutoOrygFileRow.NrWiersza))
            End If
        Next lObjWbAutoOrygFileRow

        Return lRet
    End Function

    ''' <summary>
    ''' Decodes the whole byte array with the given code page. Any exception, for example an
    ''' unsupported code page, yields an empty string.
    ''' </summary>
    Private Function GetFileText(ByVal lByteArray() As Byte, Optional ByVal lCodePage As eCodePage = eCodePage.WIN_1250) As String
        'Trzeba okreslić CodePage w jakim występuje
        'zawartość pliku w formacie ASCII
        '(1250 / Latin2 (ISO-8859-2))
        Dim lStr As String

        Try
            lStr = Encoding.GetEncoding(lCodePage).GetString(lByteArray)
        Catch ex As Exception
            lStr = ""
        End Try

        Return lStr
    End Function

    ''' <summary>
    ''' Funkcja powinna przeformatować poszczególne wiersze pliku (gdy to konieczne - usunac
    ''' zbędne średniki lub wykorzystac CReadDelimitedTextFile) i sprawdzić każdy wiersz.
    ''' </summary>
    ''' <param name="lStrFileText">in - Zawartość pliku wejściowego w postaci tekstu</param>
    ''' <param name="lObjOrygFileRows">in/out - Kolekcja obiektów OrygFileRow</param>
    ''' <returns>CRet</returns>
    Private Function FillAllOrygFileRowsCollection(ByVal lStrFileText As String, ByVal lObjOrygFileRows As CWbAutoOrygFileRows) As CRet
        ' Splits the text into rows and skips the rows PominWiersz rejects. Rows that pass
        ' validation go into lObjOrygFileRows, and the others go into mvarInvalidOrygFileRows with
        ' their messages. An exception stops processing of the remaining rows but keeps the rows
        ' already added.
        Dim lRet As New CRet
        Dim lArrFileRows() As String
        Dim lStrOrygFileRow As String = ""
        Dim lIntCount As Integer
        Dim lIntOrygFileRowNr As Integer = 0
        Dim lObjWbAutoOrygFileRow As CWbAutoOrygFileRow
        Dim lRetTemp As CRet
        Dim lObjInfoListitem As CInfoListItem

        Try
            'Wczytywanie pliku, podzielenie go na wiersze, sprawdzenie kolejnych wierszy pliku,
            'wygenerowanie tablicy z poprawnymi wierszami i umieszczenie jej w Collection
            lIntOrygFileRowNr = 1
            ' Only CR LF pairs split the text. A file with bare LF line ends becomes one row, and
            ' a trailing CR LF yields a final empty element. For example "a" & vbCrLf & "b" &
            ' vbCrLf splits into "a", "b" and "", and the empty element goes through PominWiersz
            ' and validation like any other row.
            lArrFileRows = Split(lStrFileText, vbCrLf)

            For lIntCount = lArrFileRows.GetLowerBound(0) To lArrFileRows.GetUpperBound(0)
                ' The index starts at 0, so with 4 elements the reported values are 0, 25, 50 and
                ' 75.
                RaiseEvent Status(lIntCount / (lArrFileRows.GetUpperBound(0) + 1) * 100, "Etap 1/3. Analiza zawartości pliku ...")
                If Not PominWiersz(lArrFileRows(lIntCount)) Then
                    lStrOrygFileRow = PrepareOrygFileRow(lArrFileRows(lIntCount))
                    lRetTemp = ValidateOrygFileRow(lStrOrygFileRow)
                    lObjWbAutoOrygFileRow = Nothing

                    ' A valid row stores the prepared text, while an invalid row stores the raw
                    ' line, so the invalid list shows what was actually in the file.
                    If lRetTemp.BResult Then
                        lObjWbAutoOrygFileRow = New CWbAutoOrygFileRow(lIntOrygFileRowNr, lStrOrygFileRow)
                        lObjOrygFileRows.Add(lObjWbAutoOrygFileRow)
                    Else
                        lObjWbAutoOrygFileRow = New CWbAutoOrygFileRow(lIntOrygFileRowNr, lArrFileRows(lIntCount))
                        OrygFileRowsInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Niepoprawny wiersz: " & lIntOrygFileRowNr))
                        ' The validation messages go both to the row itself and to the shared
                        ' collection, after the header item that names the row.
                        For Each lObjInfoListitem In lRetTemp.InfoItems
                            lObjWbAutoOrygFileRow.InfoListItems.Add(lObjInfoListitem)
                            OrygFileRowsInfoItems.Add(lObjInfoListitem)
                        Next lObjInfoListitem

                        mvarInvalidOrygFileRows.Add(lObjWbAutoOrygFileRow)
                    End If
                End If

                lIntOrygFileRowNr = lIntOrygFileRowNr + 1
            Next lIntCount

        Catch ex As Exception
            ' lIntOrygFileRowNr still holds the number of the row being processed, so the message
            ' points at the line that threw.
            lRet = New CRet(False, ex.Message & " (Wiersz pliku: " & lIntOrygFileRowNr & ")")
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Collects each distinct main account number from FileRows, lets CGlobalChanges fill those
    ''' accounts from the database, and then warns about missing ledger accounts. The returned CRet
    ''' is the one from the CGlobalChanges call, so the warnings added below do not make the stage
    ''' fail.
    ''' </summary>
    Private Function FillAllRachunkiBankowe() As CRet
        Dim ret As New CRet
        Dim lObjWbAutoFileRow As CWbAutoFileRow
        Dim lObjWbAutoRachunekBankowy As CWbAutoRachunekBankowy
        Dim objGlobalChanges As New CGlobalChanges
        Dim lObjInfoItem As CInfoListItem

        'Mapowanie przygotowanych pozycji wyciągu na rachunki bankowe
        'Rachunki bankowe powinny być wstępnie przekopiowane pomiędzay
        'bazami konta - (powinna być mozliwość dokopiowania brakujących)

        'Jest to warunkowo wymagany element ewidencji,  jesli nie ma w ewidencji obsługi
        'rachunków bankowych, to program powinien postępowac według poniższego algorytmu:

        '-  w momencie pierwszego użycia filtru (a nie na etapie wczytania WB), wśród pozycji wyciągu musi zostac"wyłapane" pierwsze wystapienie każdego 
        'rachunku bankowego (powtarzające się numery są ignorowane)
        For Each lObjWbAutoFileRow In FileRows
            ' Only the first row with a given NrRachunkuGlownego creates an account object, so
            ' repeated numbers produce one entry.
            If IsNothing(AllRachunkiBankowe.ItemByNrRachunkuGlownego(lObjWbAutoFileRow.NrRachunkuGlownego)) Then
                lObjWbAutoRachunekBankowy = New CWbAutoRachunekBankowy
                lObjWbAutoRachunekBankowy.NrRachunkuGlownego = lObjWbAutoFileRow.NrRachunkuGlownego

                AllRachunkiBankowe.Add(lObjWbAutoRachunekBankowy)
            End If
        Next lObjWbAutoFileRow

        RaiseEvent Status(10, "Etap 3/4. Analiza rachunków bankowych. Czekaj cierpliwie ...")

        '- wszystkie "wyłapane" rachunki bankowe muszą być kopiowane w kontekście bramki do bazy konto ewidencji, dla których 
        'została uruchomiona przebramkowywanie

        '-  z księgi konta należy wczytac wszystkie rachunki bankowe, tak aby numery rachunków wyłapywane z wyciągu mogły być dekretowane więcej 
        'niż jeden raz.
        ret = objGlobalChanges.GlobalWbAutoFillRachunkiBankoweAndChkOkres(mvarAllRachunkiBankowe, Rok, ObjApp.CurrentUser.Nazwa, ObjApp.CurrentUser.Haslo)

        For Each lObjInfoItem In ret.InfoItems
            Me.InfoItems.Add(lObjInfoItem)
        Next lObjInfoItem

        RaiseEvent Status(70, "Etap 3/4. Analiza ewidencji ...")
        '-  we wszystkich wczytanych rachunkach sprawdzane jest przypisanie kont do banku, kosztów i przychodów a w przypadku ich braku - 
        'generowanie na ekranie stosownego ostrzeżenia 
        For Each lObjWbAutoRachunekBankowy In mvarAllRachunkiBankowe
            ' The checks apply only to accounts with an ewidencja symbol. Missing bank and
            ' unidentified-operation accounts are logged as Blad, and missing cost and income
            ' accounts as Uwaga. Because And evaluates both sides, Ewidencja and every Konto
            ' object must be non-Nothing.
            If lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji <> "" And lObjWbAutoRachunekBankowy.KontoBank.NrKonta = "" Then
                Me.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W ewidencji: <" & lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji & "> w rachunku: <" & lObjWbAutoRachunekBankowy.Nazwa & "> nie zdefiniowano konta księgowego dla banku!"))
            End If

            If lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji <> "" And lObjWbAutoRachunekBankowy.KontoNieIdent.NrKonta = "" Then
                Me.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "W ewidencji: <" & lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji & "> w rachunku: <" & lObjWbAutoRachunekBankowy.Nazwa & "> nie zdefiniowano konta księgowego dla niezidentyfikowanych operacji !"))
            End If

            If lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji <> "" And lObjWbAutoRachunekBankowy.KontoKoszty.NrKonta = "" Then
                Me.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "W ewidencji: <" & lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji & "> w rachunku: <" & lObjWbAutoRachunekBankowy.Nazwa & "> nie zdefiniowano konta księgowego dla kosztów!"))
            End If

            If lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji <> "" And lObjWbAutoRachunekBankowy.KontoPrzychody.NrKonta = "" Then
                Me.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "W ewidencji: <" & lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji & "> w rachunku: <" & lObjWbAutoRachunekBankowy.Nazwa & "> nie zdefiniowano konta księgowego dla przychodów!"))
            End If
        Next lObjWbAutoRachunekBankowy

        '-  okno z ostrzeżeniami musi zostać uzupełnione komunikatami o rachunkach bankowych, do których nie przypisano żadnej ewidencji 
        'oraz o kontach księgowych, które nie są przypisane do żadnej ewidencji 

        RaiseEvent Status(90, "Etap 3/4. Analiza ewidencji ...")
        ' Builds the distinct ewidencja list that CreatePozycje later searches by symbol, so it
        ' has to run here, after the accounts have been filled.
        FillAllEwidencje()
        objGlobalChanges = Nothing
        Return ret
    End Function


    ''' <summary>
    ''' For each file row, finds its bank account and adds that account's ewidencja to AllEwidencje
    ''' once per symbol. It copies the symbol, name and street into a new object rather than storing
    ''' the account's own object.
    ''' </summary>
    Private Function FillAllEwidencje() As CRet
        Dim lRet As New CRet
        Dim lObjWbAutoEwidencja As CWbAutoEwidencja
        Dim lObjWbAutoFileRow As CWbAutoFileRow
        Dim lObjWbAutoRachunekBankowy As CWbAutoRachunekBankowy

        For Each lObjWbAutoFileRow In FileRows
            lObjWbAutoRachunekBankowy = AllRachunkiBankowe.ItemByNrRachunkuGlownego(lObjWbAutoFileRow.NrRachunkuGlownego)

            If Not IsNothing(lObjWbAutoRachunekBankowy) Then
                If Not AllEwidencje.Exist(lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji) Then
                    lObjWbAutoEwidencja = Nothing
                    lObjWbAutoEwidencja = New CWbAutoEwidencja
                    lObjWbAutoEwidencja.SymbolEwidencji = lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji
                    lObjWbAutoEwidencja.Nazwa = lObjWbAutoRachunekBankowy.Ewidencja.Nazwa
                    lObjWbAutoEwidencja.Ulica = lObjWbAutoRachunekBankowy.Ewidencja.Ulica

                    AllEwidencje.Add(lObjWbAutoEwidencja)
                End If
            Else
                ' Rows whose main account number finds no entry in AllRachunkiBankowe get a
                ' warning with their row number.
                Me.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Nie można zidentyfikować ewidencji dla operacji w wierszu: " & lObjWbAutoFileRow.NrWiersza))
            End If
        Next lObjWbAutoFileRow

        Return lRet
    End Function

    ''' <summary>
    ''' Builds one entry per FileRows item, in file order, replacing any previous entries. Rows
    ''' whose main account is not found keep no ewidencja, register or ledger accounts and get only
    ''' amount, dates and texts.
    ''' </summary>
    Private Function CreatePozycje() As CRet
        Dim ret As New CRet
        Dim lObjWbAutoFileRow As CWbAutoFileRow
        Dim lObjWbAutoPozycjaWyciagu As CWbAutoPozycjaWyciagu
        Dim lObjWbAutoRachunekBankowy As CWbAutoRachunekBankowy
        Dim lObjInfoListItem As CInfoListItem
        Dim IntKolejnyNrWiersza As Integer = 1
        Dim intIleJuzPrzeanalizowano As Integer = FileRows.Count

        mvarPozycje = New CWbAutoPozycjeWyciagu

        For Each lObjWbAutoFileRow In FileRows
            RaiseEvent Status(IntKolejnyNrWiersza / intIleJuzPrzeanalizowano * 100, "Etap 4/4. Przygotowanie dekretów ...")
            IntKolejnyNrWiersza = IntKolejnyNrWiersza + 1
            lObjWbAutoPozycjaWyciagu = New CWbAutoPozycjaWyciagu

            lObjWbAutoPozycjaWyciagu.FileRow = lObjWbAutoFileRow
            lObjWbAutoPozycjaWyciagu.DataDokumentu = lObjWbAutoFileRow.Data

            lObjWbAutoRachunekBankowy = AllRachunkiBankowe.ItemByNrRachunkuGlownego(lObjWbAutoFileRow.NrRachunkuGlownego)

            If Not IsNothing(lObjWbAutoRachunekBankowy) Then
                lObjWbAutoPozycjaWyciagu.Ewidencja = AllEwidencje.ItemBySymbol(lObjWbAutoRachunekBankowy.Ewidencja.SymbolEwidencji)
                lObjWbAutoPozycjaWyciagu.Rejestr = lObjWbAutoRachunekBankowy.RejestrDokumentow

                ' For Wplata the debit is the bank account. The credit is KontoPrzychody when
                ' IsPrzychod is true and that account is set, otherwise GetKontoWplata, and
                ' KontoNieIdent when both leave NrKonta empty. For Wyplata this is mirrored: the
                ' credit is the bank account and the debit is chosen by IsProwizja or
                ' GetKontoWyplata. Any other Typ gets no accounts here.
                Select Case lObjWbAutoFileRow.Typ
                    Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                        lObjWbAutoPozycjaWyciagu.KontoWn = New CWbAutoKontoKsiegowe(lObjWbAutoRachunekBankowy.KontoBank.NrKonta, lObjWbAutoRachunekBankowy.KontoBank.Nazwa)
                        If IsPrzychod(lObjWbAutoFileRow) = True AndAlso lObjWbAutoRachunekBankowy.KontoPrzychody.NrKonta <> "" Then
                            lObjWbAutoPozycjaWyciagu.KontoMa = New CWbAutoKontoKsiegowe(lObjWbAutoRachunekBankowy.KontoPrzychody.NrKonta, lObjWbAutoRachunekBankowy.KontoPrzychody.Nazwa)
                        Else
                            lObjWbAutoPozycjaWyciagu.KontoMa = GetKontoWplata(lObjWbAutoPozycjaWyciagu.Ewidencja, lObjWbAutoFileRow)
                        End If
                        If lObjWbAutoPozycjaWyciagu.KontoMa.NrKonta = "" Then
                            lObjWbAutoPozycjaWyciagu.KontoMa = New CWbAutoKontoKsiegowe(lObjWbAutoRachunekBankowy.KontoNieIdent.NrKonta, lObjWbAutoRachunekBankowy.KontoNieIdent.Nazwa)
                        End If

                    Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                        If IsProwizja(lObjWbAutoFileRow) = True Then
                            If lObjWbAutoRachunekBankowy.KontoKoszty.NrKonta <> "" Then
                                lObjWbAutoPozycjaWyciagu.KontoWn = New CWbAutoKontoKsiegowe(lObjWbAutoRachunekBankowy.KontoKoszty.NrKonta, lObjWbAutoRachunekBankowy.KontoKoszty.Nazwa)
                            End If
                        Else
                            lObjWbAutoPozycjaWyciagu.KontoWn = GetKontoWyplata(lObjWbAutoPozycjaWyciagu.Ewidencja, lObjWbAutoFileRow)
                        End If
                        If lObjWbAutoPozycjaWyciagu.KontoWn.NrKonta = "" Then
                            lObjWbAutoPozycjaWyciagu.KontoWn = New CWbAutoKontoKsiegowe(lObjWbAutoRachunekBankowy.KontoNieIdent.NrKonta, lObjWbAutoRachunekBankowy.KontoNieIdent.Nazwa)
                        End If
                        lObjWbAutoPozycjaWyciagu.KontoMa = New CWbAutoKontoKsiegowe(lObjWbAutoRachunekBankowy.KontoBank.NrKonta, lObjWbAutoRachunekBankowy.KontoBank.Nazwa)
                End Select
            End If

            lObjWbAutoPozycjaWyciagu.Kwota = lObjWbAutoFileRow.Kwota
            ' The document number is "WB " followed by the row date formatted as yyyy-MM-dd, so
            ' all rows of one day share the same document number.
            lObjWbAutoPozycjaWyciagu.NrDokumentu = "WB " & Format(lObjWbAutoFileRow.Data, "yyyy-MM-dd")
            lObjWbAutoPozycjaWyciagu.Opis = lObjWbAutoFileRow.Opis
            lObjWbAutoPozycjaWyciagu.TerminPlatnosci = lObjWbAutoFileRow.Data

            lObjWbAutoPozycjaWyciagu.Tresc = "WB " & lObjWbAutoPozycjaWyciagu.FileRow.NazwaKontrahenta

            ' Copies each entry message as a new CInfoListItem, with the same type and text, into
            ' PozycjeInfoItems.
            For Each lObjInfoListItem In lObjWbAutoPozycjaWyciagu.InfoItems
                PozycjeInfoItems.Add(New CInfoListItem(lObjInfoListItem.Type, lObjInfoListItem.Opis))
            Next lObjInfoListItem

            mvarPozycje.Add(lObjWbAutoPozycjaWyciagu)
        Next lObjWbAutoFileRow

        '- dekretacja operacji musi zostac uzupełniona o ewidencję oraz rejestr dokumentów zaciągnięty z rachunku. 

        Return ret
    End Function

    ''' <summary>
    ''' An empty target account number yields an empty account, so the caller falls back to
    ''' KontoNieIdent. Any other number is looked up as a counterparty bank account.
    ''' </summary>
    Private Function GetKontoWyplata(ByVal lObjWbAutoEwidencja As CWbAutoEwidencja, ByVal lObjFileRow As CWbAutoFileRow) As CWbAutoKontoKsiegowe
        Dim lani As New CWbAutoKontoKsiegowe

        If lObjFileRow.NrRachunkuDocelowego = "" Then

            lani = New CWbAutoKontoKsiegowe
        Else
            lani = GetKontoByNrRachunkuPrywatnego(lObjWbAutoEwidencja, lObjFileRow.NrRachunkuDocelowego)
        End If

        Return lani
    End Function

    ''' <summary>
    ''' When the target account equals the main account, the source account number identifies the
    ''' counterparty. Otherwise a non-empty target is looked up as a virtual account, and an empty
    ''' target leaves the account empty.
    ''' </summary>
    Private Function GetKontoWplata(ByVal lObjWbAutoEwidencja As CWbAutoEwidencja, ByVal lObjFileRow As CWbAutoFileRow) As CWbAutoKontoKsiegowe
        Dim lRet As New CRet
        Dim lObjKontoKsiegowe As New CWbAutoKontoKsiegowe

        If lObjFileRow.NrRachunkuDocelowego = lObjFileRow.NrRachunkuGlownego Then
            lObjKontoKsiegowe = GetKontoByNrRachunkuPrywatnego(lObjWbAutoEwidencja, lObjFileRow.NrRachunkuZrodlowego)
        Else
            If lObjFileRow.NrRachunkuDocelowego <> "" Then

                lObjKontoKsiegowe = GetKontoByNrRachunkuVirt(lObjWbAutoEwidencja, lObjFileRow)
            End If
        End If

        Return lObjKontoKsiegowe
    End Function

    ''' <summary>
    ''' Searches the ewidencja's database for year Rok for a settlement account (Rozrachunkowe = 1)
    ''' whose dictionary item has the given bank account number. It returns the first match ordered
    ''' by NrKontaValue, with the number built by joining the ledger number and the item number.
    ''' With no match or a failed query, NrKonta stays empty.
    ''' </summary>
    Private Function GetKontoByNrRachunkuPrywatnego(ByVal lObjWbAutoEwidencja As CWbAutoEwidencja, ByVal lStrNrRachunkuBankowego As String) As CWbAutoKontoKsiegowe
        Dim lRet As New CRet
        Dim lObjKontoKsiegowe As New CWbAutoKontoKsiegowe
        Dim objGlobalChanges As New CGlobalChanges
        Dim lDtTable As New DataTable
        Dim lObjSqlCommand As New CSqlCommand

        'Rozrachunkowe = 1
        'Otwieranie bazy konta ewidencji 
        'Pobieranie rachunków bankowych z bazy konta

        With lObjSqlCommand
            .Command = "SELECT tbKonta.NrKonta + tbPozycjeSlownikow.NrKonta AS NrKonta, tbPozycjeSlownikow.Nazwa"
            .From = "FROM tbKonta INNER JOIN tbPozycjeSlownikow ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika"
            ' Single quotes in the number are doubled so that the value stays inside the SQL
            ' string literal.
            .WhereItems.Add("(tbKonta.Rozrachunkowe = 1) AND (tbPozycjeSlownikow.NrKontaBankowego <> '' AND tbPozycjeSlownikow.NrKontaBankowego = '" & Replace(lStrNrRachunkuBankowego, "'", "''") & "')")
            .OrderBy = "ORDER BY tbKonta.NrKontaValue"
        End With
        lRet = objGlobalChanges.GlobalFillDataTable(lObjWbAutoEwidencja.SymbolEwidencji, lObjSqlCommand, lDtTable, Rok)

        If lRet.BResult And lDtTable.Rows.Count > 0 Then
            lObjKontoKsiegowe.NrKonta = lDtTable.Rows(0).Item("NrKonta")
            lObjKontoKsiegowe.Nazwa = lDtTable.Rows(0).Item("Nazwa")
        End If

        objGlobalChanges = Nothing

        Return lObjKontoKsiegowe
    End Function

    ''' <summary>
    ''' Finds the settlement account linked to a dictionary item's bank account under the row's main
    ''' account. The item's account number is matched by its trailing characters only.
    ''' </summary>
    Private Function GetKontoByNrRachunkuVirt(ByVal lObjWbAutoEwidencja As CWbAutoEwidencja, ByVal lObjFileRow As CWbAutoFileRow) As CWbAutoKontoKsiegowe
        Dim lRet As New CRet
        Dim lObjKontoKsiegowe As New CWbAutoKontoKsiegowe
        Dim objGlobalChanges As New CGlobalChanges
        Dim lDtTable As New DataTable
        Dim lObjSqlCommand As New CSqlCommand

        'Otwieranie bazy konta ewidencji
        'Pobieranie rachunków wirtualnych z bazy konta

        With lObjSqlCommand
            .Command = "SELECT tbKonta.NrKonta + tbPozycjeSlownikow.NrKonta AS NrKonta, tbPozycjeSlownikow.Nazwa, tbRachunkiBankowePozycjiSlownika.NrRachunku"
            .From = "FROM  tbRachunkiBankowePozycjiSlownika INNER JOIN tbPozycjeSlownikow ON tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id INNER JOIN tbKonta ON tbRachunkiBankowePozycjiSlownika.IdKonta = tbKonta.Id"
            ' The suffix length comes from the target number. A target of "1234" gives
            ' RIGHT(NrRachunku,4) = '1234', so any stored number ending in those digits matches,
            ' and the first match by NrKontaValue wins.
            .WhereItems.Add("(tbKonta.Rozrachunkowe = 1) AND (tbRachunkiBankowe.NrRachunkuGl = '" & Replace(lObjFileRow.NrRachunkuGlownego, "'", "''") & "') AND (RIGHT(tbRachunkiBankowePozycjiSlownika.NrRachunku," & Len(lObjFileRow.NrRachunkuDocelowego) & ") = '" & Replace(lObjFileRow.NrRachunkuDocelowego, "'", "''") & "') AND (tbRachunkiBankowePozycjiSlownika.TypEwidencji = 1)")
            .OrderBy = "ORDER BY tbKonta.NrKontaValue"
        End With
        lRet = objGlobalChanges.GlobalFillDataTable(lObjWbAutoEwidencja.SymbolEwidencji, lObjSqlCommand, lDtTable, Rok)

        If lRet.BResult And lDtTable.Rows.Count > 0 Then
            lObjKontoKsiegowe.NrKonta = lDtTable.Rows(0).Item("NrKonta")
            lObjKontoKsiegowe.Nazwa = lDtTable.Rows(0).Item("Nazwa")
        End If

        objGlobalChanges = Nothing

        Return lObjKontoKsiegowe
    End Function

    ''' <summary>
    ''' Rebuilds PozycjeInfoItems. Entries whose own Validate passes are checked by CGlobalChanges,
    ''' and a failed check marks the whole result as failed. Entries failing Validate only
    ''' contribute their messages and do not change the result. When no check failed, the result is
    ''' the last check's CRet, or the initial one when none ran.
    ''' </summary>
    Friend Function ValidatePozycje() As CRet
        Dim lRet As New CRet
        Dim lObjWbAutoPozycjaWyciagu As CWbAutoPozycjaWyciagu
        Dim lObjInfoListItem As CInfoListItem
        Dim lBRet As Boolean = True
        Dim lIntCount As Integer = 1
        Dim lIntMaxCount As Integer = OrygFileRows.Count

        mvarPozycjeInfoItems = New Collection

        For Each lObjWbAutoPozycjaWyciagu In Pozycje
            RaiseEvent Status(lIntCount / lIntMaxCount * 100, "Analiza poprawności dekretów ...")
            lIntCount = lIntCount + 1

            If lObjWbAutoPozycjaWyciagu.Validate Then
                lRet = SprawdzPozycjeWbAuto(lObjWbAutoPozycjaWyciagu)

                If Not lRet.BResult Then
                    lBRet = False
                    ' A failed check with a first message logs just that message as Blad.
                    ' Otherwise its whole InfoItems list is copied.
                    If lRet.Item(0) <> "" Then
                        PozycjeInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, lRet.Item(0)))
                    Else
                        For Each lObjInfoListItem In lRet.InfoItems
                            PozycjeInfoItems.Add(lObjInfoListItem)
                        Next lObjInfoListItem
                    End If
                End If
            Else
                For Each lObjInfoListItem In lObjWbAutoPozycjaWyciagu.InfoItems
                    PozycjeInfoItems.Add(lObjInfoListItem)
                Next lObjInfoListItem
            End If
        Next lObjWbAutoPozycjaWyciagu

        If Not lBRet Then
            lRet = New CRet(False, "Istnieją błędy w dekretacji! Księgowanie nie jest możliwe.")
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Validates again before posting. Posting needs both a passing validation and an empty
    ''' PozycjeInfoItems, unless lBPominBledy is True. Entries that fail Validate are skipped with a
    ''' note in KsiegiInfoItems. A posting failure does not stop the loop: it marks the result
    ''' failed and adds a message with the row number.
    ''' </summary>
    Friend Function Ksieguj(Optional ByVal lBPominBledy As Boolean = False) As CRet
        Dim lRet As New CRet
        Dim lObjWbAutoPozycjaWyciagu As CWbAutoPozycjaWyciagu
        Dim lIntIndex As Integer
        Dim lIntItemsCount As Integer
        Dim lBRetTemp As Boolean = True
        Dim objGlobalChanges As New CGlobalChanges

        'Zapisac dane o ewidencji
        'Zapisac o wszystkich operacjach ktore mialy wczytane rejestry dokumentow

        lRet = ValidatePozycje()
        Dim lRetKsiegowania As CRet

        If lRet.BResult Or lBPominBledy Then
            ' Validation can pass while PozycjeInfoItems still holds messages from entries that
            ' failed Validate, and in that case posting is refused unless errors are to be
            ' ignored.
            If (PozycjeInfoItems.Count = 0 Or lBPominBledy = True) Then
                mvarKsiegiInfoItems = New Collection

                lIntItemsCount = Pozycje.Count
                lIntIndex = 1

                For Each lObjWbAutoPozycjaWyciagu In Pozycje
                    If lObjWbAutoPozycjaWyciagu.Validate Then
                        RaiseEvent Status(lIntIndex / lIntItemsCount * 100, "Księgowanie dokumentu (" & lIntIndex & " z " & lIntItemsCount & ") ...")

                        lRetKsiegowania = objGlobalChanges.GlobalWbAutoKsiegujDokument(lObjWbAutoPozycjaWyciagu, Rok, ObjApp.CurrentUser.Nazwa, ObjApp.CurrentUser.Haslo)

                        If Not lRetKsiegowania.BResult Then
                            lRet.BResult = False
                            lRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błąd księgowania! Wiersz: " & lObjWbAutoPozycjaWyciagu.FileRow.NrWiersza & ". Opis: " & lRetKsiegowania.Item(0)))
                        End If
                    Else
                        RaiseEvent Status(lIntIndex / lIntItemsCount * 100, "Pominięto dokument (" & lIntIndex & " z " & lIntItemsCount & ") ...")
                        mvarKsiegiInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Pominięto przy księgowaniu wiersz: " & lObjWbAutoPozycjaWyciagu.FileRow.NrWiersza & ". " & "Ewidencja: <" & lObjWbAutoPozycjaWyciagu.Ewidencja.Nazwa & ", " & lObjWbAutoPozycjaWyciagu.Ewidencja.Ulica & "> "))
                    End If
                    lIntIndex = lIntIndex + 1
                Next lObjWbAutoPozycjaWyciagu

                If Not lRet.BResult Then
                    ' Sets the first message of the result through the default indexer once any
                    ' document failed, while the per-row errors stay in InfoItems.
                    lRet(0) = "Wystąpiły błędy podczas księgowania dokumentów!"
                End If
            Else
                lRet = New CRet(False, "Istnieją błędy dekretowania! Księgowanie nie jest możliwe.")
            End If
        Else
            lRet = New CRet(False, "Istnieją błędy dekretowania! Księgowanie nie jest możliwe.")
        End If

        objGlobalChanges = Nothing
        Return lRet
    End Function

    ''' <summary>
    ''' Runs the CGlobalChanges check for one entry against year Rok and returns its CRet unchanged.
    ''' </summary>
    Private Function SprawdzPozycjeWbAuto(ByVal lObjPozycjaWyciagu As CWbAutoPozycjaWyciagu) As CRet
        Dim lRet As New CRet
        Dim objGlobalChanges As New CGlobalChanges

        lRet = objGlobalChanges.WbAutoSprawdzPozycje(lObjPozycjaWyciagu, Rok)

        objGlobalChanges = Nothing
        Return lRet
    End Function
#End Region

#Region "Properties"
    Friend ReadOnly Property FileName() As String
        Get
            Return mvarFileName
        End Get
    End Property
    Friend ReadOnly Property Pozycje() As CWbAutoPozycjeWyciagu
        Get
            Pozycje = mvarPozycje
        End Get
    End Property

    ''' <summary>
    ''' Read again on every access from the application's current period, so every database call
    ''' uses the year current at the time of the call.
    ''' </summary>
    Friend ReadOnly Property Rok() As Integer
        Get
            Return ObjApp.Ewidencja.AktOkres.Rok
        End Get
    End Property

    Friend ReadOnly Property FileRows() As CWbAutoFileRows
        Get
            Return mvarFileRows
        End Get
    End Property

    Friend ReadOnly Property InvalidFileRows() As CWbAutoFileRows
        Get
            Return mvarInvalidFileRows
        End Get
    End Property

    Friend ReadOnly Property OrygFileRows() As CWbAutoOrygFileRows
        Get
            Return mvarOrygFileRows
        End Get
    End Property

    Friend ReadOnly Property InvalidOrygFileRows() As CWbAutoOrygFileRows
        Get
            Return mvarInvalidOrygFileRows
        End Get
    End Property

    ''' <summary>
    ''' Returns the current collection object. LoadFile and FillObject replace it, so a reference
    ''' taken earlier does not see messages added later.
    ''' </summary>
    Friend ReadOnly Property InfoItems() As Collection
        Get
            InfoItems = mvarInfoItems
        End Get
    End Property

    Friend ReadOnly Property KsiegiInfoItems() As Collection
        Get
            KsiegiInfoItems = mvarKsiegiInfoItems
        End Get
    End Property

    Friend ReadOnly Property PozycjeInfoItems() As Collection
        Get
            PozycjeInfoItems = mvarPozycjeInfoItems
        End Get
    End Property

    Friend ReadOnly Property FileRowsInfoItems() As Collection
        Get
            Return mvarFileRowsInfoItems
        End Get
    End Property

    Friend ReadOnly Property OrygFileRowsInfoItems() As Collection
        Get
            Return mvarOrygFileRowsInfoItems
        End Get
    End Property

    Friend ReadOnly Property AllRachunkiBankowe() As CWbAutoRachunkiBankowe
        Get
            AllRachunkiBankowe = mvarAllRachunkiBankowe
        End Get
    End Property

    Friend ReadOnly Property AllRejestryDokumentow() As CWbAutoRejestryDokumentow
        Get
            AllRejestryDokumentow = mvarAllRejestryDokumentow
        End Get
    End Property

    Friend ReadOnly Property AllEwidencje() As CWbAutoEwidencje
        Get
            AllEwidencje = mvarAllEwidencje
        End Get
    End Property
#End Region
End Class
