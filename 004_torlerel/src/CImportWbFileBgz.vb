''' <summary>
''' Imports a BGZ statement in which each row carries its own date. CreateZapisy removes commas
''' inside quoted text and then the quotes, splits each row on commas, and builds a CImportWbFileRow
''' for each row of at least 11 fields whose field 1 forms a date. IsValidFileRow keeps rows with a
''' positive amount and a 26-character identifier, and those rows go to mvarFileRows. Other rows are
''' dropped without a message, and no file name check or bank account lookup is made.
''' </summary>
Public Class CImportWbFileBgz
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
        Dim lIntCursorPosition As Integer = 0
        Dim lIntStartQuoteMark As Integer = 0
        Dim lIntEndQuoteMark As Integer = 0

        Try

            ' Poczatkowo cała zawartośc rekordow 
            mvarFileRows = New Collection

            ' Commas inside quoted pairs become spaces and the length stays the same, so text
            ' fields are not cut by the Split on commas. An unmatched opening quote ends the
            ' search for that row.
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
                ' Every quote is removed once the commas inside them are neutralised.
                lFileRows(i) = lStr.Replace("""", "")
            Next

            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStr = lFileRows(i)
                lArrayDataOfLineItems = Split(lStr, ",")

                ' Every row, including the first and the last, becomes a record if it has at least
                ' 11 fields.
                If lArrayDataOfLineItems.GetLength(0) >= 11 Then

                    ' Field 2 is read as YYYYMMDD: "yyyymmdd" becomes "yyyy-mm-dd". A row whose
                    ' field 2 is not a date is skipped; mvarData keeps the date of the last row
                    ' read.
                    If IsDate(Mid(lArrayDataOfLineItems(1), 1, 4) & "-" & Mid(lArrayDataOfLineItems(1), 5, 2) & "-" & Mid(lArrayDataOfLineItems(1), 7, 2)) Then mvarData = Mid(lArrayDataOfLineItems(1), 1, 4) & "-" & Mid(lArrayDataOfLineItems(1), 5, 2) & "-" & Mid(lArrayDataOfLineItems(1), 7, 2) Else Continue For

                    lObjImportWbFileDow = New CImportWbFileRow

                    ' Each row keeps its own date, which need not equal mvarData.
                    lObjImportWbFileDow.DataDokumentu = Mid(lArrayDataOfLineItems(1), 1, 4) & "-" & Mid(lArrayDataOfLineItems(1), 5, 2) & "-" & Mid(lArrayDataOfLineItems(1), 7, 2)
                    lObjImportWbFileDow.NrRachunkuWplacajacego = Trim(lArrayDataOfLineItems(5))
                    lObjImportWbFileDow.Identyfikator = Trim(lArrayDataOfLineItems(6))
                    ' Field 2 is parsed with two decimals and divided by 100, so a parsed 250
                    ' becomes 2.5.
                    lObjImportWbFileDow.Kwota = PVToDecimal(lArrayDataOfLineItems(2), 2) / 100
                    ' Field 11 is optional: with exactly 11 fields the description is empty.
                    lObjImportWbFileDow.Opis = If(lArrayDataOfLineItems.GetLength(0) > 11, Trim(lArrayDataOfLineItems(11)), "")
                    lObjImportWbFileDow.Wplacajacy = Trim(lArrayDataOfLineItems(7))

                    lObjFileRowsInfo = IsValidFileRow(lObjImportWbFileDow)
                    ' Rejected rows are dropped without an InfoList entry.
                    If lObjFileRowsInfo.BResult Then
                        mvarFileRows.Add(lObjImportWbFileDow)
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
    ''' Rows with a zero or negative amount, or with an identifier that is not exactly 26
    ''' characters, are rejected.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lRetVal As Boolean = True
        ' Jezeli kwota jest mniejsza od zera to plik nie kwalifikuje
        ' sie do importu
        If lObjFileRow.Kwota <= 0 Then lRetVal = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then lRetVal = False
        Return New CRet(lRetVal)
    End Function
End Class
