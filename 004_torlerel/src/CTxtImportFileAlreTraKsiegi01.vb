''' <summary>
''' Reads a thirteen-column format in which each line is one ledger entry carrying its document and
''' position ids. CreateRowsCollection turns every line into a CBaseTxtImportRow using the field
''' list built in the constructor. CreateDokumentyKsImport then walks Rows once, starting a new
''' document when IdDokumentu changes and a new position when IdPozycji changes. Lines therefore
''' have to be grouped: the same ids on non-adjacent lines produce separate documents or positions.
''' </summary>
Public Class CTxtImportFileAlreTraKsiegi01
    Inherits CBaseTxtImportFile
    Private lObjFields As New CBaseTxtImportFields

    Friend Sub New()
        MyBase.New(eFileType.AlreTraKsiegi01, eSeparatorPol.TabulatorOrSrednik)

        ' PozIndex runs from 0 to 12 with no gaps, which fits the row check needing at least as
        ' many values as fields. Both amounts are parsed with the comma decimal setting.
        lObjFields.Add(New CBaseTxtImportField(0, "IdDokumentu", "IdDokumentu", CApp.eImportFieldType.eInteger, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(1, "IdPozycji", "IdPozycji", CApp.eImportFieldType.eInteger, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(2, "IdZapisu", "IdZapisu", CApp.eImportFieldType.eInteger, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(3, "SymbolRejestru", "SymbolRejestru", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(4, "DataDokumentu", "DataDokumentu", CApp.eImportFieldType.eDate, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(5, "DataZdarzenia", "DataZdarzenia", CApp.eImportFieldType.eDate, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(6, "TerminPlatnosci", "TerminPlatnosci", CApp.eImportFieldType.eDate, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(7, "NrDokumentu", "NrDokumentu", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(8, "Tresc", "Tresc", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(9, "Opis", "Opis", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(10, "NrKonta", "NrKonta", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(11, "KwotaWn", "KwotaWn", CApp.eImportFieldType.eMoney, CApp.eImportDecimalFieldType.Przecinek))
        lObjFields.Add(New CBaseTxtImportField(12, "KwotaMa", "KwotaMa", CApp.eImportFieldType.eMoney, CApp.eImportDecimalFieldType.Przecinek))
    End Sub

    Friend Overrides Function CreateRowsCollection(lStrFileRows() As String) As CRet
        '*************************
        Dim lRet As New CRet
        '*************************
        Dim lStrError As String = ""
        Dim lObjRow As New CBaseTxtImportRow(Me.SeparatrPol)
        Dim i As Integer = 0

        mvarRows = New Collection
        For i = lStrFileRows.GetLowerBound(0) To lStrFileRows.GetUpperBound(0)
           ' For this file type PrepareRow returns each line unchanged.
           lStrFileRows(i) = PrepareRow(lStrFileRows(i), eFileType.AlreTraKsiegi01)
        Next


        ' Stops at the first line that fails, a blank one included, and returns that failure with
        ' the 1-based line number appended: index 4 gives " Wiersz: 5". Rows added before it stay
        ' in Rows. If every line succeeds, the last line's result is returned.
        For i = lStrFileRows.GetLowerBound(0) To lStrFileRows.GetUpperBound(0)
            lObjRow = Nothing
            lObjRow = New CBaseTxtImportRow(Me.lObjFields, Me.SeparatrPol)
            lRet = lObjRow.SetFileRow(lStrFileRows(i))
            If lRet.BResult Then
                Me.Rows.Add(lObjRow)
            Else
                lRet.SetValueInfoPart(0, lRet(0) & " Wiersz: " & i + 1)
                Exit For
            End If

        Next

        Return lRet
    End Function


    Friend Overrides Function CreateDokumentyKsImport() As CRet
        Dim lRet As New CRet
        Dim lObjRow As CBaseTxtImportRow
        Dim lObjDokumentImport As CImportDokumentKs
        Dim lObjPozycjaImport As CImportPozycjaDokumentuKs
        Dim lObjZapisImport As CImportZapisDokumentuKs
        Dim lIntCurrentRow As Integer
        Dim lStrNrKonta As String = ""
        Dim lObjKonto As CKonto
        Dim lIntCurrentIdDok As Integer = 0
        Dim lIntCurrentIdPoz As Integer = 0
        Dim lIntCurrentIdZap As Integer = 0

        ' Rows is a 1-based Collection, and an empty one leaves Dokumenty empty. Example: lines
        ' with (IdDokumentu, IdPozycji) of (1,1), (1,1), (1,2), (2,1) give document 1 with
        ' positions of two and one entries, and document 2 with one position.
        mvarDokumenty = New Collection
        lIntCurrentRow = 1
        While lIntCurrentRow <= Me.Rows.Count
            lObjRow = Me.Rows.Item(lIntCurrentRow)
            lObjDokumentImport = Nothing
            lObjDokumentImport = New CImportDokumentKs

            lObjDokumentImport.DataDokumentu = lObjRow.Fields("DataDokumentu").Value
            lObjDokumentImport.DataZdarzenia = lObjRow.Fields("DataZdarzenia").Value
            lObjDokumentImport.TerminPlatnosci = lObjRow.Fields("TerminPlatnosci").Value
            lObjDokumentImport.NrDokumentu = lObjRow.Fields("NrDokumentu").Value
            lObjDokumentImport.Tresc = lObjRow.Fields("Tresc").Value

            lObjDokumentImport.Okres = ObjApp.Okresy.ItemByRokMiesiac(Year(lObjDokumentImport.DataDokumentu), Month(lObjDokumentImport.DataDokumentu))
            lObjDokumentImport.RejestrDokumentow = ObjApp.RejestryDokumentow.GetItemBySymbol(lObjRow.Fields("SymbolRejestru").Value)

            ' An unknown register symbol leaves an empty CRejestrDokumentow rather than Nothing,
            ' so CreateDokumentKsiegowy can still read RejestrDokumentow.Id.
            If IsNothing(lObjDokumentImport.RejestrDokumentow) Then lObjDokumentImport.RejestrDokumentow = New CRejestrDokumentow

            lIntCurrentIdDok = lObjRow.Fields("IdDokumentu").Value
            'wchodzimy w dokument
            While lIntCurrentIdDok = lObjRow.Fields("IdDokumentu").Value And lIntCurrentRow <= Me.Rows.Count
                lObjPozycjaImport = Nothing
                lObjPozycjaImport = New CImportPozycjaDokumentuKs

                lObjPozycjaImport.Opis = lObjRow.Fields("Opis").Value

                lIntCurrentIdPoz = lObjRow.Fields("IdPozycji").Value

                'wchodzimy w pozycję
                While lIntCurrentIdPoz = lObjRow.Fields("IdPozycji").Value And lIntCurrentIdDok = lObjRow.Fields("IdDokumentu").Value And lIntCurrentRow <= Me.Rows.Count
                    lIntCurrentIdZap = lObjRow.Fields("IdZapisu").Value
                    lObjZapisImport = Nothing
                    lObjKonto = Nothing
                    lObjZapisImport = New CImportZapisDokumentuKs
                    lObjKonto = New CKonto(lObjRow.Fields("NrKonta").Value, "")
                    ' The account is kept only when it has a positive Id and is marked
                    ' Analityczne; otherwise the entry gets an empty CKonto.
                    If Not IsNothing(lObjKonto) AndAlso lObjKonto.Id > 0 AndAlso lObjKonto.Analityczne Then
                        lObjZapisImport.Konto = lObjKonto
                    Else
                        lObjZapisImport.Konto = New CKonto
                    End If

                    ' Only one side is kept. A non-zero KwotaWn wins and Ma is zeroed, so Wn 100
                    ' with Ma 50 gives Wn 100, Ma 0; otherwise Ma is taken as read.
                    If lObjRow.Fields("KwotaWn").Value <> 0 Then
                        lObjZapisImport.KwotaWn = lObjRow.Fields("KwotaWn").Value
                        lObjZapisImport.KwotaMa = 0
                    Else
                        lObjZapisImport.KwotaWn = 0
                        lObjZapisImport.KwotaMa = lObjRow.Fields("KwotaMa").Value
                    End If
                    lObjPozycjaImport.Zapisy.Add(lObjZapisImport)

                    lIntCurrentRow += 1

                    If lIntCurrentRow <= Me.Rows.Count Then
                        lObjRow = Rows.Item(lIntCurrentRow)
                    End If
                End While
                lObjDokumentImport.Pozycje.Add(lObjPozycjaImport)
            End While
            Me.Dokumenty.Add(lObjDokumentImport)
        End While

        Return lRet
    End Function

End Class
