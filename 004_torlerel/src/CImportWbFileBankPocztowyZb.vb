''' <summary>
''' Imports a collective postal bank statement. CreateZapisy reads the statement date from a yymmdd
''' prefix of the file name and removes commas inside quoted text. It checks the field count of the
''' first row and turns each later row of 13 to 16 fields into a CImportWbFileRow. IsValidFileRow
''' keeps a row only if its identifier points at a virtual account of this format in
''' ObjApp.RachunkiBankowe and its amount and identifier length pass. Accepted rows go to
''' mvarFileRows, and rejected rows with a non-zero result Number go to InfoList.
''' </summary>
Public Class CImportWbFileBankPocztowyZb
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

            If Len(lStrFileName) < 6 Then Throw New Exception("Błędna nazwa pliku wyciągu!")
            ' The first six characters must be digits, read as yymmdd.
            If Not IsNumeric(Left(lStrFileName, 6)) Then Throw New Exception("Błędna nazwa pliku wyciągu!")
            If Not IsDate("20" & Mid(lStrFileName, 1, 2) & "-" & Mid(lStrFileName, 3, 2) & "-" & Mid(lStrFileName, 5, 2)) Then Throw New Exception("Błędna nazwa pliku wyciągu!")
            ' "yymmdd" becomes "20yy-mm-dd", so only years beginning with 20 can be formed, and
            ' every row gets this date.
            mvarData = "20" & Mid(lStrFileName, 1, 2) & "-" & Mid(lStrFileName, 3, 2) & "-" & Mid(lStrFileName, 5, 2)

            ' Pobranie list rachunków bankowych
            ObjApp.RachunkiBankowe.FillCollection(True)

            ' Poczatkowo cała zawartośc rekordow 
            mvarFileRows = New Collection
            ' Inside each quoted pair, commas become spaces and the length stays the same, so a
            ' text field survives the Split on commas. An unmatched opening quote stops the search
            ' for that row.
            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStr = lFileRows(i)
                ' Wyszukanie pola tekstowego i zastąpienie w nim przecinka znakiem spacji
                lIntCursorPosition = 1
                Do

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
                ' All quotes are removed once the commas inside them are neutralised.
                lFileRows(i) = lStr.Replace("""", "")
            Next

            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStr = lFileRows(i)
                ' The row at index 0 must have 13 to 16 fields or the whole import fails. That
                ' check assumes the array starts at 0.
                lArrayDataOfLineItems = Split(lStr, ",")

                ' Jeżeli wiersz pierwszy to sprawdzamy liczbę pól
                If i = 0 Then
                    ' Jeżeli niema 13 pól to wychodzimy
                    If lArrayDataOfLineItems.GetLength(0) < 13 Or lArrayDataOfLineItems.GetLength(0) > 16 Then Throw New Exception("Błędny plik wyciągu! Niezgodna ilość pól w wierszu.")
                End If

                ' The last row of the file is never treated as a record.
                If i = lFileRows.GetUpperBound(0) Then
                    Exit For
                End If
                ' Other rows outside 13 to 16 fields are skipped without a message.
                If lArrayDataOfLineItems.GetLength(0) >= 13 And lArrayDataOfLineItems.GetLength(0) <= 16 Then

                    lObjImportWbFileDow = New CImportWbFileRow

                    lObjImportWbFileDow.DataDokumentu = mvarData

                    ' The main account is always empty here, and no payer account or operation
                    ' type is set, so only the identifier from field 6 links the row to an
                    ' account.
                    lObjImportWbFileDow.NrRachunkuGlownego = ""

                    ' Jezeli jest to identyfikator Kline t
                    lObjImportWbFileDow.Identyfikator = lArrayDataOfLineItems(6).Replace("""", "")

                    ' Field 2 is parsed with two decimals and divided by 100, so a parsed 5000
                    ' becomes 50.
                    lObjImportWbFileDow.Kwota = PVToDecimal(lArrayDataOfLineItems(2), 2) / 100

                    ' Bank pocztowy patrz konto wszystko w 1 kolumnie
                    ' usuwam puste pola itp.
                    Dim lArrWpOpisu() = Split(Trim(lArrayDataOfLineItems(11)), "|")
                    ' The |-separated parts of field 11 are trimmed and joined with "; ".
                    For i2 = lArrWpOpisu.GetLowerBound(0) To lArrWpOpisu.GetUpperBound(0)
                        lArrWpOpisu(i2) = Trim(lArrWpOpisu(i2))
                    Next
                    lObjImportWbFileDow.Opis = Join(lArrWpOpisu, "; ")

                    lObjImportWbFileDow.Wplacajacy = Trim(lArrayDataOfLineItems(7))

                    ' przeniesiono pierwszą część pola wpłacającego do opisu w jednym wierszu
                    lArrWpOpisu = Split(Trim(lArrayDataOfLineItems(7)), "|")
                    ' The first |-part of field 7 is put in front of the description, and the
                    ' result is cut to 150 characters.
                    lObjImportWbFileDow.Opis = Left(lArrWpOpisu(0) & ", " & lObjImportWbFileDow.Opis, 150)

                    lObjFileRowsInfo = IsValidFileRow(lObjImportWbFileDow)
                    If lObjFileRowsInfo.BResult Then
                        mvarFileRows.Add(lObjImportWbFileDow)
                    Else
                        If lObjFileRowsInfo.Number <> 0 Then
                            ' The row number in the message is 1-based.
                            InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & (i + 1) & "; " & Trim(lArrayDataOfLineItems(6).Replace("""", "")) & "; Kwota=" & lObjImportWbFileDow.Kwota & "; Nr rach. głównego=" & lObjImportWbFileDow.NrRachunkuGlownego & "; Opis=" & lObjImportWbFileDow.Opis))
                        End If
                    End If

                End If
            Next

        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet
    End Function
    ''' <summary>
    ''' Accepts a row only when its identifier matches a virtual-account bank account of the
    ''' BankPocztowyZb format, its amount is above zero and the identifier is 26 characters long.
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
            If lObjCRachunekBankowy.RachunkiWirt = CApp.YesNo.Yes And lObjCRachunekBankowy.FormatPlikuWb = CRachunekBankowy.eFormatPlikuWb.BankPocztowyZb Then
                ' pozycja 3-22 po wycięciu nr rejonu
                If lObjCRachunekBankowy.NrRachunku = Mid(lObjFileRow.Identyfikator, 3, 20) Then
                    ' Matched when characters 3 to 22 of the identifier equal the account number.
                    lBoolPrzyporzadkowano = True
                    ' pierwsze  18 cyfr
                ElseIf Left(lObjCRachunekBankowy.NrRachunku, 18) = Mid(lObjFileRow.Identyfikator, 3, 18) Then
                    ' Also matched when the first 18 characters of the account number equal
                    ' identifier characters 3 to 20. The loop keeps going after a match and copies
                    ' nothing from the account, so a match only sets the flag.
                    lBoolPrzyporzadkowano = True
                End If
            End If
        Next

        If lBoolPrzyporzadkowano Then
            ' Jezeli kwota jest mniejsza od zera lub długość identyfikatora różna od 26 to plik nie kwalifikuje
            ' sie do importu
            If lObjFileRow.Kwota <= 0 Then lRetVal = False
            ' With exactly 26 characters, 4 characters follow the 20 compared above.
            If Len(lObjFileRow.Identyfikator) <> 26 Then lRetVal = False
            lRet = New CRet(lRetVal, CInfoListItem.eInfoType.Info, "")
        Else
            ' Unmatched rows get a plain failed result; InfoList receives them only if its Number
            ' is non-zero.
            lRet = New CRet(False)
        End If

        Return lRet
    End Function

End Class
