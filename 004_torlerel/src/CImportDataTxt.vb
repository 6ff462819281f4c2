''' <summary>
''' Loads import data from semicolon-style delimited text files in the folder given by
''' ImportDataParams.Path and turns each row into a typed record held in the base class collections.
''' FillCollections drives the work: for each file it calls LoadFile, which reads the bytes, decodes
''' them as code page 1250, splits them into CRLF rows and neutralises quoted separators, and then
''' FillColl, which parses those rows. After the first failed CRet every later file is skipped.
''' Skladniki.csv and Konta.csv are read only when their ImportDataParams flags are set.
''' </summary>
Public Class CImportDataTxt
    Inherits CBaseImportData

    ''' <summary>
    ''' These two files are read on every import, in this order; the optional files are appended in
    ''' FillCollections.
    ''' </summary>
    Private tbFiles() As String = Split("PozycjeSlownikow.csv;Lokale.csv", ";")

    Public Sub New(ByVal lObjImportDataParams As CBaseImportData.CImportDataParams)
        MyBase.New(lObjImportDataParams)
    End Sub

    Protected Overrides Function FillCollections() As CRet
        Dim oRet As New CRet
        Dim ix As Integer
        Dim tbRows() As String = Nothing

        ' tbRows is refilled ByRef by each LoadFile call, so FillColl always sees the rows of the
        ' file just loaded.
        For ix = tbFiles.GetLowerBound(0) To tbFiles.GetUpperBound(0)
            If oRet.BResult Then
                ' A backslash is inserted only when the path lacks one, so both "C:\dane" and
                ' "C:\dane\" give "C:\dane\Lokale.csv".
                oRet = LoadFile(ImportDataParams.Path & IIf(Right(ImportDataParams.Path, 1) = "\", "", "\") & tbFiles(ix), tbRows)
                If oRet.BResult Then
                    oRet = FillColl(tbFiles(ix), tbRows)
                End If
            End If
        Next ix
        ' Reached with a false result when any mandatory file failed, in which case the optional
        ' file is not read.
        If oRet.BResult And ImportDataParams.ImportSkladniki Then
            oRet = LoadFile(ImportDataParams.Path & IIf(Right(ImportDataParams.Path, 1) = "\", "", "\") & "Skladniki.csv", tbRows)
            If oRet.BResult Then
                oRet = FillColl("Skladniki.csv", tbRows)
            End If
        End If
        If oRet.BResult And ImportDataParams.ImportKonta Then
            oRet = LoadFile(ImportDataParams.Path & IIf(Right(ImportDataParams.Path, 1) = "\", "", "\") & "Konta.csv", tbRows)
            If oRet.BResult Then
                oRet = FillColl("Konta.csv", tbRows)
            End If
        End If

        Return oRet
    End Function

    ''' <summary>
    ''' Rebuilds the collection that matches lStrCollName from scratch. A row whose field count is
    ''' wrong is logged as a Blad info item and skipped. The header row, recognised by the first
    ''' field "SymbolEwidencji", is ignored. An unknown name leaves every collection untouched.
    ''' </summary>
    Private Function FillColl(ByVal lStrCollName As String, ByVal lFileRows() As String) As CRet
        Dim oRet As New CRet
        Dim ix As Integer
        Dim tbT() As String = Nothing
        Dim oT As CBaseImportData.CImportDataPozycjaSlownika = Nothing
        Dim oL As CBaseImportData.CImportDataLokal = Nothing
        Dim oSk As CBaseImportData.CImportDataSkladnik = Nothing
        Dim oK As CBaseImportData.CImportDataKonto = Nothing

        Select Case lStrCollName
            Case "PozycjeSlownikow.csv"
                CollPozycjeSlownikow = New Collection
                For ix = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                    ' Quoted separators were already replaced with spaces in PrepareFileRowsText,
                    ' so a plain Split on FieldsSep is enough here.
                    tbT = Split(lFileRows(ix), ImportDataParams.FieldsSep)
                    ' An upper bound of 12 means exactly 13 fields. A blank row, such as the one
                    ' after a trailing CRLF, splits to a single field and is reported. ix in the
                    ' message is the zero-based row index, counting the header.
                    If tbT.GetUpperBound(0) = 12 Then
                        If tbT(0) <> "SymbolEwidencji" Then
                            oT = Nothing
                            oT = New CBaseImportData.CImportDataPozycjaSlownika
                            oT.SymbolEwidencji = tbT(0)
                            oT.UniId = tbT(1)
                            oT.Slownik = tbT(2)
                            oT.TypSlownika = tbT(3)
                            oT.Nazwa = tbT(4)
                            oT.Ulica = tbT(5)
                            oT.Poczta = tbT(6)
                            oT.Miejscowosc = tbT(7)
                            oT.Kraj = tbT(8)
                            oT.Nip = tbT(9)
                            oT.Telefon = tbT(10)
                            oT.Fax = tbT(11)
                            oT.Email = tbT(12)
                            ' The key is UniId, so a repeated UniId makes Collection.Add throw,
                            ' and nothing in this class catches that.
                            CollPozycjeSlownikow.Add(oT, oT.UniId)
                        End If
                    Else
                        oRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "PozycjeSlownikow: Niezgodna ilość pól w wierszu nr: " & ix))
                    End If
                Next ix
            Case "Lokale.csv"
                CollLokale = New Collection
                For ix = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                    tbT = Split(lFileRows(ix), ImportDataParams.FieldsSep)
                    If tbT.GetUpperBound(0) = 12 Then
                        If tbT(0) <> "SymbolEwidencji" Then
                            oL = Nothing
                            oL = New CBaseImportData.CImportDataLokal
                            oL.SymbolEwidencji = tbT(0)
                            oL.UniId = tbT(1)
                            oL.UniIdPlatnika = tbT(2)
                            oL.Budynek = tbT(3)
                            oL.Slownik = tbT(4)
                            oL.TypLokalu = tbT(5)
                            oL.NrLokalu = tbT(6)
                            ' CDec parses with the current culture, so the decimal separator in
                            ' the file must match it; non-numeric text throws.
                            oL.Udzial = CDec(tbT(7))
                            oL.Powierzchnia = CDec(tbT(8))
                            oL.PowierzchniaDod = CDec(tbT(9))
                            oL.PowierzchniaDod2 = CDec(tbT(10))
                            oL.IloscOsob = CDec(tbT(11))
                            oL.IloscIzb = CDec(tbT(12))
                            CollLokale.Add(oL, oL.UniId)
                        End If
                    Else
                        oRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Lokale: Niezgodna ilość pól w wierszu nr: " & ix))
                    End If
                Next ix
            Case "Skladniki.csv"
                CollSkladniki = New Collection
                For ix = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                    tbT = Split(lFileRows(ix), ImportDataParams.FieldsSep)
                    If tbT.GetUpperBound(0) = 8 Then
                        If tbT(0) <> "SymbolEwidencji" Then
                            oSk = Nothing
                            oSk = New CBaseImportData.CImportDataSkladnik
                            oSk.SymbolEwidencji = tbT(0)
                            oSk.UniId = tbT(1)
                            oSk.UniIdLokalu = tbT(2)
                            oSk.Nazwa = tbT(3)
                            oSk.Ilosc = CDec(tbT(4))
                            oSk.Jm = tbT(5)
                            oSk.Cena = CDec(tbT(6))
                            oSk.StawkaVatNazwa = tbT(7)
                            oSk.StawkaVatProcent = CDec(tbT(8))
                            CollSkladniki.Add(oSk, oSk.UniId)
                        End If
                    Else
                        oRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Skladniki: Niezgodna ilość pól w wierszu nr: " & ix))
                    End If
                Next ix
            Case "Konta.csv"
                CollKonta = New Collection
                For ix = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                    tbT = Split(lFileRows(ix), ImportDataParams.FieldsSep)
                    If tbT.GetUpperBound(0) = 7 Then
                        If tbT(0) <> "SymbolEwidencji" Then
                            oK = Nothing
                            oK = New CBaseImportData.CImportDataKonto
                            oK.SymbolEwidencji = tbT(0)
                            oK.UniId = tbT(1)
                            ' The three account numbers pass through RemoveLeadingZeroFromNrKonta
                            ' before storage. The converted NrKonta, not UniId, becomes the
                            ' collection key.
                            oK.NrKonta = RemoveLeadingZeroFromNrKonta(tbT(2))
                            oK.Nr = RemoveLeadingZeroFromNrKonta(tbT(3))
                            oK.NrKontaNad = RemoveLeadingZeroFromNrKonta(tbT(4))
                            oK.Nazwa = tbT(5)
                            ' CType turns numeric text such as "1" into the matching CApp.YesNo
                            ' value; non-numeric text throws.
                            oK.Rozrachunkowe = CType(tbT(6), CApp.YesNo)
                            oK.Slownik = tbT(7)
                            CollKonta.Add(oK, oK.NrKonta)
                        End If
                    Else
                        oRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Konta: Niezgodna ilość pól w wierszu nr: " & ix))
                    End If
                Next ix
        End Select

        Return oRet
    End Function

    ''' <summary>
    ''' Reads the whole file in a single Read call. Rows are returned only through lFileRowsText,
    ''' which stays unchanged on any failure, and every problem comes back as a failed CRet carrying
    ''' a message.
    ''' </summary>
    Private Function LoadFile(ByVal lStrFileNameAndPath As String, ByRef lFileRowsText() As String) As CRet
        Dim oRet As New CRet
        Dim oS As System.IO.FileStream = Nothing
        Dim tbRecord() As Byte
        Dim nCnt, lenFile As Integer
        Dim strFile As String = ""

        Try
            oS = System.IO.File.OpenRead(lStrFileNameAndPath)
            ' For an empty file this is ReDim tbRecord(-1) and Read returns 0, which equals
            ' lenFile. The empty text then yields "Brak pozycji w pliku." A file longer than
            ' Integer.MaxValue makes CInt throw, and the Catch reports it.
            ReDim tbRecord(CInt(oS.Length - 1))
            lenFile = CInt(oS.Length)
            nCnt = oS.Read(tbRecord, 0, lenFile)
            oS.Close()
            ' A short read is treated as failure rather than retried.
            If nCnt = lenFile Then
                strFile = GetFileText(tbRecord)
                If Len(strFile) > 0 Then
                    lFileRowsText = GetFileRows(strFile)
                    lFileRowsText = PrepareFileRowsText(lFileRowsText)
                Else
                    oRet = New CRet(False, "Brak pozycji w pliku.")
                End If
            Else
                oRet = New CRet(False, "Nie można przeczytać zawartości pliku.")
            End If

        Catch ex As Exception
            ' The stream may still be open if the exception came before the Close call above.
            If oS IsNot Nothing Then oS.Close()
            oRet = New CRet(False, ex.Message)
        End Try

        Return oRet
    End Function

    ''' <summary>
    ''' Edits the array in place and returns it. For each row it finds pairs of double quotes and
    ''' turns separators between them into spaces; a second pass then deletes all quotes. With ";"
    ''' the row a;"b;c";d becomes a;"b c";d and then a;b c;d, giving three fields.
    ''' </summary>
    Private Function PrepareFileRowsText(ByVal lFileRows() As String) As String()
        Dim ix As Integer
        Dim strT As String = 0
        Dim ntP, ntP2 As Integer
        Dim ntPozInStr As Integer = 0

        For ix = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
            strT = lFileRows(ix)
            ntP = 1
            Do
                ' ntP2 is the opening quote and ntPozInStr the closing one; the search resumes
                ' just past the closing quote.
                ntP2 = InStr(ntP, strT, """")
                ntP = ntP2 + 1
                If ntP2 > 0 Then
                    ntPozInStr = InStr(ntP, strT, """")
                    ' An unpaired opening quote ends the scan for this row; the second pass still
                    ' removes it.
                    If ntPozInStr = 0 Then Exit Do
                    ntP = ntPozInStr + 1
                    ' The rebuilt row keeps both quote characters, so positions after the segment
                    ' stay aligned for the next InStr.
                    strT = Mid(strT, 1, ntP2 - 1) & Mid(strT, ntP2, ntPozInStr - ntP2 + 1).Replace(ImportDataParams.FieldsSep, " ") & Mid(strT, ntPozInStr + 1)
                End If
                lFileRows(ix) = strT
            Loop While ntP2 > 0
        Next ix
        For ix = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
            strT = lFileRows(ix)
            lFileRows(ix) = strT.Replace("""", "")
        Next ix


        Return lFileRows
    End Function

    ''' <summary>
    ''' Decodes with Windows code page 1250. Any decoding failure returns an empty string, which
    ''' LoadFile reports as a file with no items.
    ''' </summary>
    Private Function GetFileText(ByVal lByteArray() As Byte) As String
        Dim strT As String

        Try
            strT = System.Text.Encoding.GetEncoding(1250).GetString(lByteArray)
        Catch ex As Exception
            strT = ""
        End Try

        Return strT
    End Function
    ''' <summary>
    ''' Splits only on CRLF, so a file with bare LF line ends becomes one row and fails the
    ''' field-count check in FillColl.
    ''' </summary>
    Private Function GetFileRows(ByVal lStrFileText As String) As String()
        Dim tbStr() As String

        Try
            tbStr = Split(lStrFileText, vbCrLf)
        Catch ex As Exception
            tbStr = Nothing
        End Try

        Return tbStr
    End Function
End Class
