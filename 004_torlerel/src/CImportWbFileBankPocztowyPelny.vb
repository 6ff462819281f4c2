''' <summary>
''' Imports a full-format postal bank statement. CreateZapisy takes the statement date from the file
''' name and cleans every comma-separated row. It then builds a CImportWbFileRow for each detail row
''' and keeps the rows that IsValidFileRow accepts in mvarFileRows. IsValidFileRow matches a row
''' against the virtual-account bank accounts of this format in ObjApp.RachunkiBankowe, so the
''' collection must be refilled at the start of CreateZapisy. Rejected rows whose result carries a
''' non-zero Number are reported in InfoList, and any exception ends the import with a failed CRet
''' holding its message.
''' </summary>
Public Class CImportWbFileBankPocztowyPelny
    Inherits torlerel.CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub
    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet

        Dim lRet As New CRet

        ' Logical line
        Dim lStr As String = ""
        ' Items in logical line
        Dim lArrayDataOfLineItems() As String
        ' Pojedyncza pozycja dowodu
        Dim lObjImportWbFileDow As CImportWbFileRow
        ' Pozycja dowodu przekazana do obiektu REC
        Dim lObjFileRowsInfo As CRet
        Dim i As Integer
        Dim lStrInTextField As String = ""
        Dim lIntCursorPosition As Integer = 0
        Dim lIntStartQuoteMark As Integer = 0
        Dim lIntEndQuoteMark As Integer = 0

        Dim lObjCBaseRachunekWirtualny As New CBaseRachunekWirtualny

        Dim i2 As Integer = 0

        Dim lStrFileName As String = ""

        Try
            lStrFileName = PVGetFileNameFromPatch(ImportParams.File)

            ' The statement date is read from characters 4 to 13 of the file name. A name shorter
            ' than 6 characters, or one without a date at that place, aborts the import through
            ' the Catch below.
            If Len(lStrFileName) < 6 Then Throw New Exception("Błędna nazwa pliku wyciągu!")
            If Not IsDate(Mid(lStrFileName, 4, 10)) Then Throw New Exception("Błędna nazwa pliku wyciągu! Brak daty w nazwie pliku!")
            ' mvarData becomes the document date of every row built below.
            mvarData = Mid(lStrFileName, 4, 10)

            ' Pobranie list rachunków bankowych
            ObjApp.RachunkiBankowe.FillCollection(True)

            ' Poczatkowo cała zawartośc rekordow 
            mvarFileRows = New Collection
            ' First pass: inside each quoted segment, commas become spaces so the later Split on
            ' commas does not cut a text field apart. The swap keeps the string length, so quote
            ' positions found earlier stay valid.
            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStr = lFileRows(i)
                ' Wyszukanie pola tekstowego i zastąpienie w nim przecinka znakiem spacji
                lIntCursorPosition = 1
                Do

                    ' The cursor moves past each closing quote, so quotes are taken in pairs: in
                    ' a,"b,c",d only b,c becomes b c. An opening quote with no closing quote ends
                    ' the search for that row.
                    lIntStartQuoteMark = InStr(lIntCursorPosition, lStr, """")
                    lIntCursorPosition = lIntStartQuoteMark + 1
                    If lIntStartQuoteMark > 0 Then
                        lIntEndQuoteMark = InStr(lIntCursorPosition, lStr, """")
                        If lIntEndQuoteMark = 0 Then Exit Do
                        lIntCursorPosition = lIntEndQuoteMark + 1

                        lStr = Mid(lStr, 1, lIntStartQuoteMark - 1) & Mid(lStr, lIntStartQuoteMark, lIntEndQuoteMark - lIntStartQuoteMark + 1).Replace(",", " ") & Mid(lStr, lIntEndQuoteMark + 1)
                    End If
                    lFileRows(i) = lStr
                Loop While lIntStartQuoteMark > 0
            Next

            ' Usunięcie cudzysłowow z pliku
            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStr = lFileRows(i)
                ' Second pass removes every quote, so the later Replace calls on quotes find
                ' nothing left to remove.
                lFileRows(i) = lStr.Replace("""", "")
            Next

            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStr = lFileRows(i)
                lArrayDataOfLineItems = Split(lStr, ",")

                ' The last row of the file is never parsed as a record, because this check runs
                ' before any field is read.
                If i = lFileRows.GetUpperBound(0) Then
                    Exit For
                End If
                ' Only rows of 15 or 16 fields are records; all other rows are skipped silently.
                If lArrayDataOfLineItems.GetLength(0) >= 15 And lArrayDataOfLineItems.GetLength(0) <= 16 Then

                    lObjImportWbFileDow = New CImportWbFileRow

                    lObjImportWbFileDow.DataDokumentu = mvarData

                    ' A 16th field holds the main account, and only its last 26 characters are
                    ' kept. With 15 fields NrRachunkuGlownego is not set here.
                    If lArrayDataOfLineItems.GetLength(0) > 15 Then lObjImportWbFileDow.NrRachunkuGlownego = Right(lArrayDataOfLineItems(15).Replace("""", ""), 26)

                    ' Field 0 is the operation code. 110 and 123 are payments in, with the payer
                    ' account from field 5 and the identifier from field 6. 220 is a payout, with
                    ' the account from field 6 and no identifier. Any other code leaves these
                    ' properties and TypOperacji unset, but the row is still built and validated.
                    Select Case lArrayDataOfLineItems(0)
                        Case "110"
                            ' Jeżeli przelew od osoby fizycznej to nr rach ma zerami z lewej strony, rozpoznajemy bo nrID=null
                            lObjImportWbFileDow.NrRachunkuWplacajacego = lArrayDataOfLineItems(5).Replace("""", "")
                            lObjImportWbFileDow.Identyfikator = lArrayDataOfLineItems(6).Replace("""", "")

                            lObjImportWbFileDow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata

                        Case "123"
                            ' Jeżeli przelew od osoby fizycznej to nr rach ma zerami z lewej strony, rozpoznajemy bo nrID=null
                            lObjImportWbFileDow.NrRachunkuWplacajacego = lArrayDataOfLineItems(5).Replace("""", "")
                            lObjImportWbFileDow.Identyfikator = lArrayDataOfLineItems(6).Replace("""", "")

                            lObjImportWbFileDow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata

                        Case "220"

                            lObjImportWbFileDow.NrRachunkuWplacajacego = lArrayDataOfLineItems(6).Replace("""", "")

                            lObjImportWbFileDow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata

                    End Select

                    ' Field 2 is parsed with two decimals and divided by 100, so a parsed 12345
                    ' becomes 123.45.
                    lObjImportWbFileDow.Kwota = PVToDecimal(lArrayDataOfLineItems(2), 2) / 100

                    ' Bank pocztowy patrz konto wszystko w 1 kolumnie
                    ' usuwam puste pola itp.
                    Dim lArrWpOpisu() = Split(Trim(lArrayDataOfLineItems(11)), "|")
                    ' Field 11 holds parts separated by |. Each part is trimmed and they are
                    ' joined with "; ", so " a | b|c" gives "a; b; c".
                    For i2 = lArrWpOpisu.GetLowerBound(0) To lArrWpOpisu.GetUpperBound(0)
                        lArrWpOpisu(i2) = Trim(lArrWpOpisu(i2))
                    Next
                    lObjImportWbFileDow.Opis = Join(lArrWpOpisu, "; ")

                    lObjImportWbFileDow.Wplacajacy = Trim(lArrayDataOfLineItems(7))

                    ' przeniesiono pierwszą część pola wpłacającego do opisu w jednym wierszu
                    lArrWpOpisu = Split(Trim(lArrayDataOfLineItems(7)), "|")
                    ' The first |-part of field 7 goes in front of the description, and the result
                    ' is cut to 150 characters.
                    lObjImportWbFileDow.Opis = Left(lArrWpOpisu(0) & ", " & lObjImportWbFileDow.Opis, 150)

                    lObjFileRowsInfo = IsValidFileRow(lObjImportWbFileDow)
                    If lObjFileRowsInfo.BResult Then
                        mvarFileRows.Add(lObjImportWbFileDow)
                    Else
                        If lObjFileRowsInfo.Number <> 0 Then
                            ' The row number is shown 1-based, and field 6 is echoed as read.
                            InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & (i + 1) & "; " & Trim(lArrayDataOfLineItems(6).Replace("""", "")) & "; Kwota=" & lObjImportWbFileDow.Kwota & "; Nr rach. głównego=" & lObjImportWbFileDow.NrRachunkuGlownego & "; Opis=" & lObjImportWbFileDow.Opis))
                        End If
                    End If

                End If
            Next

        Catch ex As Exception
            ' Rows added before the failure stay in mvarFileRows.
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet
    End Function
    ''' <summary>
    ''' Accepts a row only when it matches a virtual-account bank account of the BankPocztowyPelny
    ''' format and its amount is above zero.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet

        Dim lRetVal As Boolean = True
        Dim lRet As New CRet
        Dim lObjCRachunekBankowy As CRachunekBankowy
        Dim lBoolPrzyporzadkowano As Boolean = False

        ' Jeżeli numer rachunku przypada na jeden z rachunków banku pocztowego
        For Each lObjCRachunekBankowy In ObjApp.RachunkiBankowe
            ' Jeżeli numer rachunku na wyciagu należy do jednego z rachunków bankowych bank pocztowy
            ' to nie sprawdzenie tylko czy jest do tego samego klienta
            If lObjCRachunekBankowy.RachunkiWirt = CApp.YesNo.Yes And lObjCRachunekBankowy.FormatPlikuWb = CRachunekBankowy.eFormatPlikuWb.BankPocztowyPelny Then
                ' pozycja 3-22 po wycięciu nr rejonu
                If lObjCRachunekBankowy.NrRachunku = Mid(lObjFileRow.Identyfikator, 3, 20) Then
                    ' First rule: characters 3 to 22 of the identifier equal the account number,
                    ' so the first two characters of the identifier are skipped.
                    lBoolPrzyporzadkowano = True
                    ' pierwsze  18 cyfr
                ElseIf Left(lObjCRachunekBankowy.NrRachunku, 18) = Mid(lObjFileRow.Identyfikator, 3, 18) Then
                    ' Second rule: the first 18 characters of the account number equal identifier
                    ' characters 3 to 20.
                    lBoolPrzyporzadkowano = True
                ElseIf lObjCRachunekBankowy.NrRachunkuGl = lObjFileRow.NrRachunkuGlownego Then
                    ' Third rule: the account's main number equals the main account read from
                    ' field 16.
                    lBoolPrzyporzadkowano = True
                End If
            End If
            If lBoolPrzyporzadkowano Then
                ' The first matching account supplies NrKontaNieIdent and ends the search, so the
                ' order of the collection decides which account wins.
                lObjFileRow.NrKontaNieIdent = lObjCRachunekBankowy.NrKontaNieIdent
                Exit For
            End If
        Next

        If lBoolPrzyporzadkowano Then
            ' Jezeli kwota jest mniejsza od zera to plik nie kwalifikuje
            ' sie do importu
            If lObjFileRow.Kwota <= 0 Then lRetVal = False
            lRet = New CRet(lRetVal, CInfoListItem.eInfoType.Info, "")
        Else
            ' An unmatched row gets a plain failed result; CreateZapisy logs it only if this CRet
            ' carries a non-zero Number.
            lRet = New CRet(False)
        End If

        Return lRet
    End Function

End Class
