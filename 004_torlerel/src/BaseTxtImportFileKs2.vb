''' <summary>
''' Parses two text layouts of accounting records and turns them into import documents made of
''' positions and entries. CTxtImportFilePVGalderel reads tagged rows: each row is normalised by
''' PrepareRow, then parsed with the DOK, POZ or TRA field layout picked by its three-letter prefix.
''' Its CreateDokumentyKsImport walks those rows in order, opening a document at each DOK row,
''' gathering the ZAP/ZAK rows that follow into one position, and taking the payment date from an
''' optional TRA row. CTxtImportFilePVSimple parses every row with one ten-field layout and makes
''' one document per row, holding a Wn and a Ma entry for the same amount. CreateRowsCollection has
''' to run before CreateDokumentyKsImport, because the latter reads the Rows that the former fills.
''' </summary>
Public Class CTxtImportFilePVGalderel
    Inherits CBaseTxtImportFile

    Friend Sub New()
        MyBase.New(eFileType.AlreTraGalderel, eSeparatorPol.Srednik)

        ' The first argument is the column index within the split row. A DOK row skips columns 1,
        ' 2, 7 and 9 to 17, and the register symbol is read from column 18.
        lObjFieldsDOK.Add(New CBaseTxtImportField(0, "TYP", "TYP", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFieldsDOK.Add(New CBaseTxtImportField(3, "NrDokumentu", "NrDokumentu", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFieldsDOK.Add(New CBaseTxtImportField(4, "NazwaKontrahenta", "NazwaKontrahenta", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFieldsDOK.Add(New CBaseTxtImportField(5, "DataDokumentu", "DataDokumentu", CApp.eImportFieldType.eDate, CApp.eImportDecimalFieldType.None))
        lObjFieldsDOK.Add(New CBaseTxtImportField(6, "DataZdarzenia", "DataZdarzenia", CApp.eImportFieldType.eDate, CApp.eImportDecimalFieldType.None))
        lObjFieldsDOK.Add(New CBaseTxtImportField(8, "WrDokumentu", "WrDokumentu", CApp.eImportFieldType.eMoney, CApp.eImportDecimalFieldType.Kropka))
        lObjFieldsDOK.Add(New CBaseTxtImportField(18, "SymbolRejestru", "SymbolRejestru", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))

        ' ZAP and ZAK rows share this layout. Strona holds the text WN or MA, which decides which
        ' amount Kwota fills.
        lObjFieldsPOZ.Add(New CBaseTxtImportField(0, "TYP", "TYP", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFieldsPOZ.Add(New CBaseTxtImportField(1, "Strona", "Strona", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFieldsPOZ.Add(New CBaseTxtImportField(2, "Kwota", "", CApp.eImportFieldType.eMoney, CApp.eImportDecimalFieldType.Kropka))
        lObjFieldsPOZ.Add(New CBaseTxtImportField(3, "NrKonta", "NrKonta", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFieldsPOZ.Add(New CBaseTxtImportField(5, "NrPoz", "NrPoz", CApp.eImportFieldType.eInteger, CApp.eImportDecimalFieldType.None))
        lObjFieldsPOZ.Add(New CBaseTxtImportField(6, "Opis", "Opis", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))

        ' A TRA row is used only for its TerminPlatnosci. The other fields are parsed but not
        ' copied into the document.
        lObjFieldsTRA.Add(New CBaseTxtImportField(0, "TYP", "TYP", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFieldsTRA.Add(New CBaseTxtImportField(2, "Kwota", "Kwota", CApp.eImportFieldType.eMoney, CApp.eImportDecimalFieldType.Kropka))
        lObjFieldsTRA.Add(New CBaseTxtImportField(3, "Strona", "Strona", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFieldsTRA.Add(New CBaseTxtImportField(4, "NrKonta", "NrKonta", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFieldsTRA.Add(New CBaseTxtImportField(6, "TerminPlatnosci", "TerminPlatnosci", CApp.eImportFieldType.eDate, CApp.eImportDecimalFieldType.None))
    End Sub
    ''' <summary>
    ''' These initializers run right after MyBase.New, before the rest of the constructor body, so
    ''' the constructor can already add fields to these collections.
    ''' </summary>
    Private lObjFieldsDOK As New CBaseTxtImportFields
    Private lObjFieldsPOZ As New CBaseTxtImportFields
    Private lObjFieldsTRA As New CBaseTxtImportFields

    Friend Overrides Function CreateRowsCollection(lStrFileRows() As String) As CRet
        Dim lRet As New CRet
        Dim lNrDokumentuWm As String = ""
        Dim lRow As New CBaseTxtImportRow(SeparatrPol)

        Dim i As Integer = 0
        mvarRows = New Collection

        ' Rewrites the caller's array in place, so the second loop and the caller both see the
        ' normalised text.
        For i = lStrFileRows.GetLowerBound(0) To lStrFileRows.GetUpperBound(0)
            lStrFileRows(i) = PrepareRow(lStrFileRows(i), CBaseTxtImportFile.eFileType.AlreTraGalderel)
        Next

        For i = lStrFileRows.GetLowerBound(0) To lStrFileRows.GetUpperBound(0)
            lRow = Nothing

            ' Rows with any other prefix, such as empty or header lines, are dropped here before
            ' parsing.
            Select Case Left(lStrFileRows(i), 3)
                Case "DOK", "ZAP", "ZAK", "TRA"
                Case Else
                    Continue For
            End Select


            Select Case Left(lStrFileRows(i), 3)
                Case "DOK" : lRow = New CBaseTxtImportRow(lObjFieldsDOK, SeparatrPol)
                Case "ZAP" : lRow = New CBaseTxtImportRow(lObjFieldsPOZ, SeparatrPol)
                Case "ZAK" : lRow = New CBaseTxtImportRow(lObjFieldsPOZ, SeparatrPol)
                Case "TRA" : lRow = New CBaseTxtImportRow(lObjFieldsTRA, SeparatrPol)
            End Select

            ' The first row that fails to parse ends the loop. Rows already added stay in Rows,
            ' and the failing CRet is returned.
            lRet = lRow.SetFileRow(lStrFileRows(i))
            If lRet.BResult Then
                Rows.Add(lRow)
            Else
                Exit For
            End If
        Next

        For Each lRow In Rows
            If Left(lRow.FileRow, 3) <> lRow.Fields("TYP").Value Then
                MsgBox("")
            End If
        Next

        Return lRet
    End Function

    Friend Overrides Function CreateDokumentyKsImport() As CRet
        Dim lRet As New CRet
        Dim lRow As CBaseTxtImportRow
        Dim lDok As CImportDokumentKs
        Dim lPoz As CImportPozycjaDokumentuKs
        Dim lZap As CImportZapisDokumentuKs

        Dim lNrDokumentuWm As String = ""
        mvarDokumenty = New Collection

        ' Rows is indexed from 1. The index is advanced by hand because one DOK row consumes the
        ' ZAP, ZAK and TRA rows that follow it.
        Dim i As Integer = 1
        While i <= Rows.Count
            lDok = Nothing
            lRow = Rows(i)

            If lRow.Fields("TYP").Value = "DOK" Then
                lDok = Nothing : lDok = New CImportDokumentKs
                lDok.DataDokumentu = lRow.Fields("DataDokumentu").Value
                lDok.DataZdarzenia = lRow.Fields("DataZdarzenia").Value
                lDok.NrDokumentu = lRow.Fields("NrDokumentu").Value
                lDok.Tresc = lRow.Fields("NazwaKontrahenta").Value
                ' Stays equal to DataZdarzenia unless a TRA row directly after the entries
                ' replaces it.
                lDok.TerminPlatnosci = lDok.DataZdarzenia

                ' The period is found from the document date, so a DataDokumentu in March of a
                ' year selects that year and month 3.
                lDok.Okres = ObjApp.Okresy.ItemByRokMiesiac(Year(lDok.DataDokumentu), Month(lDok.DataDokumentu))
                lDok.RejestrDokumentow = ObjApp.RejestryDokumentow.GetItemBySymbol(lRow.Fields("SymbolRejestru").Value)
                ' An unknown register symbol gives an empty register object, so the document is
                ' still produced.
                If IsNothing(lDok.RejestrDokumentow) Then lDok.RejestrDokumentow = New CRejestrDokumentow

                i += 1
                If i <= Rows.Count Then lRow = Rows(i)

                ' If a DOK is directly followed by a TRA or another DOK, the document gets no
                ' position.
                If lRow.Fields("TYP").Value = "ZAP" Or lRow.Fields("TYP").Value = "ZAK" Then
                    lPoz = Nothing : lPoz = New CImportPozycjaDokumentuKs
                    lNrDokumentuWm = ""
                    ' Example: rows DOK, ZAP, ZAK, TRA. The loop takes rows 2 and 3 as two entries
                    ' of one position and stops at row 4, where TRA sets the payment date; the
                    ' next pass then starts at row 5.
                    While lRow.Fields("TYP").Value = "ZAP" Or lRow.Fields("TYP").Value = "ZAK"
                        ' Only ZAP rows set the position text, so the position ends up with the
                        ' Opis of the last ZAP in the group.
                        If lRow.Fields("TYP").Value = "ZAP" Then lNrDokumentuWm = lRow.Fields("Opis").Value
                        lZap = Nothing
                        Dim lKonto As CKonto = Nothing
                        lZap = New CImportZapisDokumentuKs
                        lKonto = New CKonto(lRow.Fields("NrKonta").Value, "")
                        ' An account number counts only when it resolves to an Id above zero and
                        ' is analytical; otherwise the entry gets a blank CKonto.
                        If lKonto.Id > 0 AndAlso lKonto.Analityczne Then
                            lZap.Konto = lKonto
                        Else
                            lZap.Konto = New CKonto
                        End If
                        ' Any Strona other than WN or MA leaves both amounts at zero, but the
                        ' entry is still added.
                        Select Case CStr(lRow.Fields("Strona").Value)
                            Case "WN"
                                lZap.KwotaWn = lRow.Fields("Kwota").Value
                            Case "MA"
                                lZap.KwotaMa = lRow.Fields("Kwota").Value
                        End Select


                        lPoz.Zapisy.Add(lZap)

                        i += 1
                        If i <= Rows.Count Then lRow = Rows(i) Else Exit While
                    End While
                    lPoz.Opis = lNrDokumentuWm

                    lDok.Pozycje.Add(lPoz)
                End If

                If i <= Rows.Count Then lRow = Rows(i)
                ' The TRA row is consumed only here. Without one, i already points at the next
                ' row, which the outer loop then checks for DOK.
                If lRow.Fields("TYP").Value = "TRA" Then
                    lDok.TerminPlatnosci = lRow.Fields("TerminPlatnosci").Value

                    i += 1
                End If

                Me.Dokumenty.Add(lDok)
            Else
                ' Rows that are not DOK and were not consumed by a preceding DOK are skipped.
                i += 1
            End If
        End While

        Return lRet
    End Function

End Class

''' <summary>
''' One booking entry: the account and two amounts, of which the import code fills just one per
''' entry.
''' </summary>
Public Class CImportZapisDokumentuKs
    Friend Property Konto As New CKonto
    Friend Property KwotaWn As Decimal = 0
    Friend Property KwotaMa As Decimal = 0

End Class


Public Class CTxtImportFilePVSimple
    Inherits CBaseTxtImportFile

    Friend Sub New()
        ' The separator setting allows either a tab or the Srednik separator.
        MyBase.New(CBaseTxtImportFile.eFileType.AlreTraSimple, CBaseTxtImportFile.eSeparatorPol.TabulatorOrSrednik)

        lObjFields.Add(New CBaseTxtImportField(0, "SymbolRejestru", "SymbolRejestru", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(1, "DataDokumentu", "DataDokumentu", CApp.eImportFieldType.eDate, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(2, "DataZdarzenia", "DataZdarzenia", CApp.eImportFieldType.eDate, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(3, "TerminPlatnosci", "TerminPlatnosci", CApp.eImportFieldType.eDate, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(4, "NrDokumentu", "NrDokumentu", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(5, "Tresc", "Tresc", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(6, "Opis", "Opis", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(7, "NrKontaWn", "NrKontaWn", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        lObjFields.Add(New CBaseTxtImportField(8, "NrKontaMa", "NrKontaMa", CApp.eImportFieldType.eString, CApp.eImportDecimalFieldType.None))
        ' Unlike the other layout, amounts here use the Przecinek decimal type.
        lObjFields.Add(New CBaseTxtImportField(9, "Kwota", "Kwota", CApp.eImportFieldType.eMoney, CApp.eImportDecimalFieldType.Przecinek))
    End Sub

    Private lObjFields As New CBaseTxtImportFields
    Friend Overrides Function CreateRowsCollection(lStrFileRows() As String) As CRet
        Dim lRet As New CRet
        Dim lNrDokumentuWm As String = ""
        Dim lRow As New CBaseTxtImportRow(SeparatrPol)

        Dim i As Integer = 0
        mvarRows = New Collection

        For i = lStrFileRows.GetLowerBound(0) To lStrFileRows.GetUpperBound(0)
            lStrFileRows(i) = PrepareRow(lStrFileRows(i), CBaseTxtImportFile.eFileType.AlreTraSimple)
        Next

        For i = lStrFileRows.GetLowerBound(0) To lStrFileRows.GetUpperBound(0)
            lRow = Nothing
            ' Every row gets the same layout, so no prefix filtering takes place in this format.
            lRow = New CBaseTxtImportRow(lObjFields, SeparatrPol)

            lRet = lRow.SetFileRow(lStrFileRows(i))
            If lRet.BResult Then
                Rows.Add(lRow)
            Else
                Exit For
            End If
        Next

        Return lRet
    End Function

    Friend Overrides Function CreateDokumentyKsImport() As CRet
        Dim lRet As New CRet
        Dim lRow As CBaseTxtImportRow
        Dim lDok As CImportDokumentKs
        Dim lPoz As CImportPozycjaDokumentuKs
        Dim lZap As CImportZapisDokumentuKs

        Dim lNrDokumentuWm As String = ""
        mvarDokumenty = New Collection

        Dim i As Integer = 1

        For Each lRow In Me.Rows
            lDok = Nothing

            ' Only rows whose field collection holds ten entries, the number defined in the
            ' constructor, become documents; any other row is skipped without changing lRet.
            If lRow.Fields.Count = 10 Then
                lDok = Nothing : lDok = New CImportDokumentKs
                ' Values are converted explicitly here, so a value CDate or CStr cannot convert
                ' throws instead of being skipped.
                lDok.DataDokumentu = CDate(lRow.Fields("DataDokumentu").Value)
                lDok.DataZdarzenia = CDate(lRow.Fields("DataZdarzenia").Value)
                lDok.TerminPlatnosci = CDate(lRow.Fields("TerminPlatnosci").Value)
                lDok.NrDokumentu = CStr(lRow.Fields("NrDokumentu").Value)
                lDok.Tresc = CStr(lRow.Fields("Tresc").Value)

                lDok.Okres = ObjApp.Okresy.ItemByRokMiesiac(Year(lDok.DataDokumentu), Month(lDok.DataDokumentu))
                lDok.RejestrDokumentow = ObjApp.RejestryDokumentow.GetItemBySymbol(lRow.Fields("SymbolRejestru").Value)
                If IsNothing(lDok.RejestrDokumentow) Then lDok.RejestrDokumentow = New CRejestrDokumentow

                lPoz = Nothing : lPoz = New CImportPozycjaDokumentuKs
                ' Each row becomes a document with exactly one position, whose text is the row's
                ' Opis.
                lPoz.Opis = lRow.Fields("Opis").Value

                lZap = Nothing
                Dim lKonto As CKonto = Nothing
                lZap = New CImportZapisDokumentuKs
                lKonto = New CKonto(CStr(lRow.Fields("NrKontaWn").Value), "")
                ' Same account rule as in the other layout: a number that does not resolve to an
                ' analytical account with an Id above zero gives a blank account, but the entry is
                ' kept.
                If lKonto.Id > 0 AndAlso lKonto.Analityczne Then
                    lZap.Konto = lKonto
                Else
                    lZap.Konto = New CKonto
                End If
                ' The same Kwota goes to the Wn entry and, below, to the Ma entry. For example,
                ' 100,50 yields a Wn entry and a Ma entry of 100.50 each, so the position
                ' balances.
                lZap.KwotaWn = lRow.Fields("Kwota").Value
                lPoz.Zapisy.Add(lZap)

                lZap = Nothing
                lKonto = Nothing
                lZap = New CImportZapisDokumentuKs
                lKonto = New CKonto(CStr(lRow.Fields("NrKontaMa").Value), "")
                If lKonto.Id > 0 AndAlso lKonto.Analityczne Then
                    lZap.Konto = lKonto
                Else
                    lZap.Konto = New CKonto
                End If
                lZap.KwotaMa = lRow.Fields("Kwota").Value
                lPoz.Zapisy.Add(lZap)

                lDok.Pozycje.Add(lPoz)

                Me.Dokumenty.Add(lDok)
            End If
        Next

        Return lRet
    End Function

End Class
